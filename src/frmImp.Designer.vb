<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImp))
        Me.lblQtd = New System.Windows.Forms.Label()
        Me.lblCod2 = New System.Windows.Forms.Label()
        Me.lblCod1 = New System.Windows.Forms.Label()
        Me.lblCodFinal = New System.Windows.Forms.Label()
        Me.lblCodInicial = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.dpDataFinal = New System.Windows.Forms.DateTimePicker()
        Me.dpDataInicial = New System.Windows.Forms.DateTimePicker()
        Me.chkDiretoImpressora = New System.Windows.Forms.CheckBox()
        Me.lblQtd2 = New System.Windows.Forms.Label()
        Me.lblNomeRpt = New System.Windows.Forms.Label()
        Me.lblReferencia = New System.Windows.Forms.Label()
        Me.lblparametro = New System.Windows.Forms.Label()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.lblvalor = New System.Windows.Forms.Label()
        Me.lblcampo = New System.Windows.Forms.Label()
        Me.lblparametro3 = New System.Windows.Forms.Label()
        Me.lbltipo3 = New System.Windows.Forms.Label()
        Me.lblvalor3 = New System.Windows.Forms.Label()
        Me.lblcampo3 = New System.Windows.Forms.Label()
        Me.lblparametro2 = New System.Windows.Forms.Label()
        Me.lbltipo2 = New System.Windows.Forms.Label()
        Me.lblvalor2 = New System.Windows.Forms.Label()
        Me.lblcampo2 = New System.Windows.Forms.Label()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.lbldata1 = New System.Windows.Forms.Label()
        Me.lbldata2 = New System.Windows.Forms.Label()
        Me.lblidconvenio = New System.Windows.Forms.Label()
        Me.lblidrequisitante = New System.Windows.Forms.Label()
        Me.lblidinstituicao = New System.Windows.Forms.Label()
        Me.chkPDF = New System.Windows.Forms.CheckBox()
        Me.lblcriterio = New System.Windows.Forms.Label()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.lblListaExames = New System.Windows.Forms.Label()
        Me.chkPriorizar = New System.Windows.Forms.CheckBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblQtd
        '
        Me.lblQtd.AutoSize = True
        Me.lblQtd.Location = New System.Drawing.Point(132, 57)
        Me.lblQtd.Name = "lblQtd"
        Me.lblQtd.Size = New System.Drawing.Size(13, 13)
        Me.lblQtd.TabIndex = 87
        Me.lblQtd.Text = "1"
        Me.lblQtd.Visible = False
        '
        'lblCod2
        '
        Me.lblCod2.AutoSize = True
        Me.lblCod2.Location = New System.Drawing.Point(99, 164)
        Me.lblCod2.Name = "lblCod2"
        Me.lblCod2.Size = New System.Drawing.Size(13, 13)
        Me.lblCod2.TabIndex = 94
        Me.lblCod2.Text = "1"
        Me.lblCod2.Visible = False
        '
        'lblCod1
        '
        Me.lblCod1.AutoSize = True
        Me.lblCod1.Location = New System.Drawing.Point(99, 138)
        Me.lblCod1.Name = "lblCod1"
        Me.lblCod1.Size = New System.Drawing.Size(13, 13)
        Me.lblCod1.TabIndex = 93
        Me.lblCod1.Text = "1"
        Me.lblCod1.Visible = False
        '
        'lblCodFinal
        '
        Me.lblCodFinal.AutoSize = True
        Me.lblCodFinal.Location = New System.Drawing.Point(32, 188)
        Me.lblCodFinal.Name = "lblCodFinal"
        Me.lblCodFinal.Size = New System.Drawing.Size(13, 13)
        Me.lblCodFinal.TabIndex = 92
        Me.lblCodFinal.Text = "1"
        Me.lblCodFinal.Visible = False
        '
        'lblCodInicial
        '
        Me.lblCodInicial.AutoSize = True
        Me.lblCodInicial.Location = New System.Drawing.Point(32, 164)
        Me.lblCodInicial.Name = "lblCodInicial"
        Me.lblCodInicial.Size = New System.Drawing.Size(13, 13)
        Me.lblCodInicial.TabIndex = 91
        Me.lblCodInicial.Text = "1"
        Me.lblCodInicial.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(32, 138)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(13, 13)
        Me.lblStatus.TabIndex = 90
        Me.lblStatus.Text = "1"
        Me.lblStatus.Visible = False
        '
        'dpDataFinal
        '
        Me.dpDataFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dpDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpDataFinal.Location = New System.Drawing.Point(339, 57)
        Me.dpDataFinal.Name = "dpDataFinal"
        Me.dpDataFinal.Size = New System.Drawing.Size(97, 20)
        Me.dpDataFinal.TabIndex = 89
        Me.dpDataFinal.Visible = False
        '
        'dpDataInicial
        '
        Me.dpDataInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpDataInicial.Location = New System.Drawing.Point(236, 57)
        Me.dpDataInicial.Name = "dpDataInicial"
        Me.dpDataInicial.Size = New System.Drawing.Size(97, 20)
        Me.dpDataInicial.TabIndex = 88
        Me.dpDataInicial.Visible = False
        '
        'chkDiretoImpressora
        '
        Me.chkDiretoImpressora.AutoSize = True
        Me.chkDiretoImpressora.Location = New System.Drawing.Point(236, 105)
        Me.chkDiretoImpressora.Name = "chkDiretoImpressora"
        Me.chkDiretoImpressora.Size = New System.Drawing.Size(168, 17)
        Me.chkDiretoImpressora.TabIndex = 95
        Me.chkDiretoImpressora.Text = "Mandar direto para impressora"
        Me.chkDiretoImpressora.UseVisualStyleBackColor = True
        Me.chkDiretoImpressora.Visible = False
        '
        'lblQtd2
        '
        Me.lblQtd2.AutoSize = True
        Me.lblQtd2.Location = New System.Drawing.Point(132, 81)
        Me.lblQtd2.Name = "lblQtd2"
        Me.lblQtd2.Size = New System.Drawing.Size(13, 13)
        Me.lblQtd2.TabIndex = 97
        Me.lblQtd2.Text = "1"
        Me.lblQtd2.Visible = False
        '
        'lblNomeRpt
        '
        Me.lblNomeRpt.AutoSize = True
        Me.lblNomeRpt.Location = New System.Drawing.Point(99, 188)
        Me.lblNomeRpt.Name = "lblNomeRpt"
        Me.lblNomeRpt.Size = New System.Drawing.Size(13, 13)
        Me.lblNomeRpt.TabIndex = 96
        Me.lblNomeRpt.Text = "1"
        Me.lblNomeRpt.Visible = False
        '
        'lblReferencia
        '
        Me.lblReferencia.AutoSize = True
        Me.lblReferencia.Location = New System.Drawing.Point(233, 188)
        Me.lblReferencia.Name = "lblReferencia"
        Me.lblReferencia.Size = New System.Drawing.Size(62, 13)
        Me.lblReferencia.TabIndex = 100
        Me.lblReferencia.Text = "vencimento"
        Me.lblReferencia.Visible = False
        '
        'lblparametro
        '
        Me.lblparametro.AutoSize = True
        Me.lblparametro.Location = New System.Drawing.Point(379, 225)
        Me.lblparametro.Name = "lblparametro"
        Me.lblparametro.Size = New System.Drawing.Size(64, 13)
        Me.lblparametro.TabIndex = 105
        Me.lblparametro.Text = "lblparametro"
        Me.lblparametro.Visible = False
        '
        'lbltipo
        '
        Me.lbltipo.AutoSize = True
        Me.lbltipo.Location = New System.Drawing.Point(378, 201)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(34, 13)
        Me.lbltipo.TabIndex = 104
        Me.lbltipo.Text = "lbltipo"
        Me.lbltipo.Visible = False
        '
        'lblvalor
        '
        Me.lblvalor.AutoSize = True
        Me.lblvalor.Location = New System.Drawing.Point(378, 188)
        Me.lblvalor.Name = "lblvalor"
        Me.lblvalor.Size = New System.Drawing.Size(40, 13)
        Me.lblvalor.TabIndex = 103
        Me.lblvalor.Text = "lblvalor"
        Me.lblvalor.Visible = False
        '
        'lblcampo
        '
        Me.lblcampo.AutoSize = True
        Me.lblcampo.Location = New System.Drawing.Point(378, 168)
        Me.lblcampo.Name = "lblcampo"
        Me.lblcampo.Size = New System.Drawing.Size(49, 13)
        Me.lblcampo.TabIndex = 102
        Me.lblcampo.Text = "lblcampo"
        Me.lblcampo.Visible = False
        '
        'lblparametro3
        '
        Me.lblparametro3.AutoSize = True
        Me.lblparametro3.Location = New System.Drawing.Point(496, 225)
        Me.lblparametro3.Name = "lblparametro3"
        Me.lblparametro3.Size = New System.Drawing.Size(39, 13)
        Me.lblparametro3.TabIndex = 113
        Me.lblparametro3.Text = "Label5"
        Me.lblparametro3.Visible = False
        '
        'lbltipo3
        '
        Me.lbltipo3.AutoSize = True
        Me.lbltipo3.Location = New System.Drawing.Point(495, 201)
        Me.lbltipo3.Name = "lbltipo3"
        Me.lbltipo3.Size = New System.Drawing.Size(39, 13)
        Me.lbltipo3.TabIndex = 112
        Me.lbltipo3.Text = "Label6"
        Me.lbltipo3.Visible = False
        '
        'lblvalor3
        '
        Me.lblvalor3.AutoSize = True
        Me.lblvalor3.Location = New System.Drawing.Point(495, 188)
        Me.lblvalor3.Name = "lblvalor3"
        Me.lblvalor3.Size = New System.Drawing.Size(39, 13)
        Me.lblvalor3.TabIndex = 111
        Me.lblvalor3.Text = "Label7"
        Me.lblvalor3.Visible = False
        '
        'lblcampo3
        '
        Me.lblcampo3.AutoSize = True
        Me.lblcampo3.Location = New System.Drawing.Point(495, 168)
        Me.lblcampo3.Name = "lblcampo3"
        Me.lblcampo3.Size = New System.Drawing.Size(39, 13)
        Me.lblcampo3.TabIndex = 110
        Me.lblcampo3.Text = "Label8"
        Me.lblcampo3.Visible = False
        '
        'lblparametro2
        '
        Me.lblparametro2.AutoSize = True
        Me.lblparametro2.Location = New System.Drawing.Point(451, 225)
        Me.lblparametro2.Name = "lblparametro2"
        Me.lblparametro2.Size = New System.Drawing.Size(39, 13)
        Me.lblparametro2.TabIndex = 109
        Me.lblparametro2.Text = "Label1"
        Me.lblparametro2.Visible = False
        '
        'lbltipo2
        '
        Me.lbltipo2.AutoSize = True
        Me.lbltipo2.Location = New System.Drawing.Point(450, 201)
        Me.lbltipo2.Name = "lbltipo2"
        Me.lbltipo2.Size = New System.Drawing.Size(39, 13)
        Me.lbltipo2.TabIndex = 108
        Me.lbltipo2.Text = "Label2"
        Me.lbltipo2.Visible = False
        '
        'lblvalor2
        '
        Me.lblvalor2.AutoSize = True
        Me.lblvalor2.Location = New System.Drawing.Point(450, 188)
        Me.lblvalor2.Name = "lblvalor2"
        Me.lblvalor2.Size = New System.Drawing.Size(39, 13)
        Me.lblvalor2.TabIndex = 107
        Me.lblvalor2.Text = "Label3"
        Me.lblvalor2.Visible = False
        '
        'lblcampo2
        '
        Me.lblcampo2.AutoSize = True
        Me.lblcampo2.Location = New System.Drawing.Point(450, 168)
        Me.lblcampo2.Name = "lblcampo2"
        Me.lblcampo2.Size = New System.Drawing.Size(39, 13)
        Me.lblcampo2.TabIndex = 106
        Me.lblcampo2.Text = "Label4"
        Me.lblcampo2.Visible = False
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.ServerReport.BearerToken = Nothing
        Me.ReportViewer1.Size = New System.Drawing.Size(716, 465)
        Me.ReportViewer1.TabIndex = 114
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 74)
        Me.PictureBox1.TabIndex = 86
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.noimage
        Me.PictureBox2.Location = New System.Drawing.Point(641, 34)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(49, 45)
        Me.PictureBox2.TabIndex = 98
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(641, 85)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(49, 45)
        Me.PictureBox3.TabIndex = 99
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(641, 136)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(49, 45)
        Me.PictureBox4.TabIndex = 101
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'lbltitulo
        '
        Me.lbltitulo.AutoSize = True
        Me.lbltitulo.Location = New System.Drawing.Point(519, 81)
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Size = New System.Drawing.Size(39, 13)
        Me.lbltitulo.TabIndex = 115
        Me.lbltitulo.Text = "lbltitulo"
        Me.lbltitulo.Visible = False
        '
        'lbldata1
        '
        Me.lbldata1.AutoSize = True
        Me.lbldata1.Location = New System.Drawing.Point(451, 57)
        Me.lbldata1.Name = "lbldata1"
        Me.lbldata1.Size = New System.Drawing.Size(39, 13)
        Me.lbldata1.TabIndex = 116
        Me.lbldata1.Text = "Label1"
        Me.lbldata1.Visible = False
        '
        'lbldata2
        '
        Me.lbldata2.AutoSize = True
        Me.lbldata2.Location = New System.Drawing.Point(451, 70)
        Me.lbldata2.Name = "lbldata2"
        Me.lbldata2.Size = New System.Drawing.Size(39, 13)
        Me.lbldata2.TabIndex = 117
        Me.lbldata2.Text = "Label2"
        Me.lbldata2.Visible = False
        '
        'lblidconvenio
        '
        Me.lblidconvenio.AutoSize = True
        Me.lblidconvenio.Location = New System.Drawing.Point(451, 85)
        Me.lblidconvenio.Name = "lblidconvenio"
        Me.lblidconvenio.Size = New System.Drawing.Size(69, 13)
        Me.lblidconvenio.TabIndex = 118
        Me.lblidconvenio.Text = "lblidconvenio"
        Me.lblidconvenio.Visible = False
        '
        'lblidrequisitante
        '
        Me.lblidrequisitante.AutoSize = True
        Me.lblidrequisitante.Location = New System.Drawing.Point(450, 118)
        Me.lblidrequisitante.Name = "lblidrequisitante"
        Me.lblidrequisitante.Size = New System.Drawing.Size(79, 13)
        Me.lblidrequisitante.TabIndex = 120
        Me.lblidrequisitante.Text = "lblidrequisitante"
        Me.lblidrequisitante.Visible = False
        '
        'lblidinstituicao
        '
        Me.lblidinstituicao.AutoSize = True
        Me.lblidinstituicao.Location = New System.Drawing.Point(451, 98)
        Me.lblidinstituicao.Name = "lblidinstituicao"
        Me.lblidinstituicao.Size = New System.Drawing.Size(72, 13)
        Me.lblidinstituicao.TabIndex = 121
        Me.lblidinstituicao.Text = "lblidinstituicao"
        Me.lblidinstituicao.Visible = False
        '
        'chkPDF
        '
        Me.chkPDF.AutoSize = True
        Me.chkPDF.Location = New System.Drawing.Point(236, 128)
        Me.chkPDF.Name = "chkPDF"
        Me.chkPDF.Size = New System.Drawing.Size(47, 17)
        Me.chkPDF.TabIndex = 122
        Me.chkPDF.Text = "PDF"
        Me.chkPDF.UseVisualStyleBackColor = True
        Me.chkPDF.Visible = False
        '
        'lblcriterio
        '
        Me.lblcriterio.AutoSize = True
        Me.lblcriterio.Location = New System.Drawing.Point(519, 57)
        Me.lblcriterio.Name = "lblcriterio"
        Me.lblcriterio.Size = New System.Drawing.Size(39, 13)
        Me.lblcriterio.TabIndex = 123
        Me.lblcriterio.Text = "Label1"
        Me.lblcriterio.Visible = False
        '
        'lblidpostodecoleta
        '
        Me.lblidpostodecoleta.AutoSize = True
        Me.lblidpostodecoleta.Location = New System.Drawing.Point(451, 138)
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Size = New System.Drawing.Size(92, 13)
        Me.lblidpostodecoleta.TabIndex = 124
        Me.lblidpostodecoleta.Text = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Visible = False
        '
        'lblListaExames
        '
        Me.lblListaExames.AutoSize = True
        Me.lblListaExames.Location = New System.Drawing.Point(233, 148)
        Me.lblListaExames.Name = "lblListaExames"
        Me.lblListaExames.Size = New System.Drawing.Size(76, 13)
        Me.lblListaExames.TabIndex = 125
        Me.lblListaExames.Text = "lblListaExames"
        Me.lblListaExames.Visible = False
        '
        'chkPriorizar
        '
        Me.chkPriorizar.AutoSize = True
        Me.chkPriorizar.Location = New System.Drawing.Point(236, 168)
        Me.chkPriorizar.Name = "chkPriorizar"
        Me.chkPriorizar.Size = New System.Drawing.Size(63, 17)
        Me.chkPriorizar.TabIndex = 126
        Me.chkPriorizar.Text = "Priorizar"
        Me.chkPriorizar.UseVisualStyleBackColor = True
        Me.chkPriorizar.Visible = False
        '
        'frmImp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 465)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblQtd)
        Me.Controls.Add(Me.lblCod2)
        Me.Controls.Add(Me.lblCod1)
        Me.Controls.Add(Me.lblCodFinal)
        Me.Controls.Add(Me.lblCodInicial)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblQtd2)
        Me.Controls.Add(Me.lblNomeRpt)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.lblidinstituicao)
        Me.Controls.Add(Me.lblidrequisitante)
        Me.Controls.Add(Me.lblidconvenio)
        Me.Controls.Add(Me.lbldata2)
        Me.Controls.Add(Me.lbldata1)
        Me.Controls.Add(Me.lbltitulo)
        Me.Controls.Add(Me.dpDataFinal)
        Me.Controls.Add(Me.dpDataInicial)
        Me.Controls.Add(Me.chkDiretoImpressora)
        Me.Controls.Add(Me.lblReferencia)
        Me.Controls.Add(Me.lblparametro)
        Me.Controls.Add(Me.lbltipo)
        Me.Controls.Add(Me.lblvalor)
        Me.Controls.Add(Me.lblcampo)
        Me.Controls.Add(Me.lblparametro3)
        Me.Controls.Add(Me.lbltipo3)
        Me.Controls.Add(Me.lblvalor3)
        Me.Controls.Add(Me.lblcampo3)
        Me.Controls.Add(Me.lblparametro2)
        Me.Controls.Add(Me.lbltipo2)
        Me.Controls.Add(Me.lblvalor2)
        Me.Controls.Add(Me.lblcampo2)
        Me.Controls.Add(Me.chkPDF)
        Me.Controls.Add(Me.lblcriterio)
        Me.Controls.Add(Me.lblidpostodecoleta)
        Me.Controls.Add(Me.lblListaExames)
        Me.Controls.Add(Me.chkPriorizar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualizar Impressão"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblQtd As System.Windows.Forms.Label
    Friend WithEvents lblCod2 As System.Windows.Forms.Label
    Friend WithEvents lblCod1 As System.Windows.Forms.Label
    Friend WithEvents lblCodFinal As System.Windows.Forms.Label
    Friend WithEvents lblCodInicial As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents dpDataFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpDataInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkDiretoImpressora As System.Windows.Forms.CheckBox
    Friend WithEvents lblQtd2 As System.Windows.Forms.Label
    Friend WithEvents lblNomeRpt As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblReferencia As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblparametro As System.Windows.Forms.Label
    Friend WithEvents lbltipo As System.Windows.Forms.Label
    Friend WithEvents lblvalor As System.Windows.Forms.Label
    Friend WithEvents lblcampo As System.Windows.Forms.Label
    Friend WithEvents lblparametro3 As System.Windows.Forms.Label
    Friend WithEvents lbltipo3 As System.Windows.Forms.Label
    Friend WithEvents lblvalor3 As System.Windows.Forms.Label
    Friend WithEvents lblcampo3 As System.Windows.Forms.Label
    Friend WithEvents lblparametro2 As System.Windows.Forms.Label
    Friend WithEvents lbltipo2 As System.Windows.Forms.Label
    Friend WithEvents lblvalor2 As System.Windows.Forms.Label
    Friend WithEvents lblcampo2 As System.Windows.Forms.Label
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents lbldata1 As System.Windows.Forms.Label
    Friend WithEvents lbldata2 As System.Windows.Forms.Label
    Friend WithEvents lblidconvenio As System.Windows.Forms.Label
    Friend WithEvents lblidrequisitante As Label
    Friend WithEvents lblidinstituicao As Label
    Friend WithEvents chkPDF As CheckBox
    Friend WithEvents lblcriterio As Label
    Friend WithEvents lblidpostodecoleta As Label
    Friend WithEvents lblListaExames As Label
    Friend WithEvents chkPriorizar As CheckBox
End Class
