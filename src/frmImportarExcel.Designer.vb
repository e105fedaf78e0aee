<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarExcel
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarExcel))
        Me.txtCaminho = New System.Windows.Forms.TextBox()
        Me.btnSelecionarArquivo = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.cboColunaCodigo = New System.Windows.Forms.ComboBox()
        Me.cboColunaDescricao = New System.Windows.Forms.ComboBox()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtCaminho
        '
        Me.txtCaminho.Enabled = False
        Me.txtCaminho.Location = New System.Drawing.Point(103, 41)
        Me.txtCaminho.Name = "txtCaminho"
        Me.txtCaminho.Size = New System.Drawing.Size(220, 20)
        Me.txtCaminho.TabIndex = 0
        '
        'btnSelecionarArquivo
        '
        Me.btnSelecionarArquivo.Location = New System.Drawing.Point(327, 41)
        Me.btnSelecionarArquivo.Name = "btnSelecionarArquivo"
        Me.btnSelecionarArquivo.Size = New System.Drawing.Size(75, 23)
        Me.btnSelecionarArquivo.TabIndex = 1
        Me.btnSelecionarArquivo.Text = "Selecionar"
        Me.btnSelecionarArquivo.UseVisualStyleBackColor = True
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'cboColunaCodigo
        '
        Me.cboColunaCodigo.FormattingEnabled = True
        Me.cboColunaCodigo.Location = New System.Drawing.Point(103, 68)
        Me.cboColunaCodigo.Name = "cboColunaCodigo"
        Me.cboColunaCodigo.Size = New System.Drawing.Size(220, 21)
        Me.cboColunaCodigo.TabIndex = 2
        '
        'cboColunaDescricao
        '
        Me.cboColunaDescricao.FormattingEnabled = True
        Me.cboColunaDescricao.Location = New System.Drawing.Point(103, 95)
        Me.cboColunaDescricao.Name = "cboColunaDescricao"
        Me.cboColunaDescricao.Size = New System.Drawing.Size(220, 21)
        Me.cboColunaDescricao.TabIndex = 3
        '
        'btnImportar
        '
        Me.btnImportar.Location = New System.Drawing.Point(327, 93)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(75, 23)
        Me.btnImportar.TabIndex = 4
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Arquivo:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Col. Código:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Col. Descrição:"
        '
        'lblmsg
        '
        Me.lblmsg.AutoSize = True
        Me.lblmsg.Location = New System.Drawing.Point(17, 127)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(16, 13)
        Me.lblmsg.TabIndex = 8
        Me.lblmsg.Text = "..."
        Me.lblmsg.Visible = False
        '
        'frmImportarExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 152)
        Me.Controls.Add(Me.lblmsg)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.cboColunaDescricao)
        Me.Controls.Add(Me.cboColunaCodigo)
        Me.Controls.Add(Me.btnSelecionarArquivo)
        Me.Controls.Add(Me.txtCaminho)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmImportarExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selecionar Arquivo de Exames do Laboratório de Apoio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCaminho As TextBox
    Friend WithEvents btnSelecionarArquivo As Button
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents cboColunaCodigo As ComboBox
    Friend WithEvents cboColunaDescricao As ComboBox
    Friend WithEvents btnImportar As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblmsg As Label
End Class
