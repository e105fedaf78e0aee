<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFoto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFoto))
        Me.txtFoto01 = New System.Windows.Forms.TextBox()
        Me.picCaptura = New System.Windows.Forms.PictureBox()
        Me.picFoto01 = New System.Windows.Forms.PictureBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnDescartar = New System.Windows.Forms.Button()
        CType(Me.picCaptura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFoto01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtFoto01
        '
        Me.txtFoto01.Location = New System.Drawing.Point(62, 58)
        Me.txtFoto01.Name = "txtFoto01"
        Me.txtFoto01.Size = New System.Drawing.Size(55, 20)
        Me.txtFoto01.TabIndex = 136
        Me.txtFoto01.Visible = False
        '
        'picCaptura
        '
        Me.picCaptura.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCaptura.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.picCaptura.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCaptura.InitialImage = Nothing
        Me.picCaptura.Location = New System.Drawing.Point(12, 12)
        Me.picCaptura.Name = "picCaptura"
        Me.picCaptura.Size = New System.Drawing.Size(263, 309)
        Me.picCaptura.TabIndex = 137
        Me.picCaptura.TabStop = False
        '
        'picFoto01
        '
        Me.picFoto01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFoto01.Location = New System.Drawing.Point(23, 35)
        Me.picFoto01.Name = "picFoto01"
        Me.picFoto01.Size = New System.Drawing.Size(126, 72)
        Me.picFoto01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFoto01.TabIndex = 138
        Me.picFoto01.TabStop = False
        Me.picFoto01.Visible = False
        '
        'btnSalvar
        '
        Me.btnSalvar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSalvar.FlatAppearance.BorderSize = 0
        Me.btnSalvar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalvar.Image = My.Resources.Resources.editar_48x48
        Me.btnSalvar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.Location = New System.Drawing.Point(179, 327)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(96, 40)
        Me.btnSalvar.TabIndex = 140
        Me.btnSalvar.Text = "&Capturar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalvar.UseVisualStyleBackColor = True
        '
        'btnDescartar
        '
        Me.btnDescartar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDescartar.FlatAppearance.BorderSize = 0
        Me.btnDescartar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDescartar.Image = My.Resources.Resources.editar_48x48
        Me.btnDescartar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDescartar.Location = New System.Drawing.Point(12, 327)
        Me.btnDescartar.Name = "btnDescartar"
        Me.btnDescartar.Size = New System.Drawing.Size(105, 40)
        Me.btnDescartar.TabIndex = 139
        Me.btnDescartar.Text = "&Descartar"
        Me.btnDescartar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDescartar.UseVisualStyleBackColor = True
        '
        'frmFoto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(287, 374)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnDescartar)
        Me.Controls.Add(Me.picCaptura)
        Me.Controls.Add(Me.txtFoto01)
        Me.Controls.Add(Me.picFoto01)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmFoto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Capturar Foto"
        CType(Me.picCaptura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFoto01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picCaptura As System.Windows.Forms.PictureBox
    Friend WithEvents txtFoto01 As System.Windows.Forms.TextBox
    Friend WithEvents picFoto01 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnDescartar As System.Windows.Forms.Button
End Class
