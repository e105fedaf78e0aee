<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarResultados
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboidintegracaoresultado = New System.Windows.Forms.ComboBox()
        Me.lblidintegracaoresultado = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNomeArquivo = New System.Windows.Forms.TextBox()
        Me.btnArquivo = New System.Windows.Forms.Button()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.idpedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomeorigem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.resultado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboidintegracaoresultado)
        Me.GroupBox1.Controls.Add(Me.lblidintegracaoresultado)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtNomeArquivo)
        Me.GroupBox1.Controls.Add(Me.btnArquivo)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 90)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Tabela de integração"
        '
        'cboidintegracaoresultado
        '
        Me.cboidintegracaoresultado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboidintegracaoresultado.Location = New System.Drawing.Point(130, 18)
        Me.cboidintegracaoresultado.Name = "cboidintegracaoresultado"
        Me.cboidintegracaoresultado.Size = New System.Drawing.Size(330, 21)
        Me.cboidintegracaoresultado.TabIndex = 1
        '
        'lblidintegracaoresultado
        '
        Me.lblidintegracaoresultado.Location = New System.Drawing.Point(470, 22)
        Me.lblidintegracaoresultado.Name = "lblidintegracaoresultado"
        Me.lblidintegracaoresultado.Size = New System.Drawing.Size(60, 13)
        Me.lblidintegracaoresultado.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Arquivo"
        '
        'txtNomeArquivo
        '
        Me.txtNomeArquivo.Location = New System.Drawing.Point(130, 51)
        Me.txtNomeArquivo.Name = "txtNomeArquivo"
        Me.txtNomeArquivo.Size = New System.Drawing.Size(370, 20)
        Me.txtNomeArquivo.TabIndex = 2
        '
        'btnArquivo
        '
        Me.btnArquivo.Location = New System.Drawing.Point(506, 49)
        Me.btnArquivo.Name = "btnArquivo"
        Me.btnArquivo.Size = New System.Drawing.Size(40, 23)
        Me.btnArquivo.TabIndex = 3
        Me.btnArquivo.Text = "..."
        Me.btnArquivo.UseVisualStyleBackColor = True
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.ReadOnly = True
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idpedido, Me.nomeorigem, Me.resultado})
        Me.dgv1.Location = New System.Drawing.Point(12, 104)
        Me.dgv1.Name = "dgv1"
        Me.dgv1.Size = New System.Drawing.Size(560, 200)
        Me.dgv1.TabIndex = 4
        '
        'idpedido
        '
        Me.idpedido.HeaderText = "Pedido"
        Me.idpedido.Name = "idpedido"
        '
        'nomeorigem
        '
        Me.nomeorigem.HeaderText = "Nome na origem"
        Me.nomeorigem.Name = "nomeorigem"
        Me.nomeorigem.Width = 250
        '
        'resultado
        '
        Me.resultado.HeaderText = "Resultado"
        Me.resultado.Name = "resultado"
        Me.resultado.Width = 150
        '
        'lblmsg
        '
        Me.lblmsg.AutoSize = True
        Me.lblmsg.Location = New System.Drawing.Point(12, 320)
        Me.lblmsg.Name = "lblmsg"
        '
        'btnImportar
        '
        Me.btnImportar.Location = New System.Drawing.Point(404, 312)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(80, 30)
        Me.btnImportar.TabIndex = 5
        Me.btnImportar.Image = My.Resources.Resources.importar_24x24
        Me.btnImportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportar.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Location = New System.Drawing.Point(492, 312)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(80, 30)
        Me.btnSair.TabIndex = 6
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Text = "Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'frmImportarResultados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 352)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.lblmsg)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.btnSair)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmImportarResultados"
        Me.Text = "Importação de resultados de exames"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboidintegracaoresultado As System.Windows.Forms.ComboBox
    Friend WithEvents lblidintegracaoresultado As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNomeArquivo As System.Windows.Forms.TextBox
    Friend WithEvents btnArquivo As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents idpedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nomeorigem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents resultado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblmsg As System.Windows.Forms.Label
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
