Imports System.Windows.Forms

''' <summary>
''' Apoio aos testes de telas: responde sozinho às caixas de mensagem (Sim/OK) que as telas abrem,
''' guardando o título de cada uma, como um usuário que confirma tudo.
''' </summary>
Public Class Telas
    Implements IDisposable

    Private WithEvents mRelogio As New Timer With {.Interval = 50}
    Public ReadOnly Respondidas As New List(Of String)

    Public Sub New()
        mRelogio.Start()
    End Sub

    Private Sub mRelogio_Tick(sender As Object, e As EventArgs) Handles mRelogio.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.Modal AndAlso f.GetType.Name = "MessageBoxForm" Then
                Dim botao As Button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.DialogResult = DialogResult.Yes OrElse b.DialogResult = DialogResult.OK)
                Respondidas.Add(f.Text)
                If botao IsNot Nothing Then botao.PerformClick() Else f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mRelogio.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
    End Sub
End Class
