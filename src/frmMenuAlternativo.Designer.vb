<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuAlternativo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnPedidos = New System.Windows.Forms.Button()
        Me.btnResultados = New System.Windows.Forms.Button()
        Me.btnImpressao = New System.Windows.Forms.Button()
        Me.btnClientes = New System.Windows.Forms.Button()
        Me.btnOrcamentos = New System.Windows.Forms.Button()
        Me.btnRequisitantes = New System.Windows.Forms.Button()
        Me.btnCaixa = New System.Windows.Forms.Button()
        Me.btnLogOff = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.btnPedidos.Name = "btnPedidos"
        Me.btnPedidos.Location = New System.Drawing.Point(6, 6)
        Me.btnPedidos.Size = New System.Drawing.Size(150, 38)
        Me.btnPedidos.Text = "Pedidos"
        Me.btnResultados.Name = "btnResultados"
        Me.btnResultados.Location = New System.Drawing.Point(6, 48)
        Me.btnResultados.Size = New System.Drawing.Size(150, 38)
        Me.btnResultados.Text = "Digitação de resultados"
        Me.btnImpressao.Name = "btnImpressao"
        Me.btnImpressao.Location = New System.Drawing.Point(6, 90)
        Me.btnImpressao.Size = New System.Drawing.Size(150, 38)
        Me.btnImpressao.Text = "Impressão de laudos"
        Me.btnClientes.Name = "btnClientes"
        Me.btnClientes.Location = New System.Drawing.Point(6, 132)
        Me.btnClientes.Size = New System.Drawing.Size(150, 38)
        Me.btnClientes.Text = "Clientes"
        Me.btnOrcamentos.Name = "btnOrcamentos"
        Me.btnOrcamentos.Location = New System.Drawing.Point(6, 174)
        Me.btnOrcamentos.Size = New System.Drawing.Size(150, 38)
        Me.btnOrcamentos.Text = "Orçamentos"
        Me.btnRequisitantes.Name = "btnRequisitantes"
        Me.btnRequisitantes.Location = New System.Drawing.Point(6, 216)
        Me.btnRequisitantes.Size = New System.Drawing.Size(150, 38)
        Me.btnRequisitantes.Text = "Requisitantes"
        Me.btnCaixa.Name = "btnCaixa"
        Me.btnCaixa.Location = New System.Drawing.Point(6, 258)
        Me.btnCaixa.Size = New System.Drawing.Size(150, 38)
        Me.btnCaixa.Text = "Caixa"
        Me.btnLogOff.Name = "btnLogOff"
        Me.btnLogOff.Location = New System.Drawing.Point(6, 300)
        Me.btnLogOff.Size = New System.Drawing.Size(150, 38)
        Me.btnLogOff.Text = "Trocar usuário"
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(6, 342)
        Me.btnSair.Size = New System.Drawing.Size(150, 38)
        Me.btnSair.Text = "Sair"
        Me.Controls.Add(Me.btnPedidos)
        Me.Controls.Add(Me.btnResultados)
        Me.Controls.Add(Me.btnImpressao)
        Me.Controls.Add(Me.btnClientes)
        Me.Controls.Add(Me.btnOrcamentos)
        Me.Controls.Add(Me.btnRequisitantes)
        Me.Controls.Add(Me.btnCaixa)
        Me.Controls.Add(Me.btnLogOff)
        Me.Controls.Add(Me.btnSair)
        Me.ClientSize = New System.Drawing.Size(162, 384)
        Me.Name = "frmMenuAlternativo"
        Me.Text = "Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(0, 0)
        Me.ControlBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnPedidos As System.Windows.Forms.Button
    Friend WithEvents btnResultados As System.Windows.Forms.Button
    Friend WithEvents btnImpressao As System.Windows.Forms.Button
    Friend WithEvents btnClientes As System.Windows.Forms.Button
    Friend WithEvents btnOrcamentos As System.Windows.Forms.Button
    Friend WithEvents btnRequisitantes As System.Windows.Forms.Button
    Friend WithEvents btnCaixa As System.Windows.Forms.Button
    Friend WithEvents btnLogOff As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
