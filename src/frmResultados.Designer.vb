Partial Class frmResultados
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Criador de Formulários do Windows
    Private components As System.ComponentModel.IContainer

    Private vAcao As String = ""

    Private vCorColeta As Color = Color.Red
    Private vCorDigitacao As Color = Color.Orange
    Private vCorLiberacao As Color = Color.Gold
    Private vCorImpressao As Color = Color.LightSteelBlue
    Private vCorEntrega As Color = Color.SpringGreen
    Private vultimaTecla As String = ""
    Private vPrimeiro As Boolean = True
    Private vConsiderarNaoLiberados As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
