<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportaXMLApoio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportaXMLApoio))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblcaminho = New System.Windows.Forms.Label()
        Me.btnXmlDB = New System.Windows.Forms.Button()
        Me.cboidlaboratorioapoio = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblcaminho)
        Me.GroupBox1.Controls.Add(Me.btnXmlDB)
        Me.GroupBox1.Controls.Add(Me.cboidlaboratorioapoio)
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(367, 77)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblcaminho
        '
        Me.lblcaminho.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaminho.Location = New System.Drawing.Point(6, 53)
        Me.lblcaminho.Name = "lblcaminho"
        Me.lblcaminho.Size = New System.Drawing.Size(355, 13)
        Me.lblcaminho.TabIndex = 21
        Me.lblcaminho.Text = "..."
        '
        'btnXmlDB
        '
        Me.btnXmlDB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnXmlDB.FlatAppearance.BorderSize = 0
        Me.btnXmlDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnXmlDB.Image = My.Resources.Resources.xml_24
        Me.btnXmlDB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXmlDB.Location = New System.Drawing.Point(302, 10)
        Me.btnXmlDB.Name = "btnXmlDB"
        Me.btnXmlDB.Size = New System.Drawing.Size(61, 32)
        Me.btnXmlDB.TabIndex = 20
        Me.btnXmlDB.TabStop = False
        Me.btnXmlDB.Text = "XML"
        Me.btnXmlDB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnXmlDB.UseVisualStyleBackColor = True
        '
        'cboidlaboratorioapoio
        '
        Me.cboidlaboratorioapoio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidlaboratorioapoio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidlaboratorioapoio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboidlaboratorioapoio.FormattingEnabled = True
        Me.cboidlaboratorioapoio.Items.AddRange(New Object() {"(Selecionar)", "DB Diagnósticos", "Álvaro"})
        Me.cboidlaboratorioapoio.Location = New System.Drawing.Point(120, 17)
        Me.cboidlaboratorioapoio.Name = "cboidlaboratorioapoio"
        Me.cboidlaboratorioapoio.Size = New System.Drawing.Size(161, 21)
        Me.cboidlaboratorioapoio.TabIndex = 4
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 20)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(108, 13)
        Me.Label52.TabIndex = 3
        Me.Label52.Text = "Laboratório de Apoio:"
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(336, 95)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 3
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnImportar
        '
        Me.btnImportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImportar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnImportar.FlatAppearance.BorderSize = 0
        Me.btnImportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportar.Image = My.Resources.Resources.download_48x48
        Me.btnImportar.Location = New System.Drawing.Point(12, 95)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(43, 40)
        Me.btnImportar.TabIndex = 4
        Me.btnImportar.TabStop = False
        Me.btnImportar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImportar.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(62, 105)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(268, 23)
        Me.ProgressBar1.TabIndex = 5
        Me.ProgressBar1.Visible = False
        '
        'frmImportaXMLApoio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(391, 147)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmImportaXMLApoio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Apoio - Importação de Resultados"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents cboidlaboratorioapoio As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents btnXmlDB As System.Windows.Forms.Button
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents lblcaminho As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As ProgressBar
End Class
