<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeraXML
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeraXML))
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.cboidpostodecoleta = New System.Windows.Forms.ComboBox()
        Me.lblidrequisitante = New System.Windows.Forms.Label()
        Me.lblidinstituicao = New System.Windows.Forms.Label()
        Me.cboidrequisitante = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboidinstituicao = New System.Windows.Forms.ComboBox()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.mskMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblidconvenio = New System.Windows.Forms.Label()
        Me.cboidconvenio = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskdata2 = New System.Windows.Forms.DateTimePicker()
        Me.mskdata1 = New System.Windows.Forms.DateTimePicker()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.cmdGerar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "Posto de Coleta:"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "grafico_36x36.png")
        Me.ImageList1.Images.SetKeyName(1, "impressos_36x36.png")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 13)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Instituição Requisitante:"
        '
        'lblidpostodecoleta
        '
        Me.lblidpostodecoleta.BackColor = System.Drawing.Color.Transparent
        Me.lblidpostodecoleta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpostodecoleta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpostodecoleta.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidpostodecoleta.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpostodecoleta.ImageKey = "(none)"
        Me.lblidpostodecoleta.Location = New System.Drawing.Point(154, 66)
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Size = New System.Drawing.Size(31, 11)
        Me.lblidpostodecoleta.TabIndex = 72
        Me.lblidpostodecoleta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidpostodecoleta.Visible = False
        '
        'cboidpostodecoleta
        '
        Me.cboidpostodecoleta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidpostodecoleta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidpostodecoleta.FormattingEnabled = True
        Me.cboidpostodecoleta.Location = New System.Drawing.Point(17, 79)
        Me.cboidpostodecoleta.Name = "cboidpostodecoleta"
        Me.cboidpostodecoleta.Size = New System.Drawing.Size(491, 21)
        Me.cboidpostodecoleta.Sorted = True
        Me.cboidpostodecoleta.TabIndex = 71
        '
        'lblidrequisitante
        '
        Me.lblidrequisitante.BackColor = System.Drawing.Color.Transparent
        Me.lblidrequisitante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidrequisitante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidrequisitante.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidrequisitante.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidrequisitante.ImageKey = "(none)"
        Me.lblidrequisitante.Location = New System.Drawing.Point(154, 183)
        Me.lblidrequisitante.Name = "lblidrequisitante"
        Me.lblidrequisitante.Size = New System.Drawing.Size(31, 11)
        Me.lblidrequisitante.TabIndex = 67
        Me.lblidrequisitante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidrequisitante.Visible = False
        '
        'lblidinstituicao
        '
        Me.lblidinstituicao.BackColor = System.Drawing.Color.Transparent
        Me.lblidinstituicao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidinstituicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidinstituicao.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidinstituicao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidinstituicao.ImageKey = "(none)"
        Me.lblidinstituicao.Location = New System.Drawing.Point(154, 144)
        Me.lblidinstituicao.Name = "lblidinstituicao"
        Me.lblidinstituicao.Size = New System.Drawing.Size(31, 11)
        Me.lblidinstituicao.TabIndex = 66
        Me.lblidinstituicao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidinstituicao.Visible = False
        '
        'cboidrequisitante
        '
        Me.cboidrequisitante.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidrequisitante.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidrequisitante.FormattingEnabled = True
        Me.cboidrequisitante.Location = New System.Drawing.Point(17, 196)
        Me.cboidrequisitante.Name = "cboidrequisitante"
        Me.cboidrequisitante.Size = New System.Drawing.Size(491, 21)
        Me.cboidrequisitante.Sorted = True
        Me.cboidrequisitante.TabIndex = 65
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 181)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(121, 13)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Médico(a)/Requisitante:"
        '
        'cboidinstituicao
        '
        Me.cboidinstituicao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidinstituicao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidinstituicao.FormattingEnabled = True
        Me.cboidinstituicao.Location = New System.Drawing.Point(17, 157)
        Me.cboidinstituicao.Name = "cboidinstituicao"
        Me.cboidinstituicao.Size = New System.Drawing.Size(491, 21)
        Me.cboidinstituicao.Sorted = True
        Me.cboidinstituicao.TabIndex = 63
        '
        'cboStatus
        '
        Me.cboStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboStatus.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"Coletar", "Digitar", "Liberar", "Imprimir", "Entregar", "Entregue", "TODOS"})
        Me.cboStatus.Location = New System.Drawing.Point(335, 32)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(173, 21)
        Me.cboStatus.TabIndex = 24
        '
        'mskMesAno
        '
        Me.mskMesAno.Location = New System.Drawing.Point(258, 32)
        Me.mskMesAno.Mask = "00/0000"
        Me.mskMesAno.Name = "mskMesAno"
        Me.mskMesAno.Size = New System.Drawing.Size(71, 20)
        Me.mskMesAno.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(255, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Mês/Ano:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(332, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Escolha o Status dos pedidos:"
        '
        'lblidconvenio
        '
        Me.lblidconvenio.BackColor = System.Drawing.Color.Transparent
        Me.lblidconvenio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidconvenio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidconvenio.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidconvenio.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidconvenio.ImageKey = "(none)"
        Me.lblidconvenio.Location = New System.Drawing.Point(154, 105)
        Me.lblidconvenio.Name = "lblidconvenio"
        Me.lblidconvenio.Size = New System.Drawing.Size(31, 11)
        Me.lblidconvenio.TabIndex = 11
        Me.lblidconvenio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidconvenio.Visible = False
        '
        'cboidconvenio
        '
        Me.cboidconvenio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidconvenio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidconvenio.FormattingEnabled = True
        Me.cboidconvenio.Location = New System.Drawing.Point(17, 118)
        Me.cboidconvenio.Name = "cboidconvenio"
        Me.cboidconvenio.Size = New System.Drawing.Size(491, 21)
        Me.cboidconvenio.Sorted = True
        Me.cboidconvenio.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 103)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Tipo Faturamento/Convênio:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(136, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "até"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "de"
        '
        'mskdata2
        '
        Me.mskdata2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskdata2.Location = New System.Drawing.Point(166, 32)
        Me.mskdata2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskdata2.MinDate = New Date(1992, 1, 1, 0, 0, 0, 0)
        Me.mskdata2.Name = "mskdata2"
        Me.mskdata2.Size = New System.Drawing.Size(82, 20)
        Me.mskdata2.TabIndex = 5
        Me.mskdata2.Value = New Date(2015, 12, 31, 0, 0, 0, 0)
        '
        'mskdata1
        '
        Me.mskdata1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskdata1.Location = New System.Drawing.Point(50, 32)
        Me.mskdata1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskdata1.MinDate = New Date(1992, 1, 1, 0, 0, 0, 0)
        Me.mskdata1.Name = "mskdata1"
        Me.mskdata1.Size = New System.Drawing.Size(82, 20)
        Me.mskdata1.TabIndex = 3
        Me.mskdata1.Value = New Date(2015, 12, 31, 0, 0, 0, 0)
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(14, 16)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(69, 13)
        Me.Label97.TabIndex = 1
        Me.Label97.Text = "Data Pedido:"
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(455, 224)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(53, 40)
        Me.btnSair.TabIndex = 0
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'cmdGerar
        '
        Me.cmdGerar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGerar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdGerar.FlatAppearance.BorderSize = 0
        Me.cmdGerar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGerar.Image = My.Resources.Resources.editar_48x48
        Me.cmdGerar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGerar.Location = New System.Drawing.Point(374, 224)
        Me.cmdGerar.Name = "cmdGerar"
        Me.cmdGerar.Size = New System.Drawing.Size(53, 40)
        Me.cmdGerar.TabIndex = 21
        Me.cmdGerar.TabStop = False
        Me.cmdGerar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdGerar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.cboidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lblidrequisitante)
        Me.GroupBox1.Controls.Add(Me.lblidinstituicao)
        Me.GroupBox1.Controls.Add(Me.cboidrequisitante)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cboidinstituicao)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cboStatus)
        Me.GroupBox1.Controls.Add(Me.mskMesAno)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblidconvenio)
        Me.GroupBox1.Controls.Add(Me.cboidconvenio)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.mskdata2)
        Me.GroupBox1.Controls.Add(Me.mskdata1)
        Me.GroupBox1.Controls.Add(Me.Label97)
        Me.GroupBox1.Controls.Add(Me.btnSair)
        Me.GroupBox1.Controls.Add(Me.cmdGerar)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(523, 269)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'frmGeraXML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 285)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGeraXML"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gera Arquivos XML com Resultados"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label11 As Windows.Forms.Label
    Friend WithEvents ImageList1 As Windows.Forms.ImageList
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents lblidpostodecoleta As Windows.Forms.Label
    Friend WithEvents cboidpostodecoleta As Windows.Forms.ComboBox
    Friend WithEvents lblidrequisitante As Windows.Forms.Label
    Friend WithEvents lblidinstituicao As Windows.Forms.Label
    Friend WithEvents cboidrequisitante As Windows.Forms.ComboBox
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents cboidinstituicao As Windows.Forms.ComboBox
    Friend WithEvents cboStatus As Windows.Forms.ComboBox
    Friend WithEvents mskMesAno As Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents lblidconvenio As Windows.Forms.Label
    Friend WithEvents cboidconvenio As Windows.Forms.ComboBox
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents mskdata2 As Windows.Forms.DateTimePicker
    Friend WithEvents mskdata1 As Windows.Forms.DateTimePicker
    Friend WithEvents Label97 As Windows.Forms.Label
    Friend WithEvents btnSair As Windows.Forms.Button
    Friend WithEvents cmdGerar As Windows.Forms.Button
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
End Class
