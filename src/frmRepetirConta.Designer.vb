<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRepetirConta
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskquantidade = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpvencimento = New System.Windows.Forms.DateTimePicker()
        Me.lblIdcc = New System.Windows.Forms.Label()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.cmdGerar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Repetir quantas vezes (mensal)"
        '
        Me.mskquantidade.Location = New System.Drawing.Point(200, 12)
        Me.mskquantidade.Mask = "00"
        Me.mskquantidade.Name = "mskquantidade"
        Me.mskquantidade.Size = New System.Drawing.Size(40, 20)
        Me.mskquantidade.TabIndex = 0
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Primeiro vencimento"
        '
        Me.dtpvencimento.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpvencimento.Location = New System.Drawing.Point(200, 42)
        Me.dtpvencimento.Name = "dtpvencimento"
        Me.dtpvencimento.Size = New System.Drawing.Size(100, 20)
        Me.dtpvencimento.TabIndex = 1
        '
        Me.lblIdcc.Location = New System.Drawing.Point(12, 75)
        Me.lblIdcc.Name = "lblIdcc"
        Me.lblIdcc.Size = New System.Drawing.Size(80, 20)
        '
        Me.lbltipo.Location = New System.Drawing.Point(100, 75)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(30, 20)
        '
        Me.cmdGerar.Location = New System.Drawing.Point(140, 72)
        Me.cmdGerar.Name = "cmdGerar"
        Me.cmdGerar.Size = New System.Drawing.Size(75, 25)
        Me.cmdGerar.TabIndex = 2
        Me.cmdGerar.Text = "&Gerar"
        '
        Me.btnSair.Location = New System.Drawing.Point(225, 72)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(75, 25)
        Me.btnSair.TabIndex = 3
        Me.btnSair.Text = "&Sair"
        '
        Me.ClientSize = New System.Drawing.Size(320, 110)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.mskquantidade, Me.Label2, Me.dtpvencimento, Me.lblIdcc, Me.lbltipo, Me.cmdGerar, Me.btnSair})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRepetirConta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Repetir Conta"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskquantidade As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpvencimento As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblIdcc As System.Windows.Forms.Label
    Friend WithEvents lbltipo As System.Windows.Forms.Label
    Friend WithEvents cmdGerar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
