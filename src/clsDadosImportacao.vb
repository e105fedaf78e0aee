Imports System.Data.Odbc

''' <summary>
''' Acesso aos dados de origem de uma importação (fonte ODBC de strConexaoImporta, por exemplo "Dsn=lab_dos").
''' </summary>
Public Class clsDadosImportacao

    Public Function RetornarDataSet(ByVal pSql As String) As DataSet
        Dim ds As New DataSet
        Using cn As New OdbcConnection(strConexaoImporta)
            Using da As New OdbcDataAdapter(pSql, cn)
                da.Fill(ds)
            End Using
        End Using
        If ds.Tables.Count = 0 Then ds.Tables.Add()
        Return ds
    End Function

End Class
