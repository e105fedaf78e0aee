<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComboResultado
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComboResultado))
        Me.LabelRotulo = New System.Windows.Forms.Label()
        Me.cboResultado = New System.Windows.Forms.ComboBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblidexamelaudopropriedade = New System.Windows.Forms.Label()
        Me.lblresultado = New System.Windows.Forms.Label()
        Me.chkcultura = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'LabelRotulo
        '
        Me.LabelRotulo.AutoSize = True
        Me.LabelRotulo.Location = New System.Drawing.Point(13, 13)
        Me.LabelRotulo.Name = "LabelRotulo"
        Me.LabelRotulo.Size = New System.Drawing.Size(58, 13)
        Me.LabelRotulo.TabIndex = 0
        Me.LabelRotulo.Text = "Resultado:"
        '
        'cboResultado
        '
        Me.cboResultado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResultado.FormattingEnabled = True
        Me.cboResultado.Location = New System.Drawing.Point(16, 29)
        Me.cboResultado.Name = "cboResultado"
        Me.cboResultado.Size = New System.Drawing.Size(318, 21)
        Me.cboResultado.TabIndex = 1
        '
        'btnOk
        '
        Me.btnOk.FlatAppearance.BorderSize = 0
        Me.btnOk.Image = My.Resources.Resources.editar_36x36
        Me.btnOk.Location = New System.Drawing.Point(340, 19)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(53, 38)
        Me.btnOk.TabIndex = 2
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'lblidexamelaudopropriedade
        '
        Me.lblidexamelaudopropriedade.AutoSize = True
        Me.lblidexamelaudopropriedade.Location = New System.Drawing.Point(13, 53)
        Me.lblidexamelaudopropriedade.Name = "lblidexamelaudopropriedade"
        Me.lblidexamelaudopropriedade.Size = New System.Drawing.Size(16, 13)
        Me.lblidexamelaudopropriedade.TabIndex = 3
        Me.lblidexamelaudopropriedade.Text = "..."
        Me.lblidexamelaudopropriedade.Visible = False
        '
        'lblresultado
        '
        Me.lblresultado.AutoSize = True
        Me.lblresultado.Location = New System.Drawing.Point(55, 53)
        Me.lblresultado.Name = "lblresultado"
        Me.lblresultado.Size = New System.Drawing.Size(16, 13)
        Me.lblresultado.TabIndex = 4
        Me.lblresultado.Text = "..."
        Me.lblresultado.Visible = False
        '
        'chkcultura
        '
        Me.chkcultura.AutoSize = True
        Me.chkcultura.Location = New System.Drawing.Point(193, 6)
        Me.chkcultura.Name = "chkcultura"
        Me.chkcultura.Size = New System.Drawing.Size(141, 17)
        Me.chkcultura.TabIndex = 9
        Me.chkcultura.Text = "Microrganismo (Culturas)"
        Me.chkcultura.UseVisualStyleBackColor = True
        Me.chkcultura.Visible = False
        '
        'frmComboResultado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 69)
        Me.Controls.Add(Me.chkcultura)
        Me.Controls.Add(Me.lblresultado)
        Me.Controls.Add(Me.lblidexamelaudopropriedade)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.cboResultado)
        Me.Controls.Add(Me.LabelRotulo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmComboResultado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelRotulo As Label
    Friend WithEvents cboResultado As ComboBox
    Friend WithEvents btnOk As Button
    Friend WithEvents lblidexamelaudopropriedade As Label
    Friend WithEvents lblresultado As Label
    Friend WithEvents chkcultura As CheckBox
End Class
