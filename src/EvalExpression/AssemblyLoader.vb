Imports System.IO

Namespace EvalExpression
Public Class AssemblyLoader

    ''' <summary>
    ''' Shared, so every AssemblyLoader uses one secondary domain, and unloading it affects all of
    ''' them.
    ''' </summary>
    Private Shared appDomain As AppDomain
    Dim dllcache As Dictionary(Of String, ExecutorDeAssembly)

    Public Sub New()
        dllcache = New Dictionary(Of String, ExecutorDeAssembly)
    End Sub

    ''' <summary>
    ''' Unload errors are ignored. The field is cleared anyway, so the next LoadAssembly call
    ''' creates a fresh domain.
    ''' </summary>
    Private Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (appDomain Is Nothing) Then
            Try
                AppDomain.Unload(appDomain)
            Catch
            End Try
            appDomain = Nothing
        End If
    End Sub
    ''' <summary>
    ''' A finalizer on a single loader leaves the shared domain loaded for the other loaders.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Dispose(False)
        MyBase.Finalize()
    End Sub
    Public Sub Dispose()
        Dispose(True)

    End Sub

    Public Function LoadAssembly(ByVal fileName As String, ByVal typeName As String) As FunctionWrapper
        Dim fi As FileInfo = New FileInfo(fileName)
        ' The setup is built on every call but only takes effect when the domain is first created.
        Dim ads As AppDomainSetup = New AppDomainSetup
        ' The program's directory is the base, so the secondary domain finds the helper assembly;
        ' each library is loaded there by its path, whatever its directory.
        ads.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory
        ads.ApplicationName = "ExecutorDeAssembly"
        ' Shadow copying loads a copy of each assembly, so the original file is not held open
        ' while the domain lives.
        ads.ShadowCopyFiles = "true"

        Try
            If appDomain Is Nothing Then
                appDomain = AppDomain.CreateDomain("ExecutorDeAssemblyDomain", Nothing, ads)
            End If
            Dim processor As ExecutorDeAssembly = Nothing
            ' The key pairs file and type, separated by a space. A pair already in the cache
            ' returns a wrapper around the cached executor.
            If dllcache.TryGetValue(fileName + " " + typeName, processor) Then
                Return New FunctionWrapper(fileName, typeName, processor)
            End If
            Try

                If processor Is Nothing Then
                    ' Creates the executor inside the secondary domain and returns a proxy to it.
                    processor = CType(appDomain.CreateInstanceAndUnwrap(GetType(AppDomainLoader.ExecutorDeExpressao).Assembly.FullName, GetType(AppDomainLoader.ExecutorDeExpressao).FullName), ExecutorDeAssembly)
                End If
                ' The key is cached only after Load succeeds, so a failed load can be requested again.
                If Not dllcache.ContainsKey(fileName) Then
                    processor.Load(fileName, typeName, AppDomain.CurrentDomain)
                End If
                dllcache.Add(fileName + " " + typeName, processor)
                Return New FunctionWrapper(fileName, typeName, processor)
            Catch ex As Exception
                Throw ex
            End Try

        Catch ex As Exception


            Throw ex

        End Try
    End Function

End Class

End Namespace
