Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Responde sozinho às caixas de mensagem (MsgBox) que as telas abrem durante um teste e guarda os textos
''' delas. A resposta é a dada em Resposta (Sim/OK por padrão).
''' </summary>
Public Class Mensagens
    Implements IDisposable

    Public ReadOnly Textos As New List(Of String)
    Public Resposta As DialogResult = DialogResult.Yes
    ''' <summary>Chamada com o texto de cada caixa antes de ela ser respondida (a caixa ainda aberta).</summary>
    Public AoMostrar As Action(Of String)
    Private WithEvents vRelogio As New Timer With {.Interval = 50}

    Public Sub New()
        vRelogio.Start()
    End Sub

    Private Sub vRelogio_Tick(sender As Object, e As EventArgs) Handles vRelogio.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim campo As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Textos.Add(If(campo Is Nothing, f.Text, CStr(campo.GetValue(f))))
                If AoMostrar IsNot Nothing Then AoMostrar(Textos.Last)
                Dim botoes As MessageBoxButtons = CType(f.GetType.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                f.DialogResult = If(botoes = MessageBoxButtons.OK, DialogResult.OK, Resposta)
            End If
        Next
    End Sub

    Public Function Contem(ByVal pTrecho As String) As Boolean
        Return Textos.Any(Function(t) t.Contains(pTrecho))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        vRelogio.Stop()
        vRelogio.Dispose()
    End Sub
End Class
