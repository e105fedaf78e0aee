<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmvideotutoriais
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmvideotutoriais))
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.idvideo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.titulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.link = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datapublicacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbllink = New System.Windows.Forms.Label()
        Me.lblidvideo = New System.Windows.Forms.Label()
        Me.lbldescricao = New System.Windows.Forms.Label()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnInsc = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnVideo = New System.Windows.Forms.Button()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv1.ColumnHeadersHeight = 25
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idvideo, Me.titulo, Me.link, Me.datapublicacao, Me.descricao})
        Me.dgv1.Location = New System.Drawing.Point(14, 12)
        Me.dgv1.Name = "dgv1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv1.RowHeadersWidth = 10
        Me.dgv1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.Size = New System.Drawing.Size(854, 167)
        Me.dgv1.TabIndex = 30
        Me.dgv1.TabStop = False
        '
        'idvideo
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.idvideo.DefaultCellStyle = DataGridViewCellStyle4
        Me.idvideo.HeaderText = "ID"
        Me.idvideo.Name = "idvideo"
        Me.idvideo.ReadOnly = True
        Me.idvideo.Visible = False
        Me.idvideo.Width = 43
        '
        'titulo
        '
        Me.titulo.HeaderText = "Título do vídeo"
        Me.titulo.Name = "titulo"
        Me.titulo.ReadOnly = True
        Me.titulo.Width = 106
        '
        'link
        '
        Me.link.HeaderText = "Link"
        Me.link.Name = "link"
        Me.link.ReadOnly = True
        Me.link.Visible = False
        Me.link.Width = 52
        '
        'datapublicacao
        '
        Me.datapublicacao.HeaderText = "Publicação"
        Me.datapublicacao.Name = "datapublicacao"
        Me.datapublicacao.ReadOnly = True
        Me.datapublicacao.Width = 85
        '
        'descricao
        '
        Me.descricao.HeaderText = "descricao"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        Me.descricao.Visible = False
        Me.descricao.Width = 78
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(395, 422)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(417, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Se preferir, veja todos os vídeos disponíveis diretamente no YouTube clicando abai" &
    "xo:"
        '
        'lbllink
        '
        Me.lbllink.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbllink.BackColor = System.Drawing.Color.Transparent
        Me.lbllink.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbllink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllink.ForeColor = System.Drawing.Color.Black
        Me.lbllink.ImageKey = "(none)"
        Me.lbllink.Location = New System.Drawing.Point(14, 369)
        Me.lbllink.Name = "lbllink"
        Me.lbllink.Size = New System.Drawing.Size(854, 30)
        Me.lbllink.TabIndex = 33
        Me.lbllink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidvideo
        '
        Me.lblidvideo.AutoSize = True
        Me.lblidvideo.Location = New System.Drawing.Point(333, 446)
        Me.lblidvideo.Name = "lblidvideo"
        Me.lblidvideo.Size = New System.Drawing.Size(13, 13)
        Me.lblidvideo.TabIndex = 32
        Me.lblidvideo.Text = "0"
        Me.lblidvideo.Visible = False
        '
        'lbldescricao
        '
        Me.lbldescricao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbldescricao.BackColor = System.Drawing.Color.Transparent
        Me.lbldescricao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescricao.ForeColor = System.Drawing.Color.Black
        Me.lbldescricao.ImageKey = "(none)"
        Me.lbldescricao.Location = New System.Drawing.Point(14, 191)
        Me.lbldescricao.Name = "lbldescricao"
        Me.lbldescricao.Size = New System.Drawing.Size(854, 169)
        Me.lbldescricao.TabIndex = 31
        Me.lbldescricao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCopy.FlatAppearance.BorderSize = 0
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopy.Image = My.Resources.Resources.copy_to_clipboard_36
        Me.btnCopy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCopy.Location = New System.Drawing.Point(192, 439)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(108, 56)
        Me.btnCopy.TabIndex = 37
        Me.btnCopy.TabStop = False
        Me.btnCopy.Text = "Copiar Link"
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnInsc
        '
        Me.btnInsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInsc.Image = My.Resources.Resources.inscreva_se_156x52
        Me.btnInsc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInsc.Location = New System.Drawing.Point(395, 439)
        Me.btnInsc.Name = "btnInsc"
        Me.btnInsc.Size = New System.Drawing.Size(161, 44)
        Me.btnInsc.TabIndex = 35
        Me.btnInsc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInsc.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.Location = New System.Drawing.Point(793, 439)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(74, 56)
        Me.btnSair.TabIndex = 29
        Me.btnSair.TabStop = False
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnVideo
        '
        Me.btnVideo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnVideo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVideo.FlatAppearance.BorderSize = 0
        Me.btnVideo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVideo.Image = My.Resources.Resources.Monitor_48
        Me.btnVideo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVideo.Location = New System.Drawing.Point(14, 442)
        Me.btnVideo.Name = "btnVideo"
        Me.btnVideo.Size = New System.Drawing.Size(141, 56)
        Me.btnVideo.TabIndex = 34
        Me.btnVideo.TabStop = False
        Me.btnVideo.Text = "&Acessar vídeo"
        Me.btnVideo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVideo.UseVisualStyleBackColor = True
        '
        'frmvideotutoriais
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(882, 510)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.dgv1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnInsc)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnVideo)
        Me.Controls.Add(Me.lbllink)
        Me.Controls.Add(Me.lblidvideo)
        Me.Controls.Add(Me.lbldescricao)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmvideotutoriais"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vídeo Tutoriais"
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv1 As DataGridView
    Friend WithEvents idvideo As DataGridViewTextBoxColumn
    Friend WithEvents titulo As DataGridViewTextBoxColumn
    Friend WithEvents link As DataGridViewTextBoxColumn
    Friend WithEvents datapublicacao As DataGridViewTextBoxColumn
    Friend WithEvents descricao As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents btnInsc As Button
    Friend WithEvents btnSair As Button
    Friend WithEvents btnVideo As Button
    Friend WithEvents lbllink As Label
    Friend WithEvents lblidvideo As Label
    Friend WithEvents lbldescricao As Label
    Friend WithEvents btnCopy As Button
End Class
