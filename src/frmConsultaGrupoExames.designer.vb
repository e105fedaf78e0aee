<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaGrupoExames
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultaGrupoExames))
        Me.dgvtbgrupoexamesexames = New System.Windows.Forms.DataGridView()
        Me.cmdConfirmar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.chkTodos = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboidgrupoexame = New System.Windows.Forms.ComboBox()
        Me.lblidgrupoexame = New System.Windows.Forms.Label()
        Me.idgrupoexameexame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgrupoexame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.selecionado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvtbgrupoexamesexames, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvtbgrupoexamesexames
        '
        Me.dgvtbgrupoexamesexames.AllowUserToAddRows = False
        Me.dgvtbgrupoexamesexames.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvtbgrupoexamesexames.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvtbgrupoexamesexames.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvtbgrupoexamesexames.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvtbgrupoexamesexames.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvtbgrupoexamesexames.ColumnHeadersHeight = 20
        Me.dgvtbgrupoexamesexames.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvtbgrupoexamesexames.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idgrupoexameexame, Me.idgrupoexame, Me.idexame, Me.selecionado, Me.descricao})
        Me.dgvtbgrupoexamesexames.Location = New System.Drawing.Point(28, 59)
        Me.dgvtbgrupoexamesexames.Name = "dgvtbgrupoexamesexames"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvtbgrupoexamesexames.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvtbgrupoexamesexames.RowHeadersWidth = 10
        Me.dgvtbgrupoexamesexames.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvtbgrupoexamesexames.RowTemplate.Height = 18
        Me.dgvtbgrupoexamesexames.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvtbgrupoexamesexames.Size = New System.Drawing.Size(510, 260)
        Me.dgvtbgrupoexamesexames.TabIndex = 79
        Me.dgvtbgrupoexamesexames.TabStop = False
        '
        'cmdConfirmar
        '
        Me.cmdConfirmar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConfirmar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdConfirmar.FlatAppearance.BorderSize = 0
        Me.cmdConfirmar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdConfirmar.Image = My.Resources.Resources.editar_48x48
        Me.cmdConfirmar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdConfirmar.Location = New System.Drawing.Point(336, 339)
        Me.cmdConfirmar.Name = "cmdConfirmar"
        Me.cmdConfirmar.Size = New System.Drawing.Size(99, 40)
        Me.cmdConfirmar.TabIndex = 77
        Me.cmdConfirmar.Text = "&Confirmar"
        Me.cmdConfirmar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdConfirmar.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(495, 339)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 78
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'chkTodos
        '
        Me.chkTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTodos.AutoSize = True
        Me.chkTodos.Location = New System.Drawing.Point(28, 351)
        Me.chkTodos.Name = "chkTodos"
        Me.chkTodos.Size = New System.Drawing.Size(56, 17)
        Me.chkTodos.TabIndex = 80
        Me.chkTodos.Text = "Todos"
        Me.chkTodos.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 13)
        Me.Label3.TabIndex = 81
        Me.Label3.Text = "Descrição do grupo:"
        '
        'cboidgrupoexame
        '
        Me.cboidgrupoexame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboidgrupoexame.FormattingEnabled = True
        Me.cboidgrupoexame.Location = New System.Drawing.Point(28, 32)
        Me.cboidgrupoexame.Name = "cboidgrupoexame"
        Me.cboidgrupoexame.Size = New System.Drawing.Size(401, 21)
        Me.cboidgrupoexame.TabIndex = 82
        '
        'lblidgrupoexame
        '
        Me.lblidgrupoexame.BackColor = System.Drawing.Color.Transparent
        Me.lblidgrupoexame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidgrupoexame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidgrupoexame.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidgrupoexame.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidgrupoexame.ImageKey = "(none)"
        Me.lblidgrupoexame.Location = New System.Drawing.Point(400, 17)
        Me.lblidgrupoexame.Name = "lblidgrupoexame"
        Me.lblidgrupoexame.Size = New System.Drawing.Size(29, 13)
        Me.lblidgrupoexame.TabIndex = 83
        Me.lblidgrupoexame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidgrupoexame.Visible = False
        '
        'idgrupoexameexame
        '
        Me.idgrupoexameexame.HeaderText = "ID"
        Me.idgrupoexameexame.Name = "idgrupoexameexame"
        Me.idgrupoexameexame.Visible = False
        Me.idgrupoexameexame.Width = 43
        '
        'idgrupoexame
        '
        Me.idgrupoexame.HeaderText = "idgrupoexame"
        Me.idgrupoexame.Name = "idgrupoexame"
        Me.idgrupoexame.Visible = False
        Me.idgrupoexame.Width = 98
        '
        'idexame
        '
        Me.idexame.HeaderText = "idexame"
        Me.idexame.Name = "idexame"
        Me.idexame.ReadOnly = True
        Me.idexame.Visible = False
        Me.idexame.Width = 71
        '
        'selecionado
        '
        Me.selecionado.HeaderText = "Selecionar"
        Me.selecionado.Name = "selecionado"
        Me.selecionado.Width = 63
        '
        'descricao
        '
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        Me.descricao.Width = 80
        '
        'frmConsultaGrupoExames
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 390)
        Me.Controls.Add(Me.lblidgrupoexame)
        Me.Controls.Add(Me.cboidgrupoexame)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkTodos)
        Me.Controls.Add(Me.cmdConfirmar)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.dgvtbgrupoexamesexames)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmConsultaGrupoExames"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consulta grupo de exames"
        CType(Me.dgvtbgrupoexamesexames, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdConfirmar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents dgvtbgrupoexamesexames As System.Windows.Forms.DataGridView
    Friend WithEvents chkTodos As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboidgrupoexame As System.Windows.Forms.ComboBox
    Friend WithEvents lblidgrupoexame As System.Windows.Forms.Label
    Friend WithEvents idgrupoexameexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgrupoexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents selecionado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents descricao As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
