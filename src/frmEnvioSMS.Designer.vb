<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEnvioSMS
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpdata1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpdata2 = New System.Windows.Forms.DateTimePicker()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtmensagem = New System.Windows.Forms.TextBox()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.cmdEnviar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Liberados de"
        Me.dtpdata1.Location = New System.Drawing.Point(95, 10)
        Me.dtpdata1.Size = New System.Drawing.Size(110, 20)
        Me.dtpdata1.Name = "dtpdata1"
        Me.dtpdata1.TabIndex = 1
        Me.dtpdata1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.Label2.Location = New System.Drawing.Point(212, 12)
        Me.Label2.Size = New System.Drawing.Size(30, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "até"
        Me.dtpdata2.Location = New System.Drawing.Point(245, 10)
        Me.dtpdata2.Size = New System.Drawing.Size(110, 20)
        Me.dtpdata2.Name = "dtpdata2"
        Me.dtpdata2.TabIndex = 3
        Me.dtpdata2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.cmdPesquisar.Location = New System.Drawing.Point(365, 8)
        Me.cmdPesquisar.Size = New System.Drawing.Size(85, 25)
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.TabIndex = 4
        Me.cmdPesquisar.Text = "Pesquisar"
        Me.Dgv1.Location = New System.Drawing.Point(12, 40)
        Me.Dgv1.Size = New System.Drawing.Size(676, 280)
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.TabIndex = 5
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Label3.Location = New System.Drawing.Point(12, 332)
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Mensagem"
        Me.txtmensagem.Location = New System.Drawing.Point(95, 330)
        Me.txtmensagem.Size = New System.Drawing.Size(593, 40)
        Me.txtmensagem.Name = "txtmensagem"
        Me.txtmensagem.TabIndex = 7
        Me.txtmensagem.Multiline = True
        Me.txtmensagem.MaxLength = 160
        Me.lblstatus.Location = New System.Drawing.Point(12, 405)
        Me.lblstatus.Size = New System.Drawing.Size(400, 20)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.TabIndex = 8
        Me.lblstatus.Text = ""
        Me.cmdEnviar.Location = New System.Drawing.Point(510, 402)
        Me.cmdEnviar.Size = New System.Drawing.Size(85, 27)
        Me.cmdEnviar.Name = "cmdEnviar"
        Me.cmdEnviar.TabIndex = 9
        Me.cmdEnviar.Text = "Enviar"
        Me.btnSair.Location = New System.Drawing.Point(601, 402)
        Me.btnSair.Size = New System.Drawing.Size(85, 27)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.TabIndex = 10
        Me.btnSair.Text = "Sair"
        Me.ClientSize = New System.Drawing.Size(700, 440)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpdata1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpdata2)
        Me.Controls.Add(Me.cmdPesquisar)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtmensagem)
        Me.Controls.Add(Me.lblstatus)
        Me.Controls.Add(Me.cmdEnviar)
        Me.Controls.Add(Me.btnSair)
        Me.KeyPreview = True
        Me.Name = "frmEnvioSMS"
        Me.Text = "Envio de SMS de resultados"
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpdata1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpdata2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents Dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtmensagem As System.Windows.Forms.TextBox
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents cmdEnviar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
