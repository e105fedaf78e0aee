' Plain stand-in for the AForge.Video / AForge.Video.DirectShow camera (a device that cannot be had
' here). It lists one video input device, and the capture device makes a frame (a drawn Bitmap with
' the time on it) ten times a second on its own thread, raising NewFrame like a camera would.
' Written from the callers in frmFoto and frmClientes (members called only).
Imports System.Collections.ObjectModel
Imports System.Threading

Namespace Global.AForge.Video

    Public Class NewFrameEventArgs
        Inherits EventArgs

        Public ReadOnly Property Frame As Bitmap

        Public Sub New(ByVal frame As Bitmap)
            Me.Frame = frame
        End Sub
    End Class

    Public Delegate Sub NewFrameEventHandler(ByVal sender As Object, ByVal eventArgs As NewFrameEventArgs)

End Namespace

Namespace Global.AForge.Video.DirectShow

    Public Class FilterCategory
        Public Shared ReadOnly VideoInputDevice As New Guid("860BB310-5D01-11D0-BD3B-00A0C911CE86")
    End Class

    Public Class FilterInfo
        Public ReadOnly Property MonikerString As String

        Public Sub New(ByVal monikerString As String)
            Me.MonikerString = monikerString
        End Sub
    End Class

    Public Class FilterInfoCollection
        Inherits ReadOnlyCollection(Of FilterInfo)

        Public Sub New(ByVal category As Guid)
            MyBase.New(New List(Of FilterInfo) From {New FilterInfo("stand-in:" & category.ToString)})
        End Sub
    End Class

    Public Class VideoCaptureDevice

        Public Event NewFrame As AForge.Video.NewFrameEventHandler

        Private ReadOnly monikerString As String
        Private thread As Thread
        Private sinalParar As ManualResetEvent

        Public Sub New(ByVal deviceMoniker As String)
            monikerString = deviceMoniker
        End Sub

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return thread IsNot Nothing AndAlso thread.IsAlive
            End Get
        End Property

        Public Sub Start()
            If IsRunning Then Exit Sub
            sinalParar = New ManualResetEvent(False)
            ' Frames reach the handlers on the thread that started the device when it has a message
            ' loop (as a form's does), since this machine's Windows Forms is not safe across threads.
            Dim contexto As SynchronizationContext = SynchronizationContext.Current
            Dim parar As ManualResetEvent = sinalParar
            thread = New Thread(Sub() Capturar(contexto, parar)) With {.IsBackground = True, .Name = monikerString}
            thread.Start()
        End Sub

        Public Sub SignalToStop()
            If sinalParar IsNot Nothing Then sinalParar.Set()
        End Sub

        Public Sub WaitForStop()
            Dim t As Thread = thread
            If t IsNot Nothing Then t.Join()
        End Sub

        Public Sub [Stop]()
            SignalToStop()
            WaitForStop()
        End Sub

        Private Sub Capturar(ByVal contexto As SynchronizationContext, ByVal parar As ManualResetEvent)
            Do Until parar.WaitOne(100)
                Dim quadro As New Bitmap(640, 480)
                Using g As Graphics = Graphics.FromImage(quadro), fonte As New Font(FontFamily.GenericSansSerif, 24)
                    g.Clear(Color.DimGray)
                    g.DrawString(Date.Now.ToString("HH:mm:ss.f"), fonte, Brushes.White, 20, 20)
                End Using
                If contexto Is Nothing Then
                    RaiseEvent NewFrame(Me, New AForge.Video.NewFrameEventArgs(quadro))
                    quadro.Dispose()
                Else
                    contexto.Post(Sub(q)
                                      If Not parar.WaitOne(0) Then RaiseEvent NewFrame(Me, New AForge.Video.NewFrameEventArgs(q))
                                      CType(q, Bitmap).Dispose()
                                  End Sub, quadro)
                End If
            Loop
        End Sub

    End Class

End Namespace
