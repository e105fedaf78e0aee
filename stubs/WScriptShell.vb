' Replacement for the WScript.Shell object that the program makes through CreateObject: only Popup,
' a message window that closes by itself after the given seconds. Returns 1 when closed with OK and
' -1 when the time ran out. Written from the callers in frmImpLaudos (members called only).
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WshShell

    Public Function Popup(ByVal Text As String, Optional ByVal SecondsToWait As Integer = 0, Optional ByVal Title As String = "", Optional ByVal PopupType As Integer = 0) As Integer
        Dim resposta As Integer = -1
        Using janela As New Form With {.Text = Title, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                       .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink},
              relogio As New Timer With {.Interval = Math.Max(1, SecondsToWait) * 1000}
            Dim painel As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .Padding = New Padding(12)}
            Dim botao As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            painel.Controls.Add(New Label With {.Text = Text, .AutoSize = True, .MaximumSize = New Size(480, 0)})
            painel.Controls.Add(botao)
            janela.Controls.Add(painel)
            janela.AcceptButton = botao
            AddHandler relogio.Tick, Sub() janela.Close()
            relogio.Enabled = SecondsToWait > 0
            If janela.ShowDialog() = DialogResult.OK Then resposta = 1
        End Using
        Return resposta
    End Function

End Class
