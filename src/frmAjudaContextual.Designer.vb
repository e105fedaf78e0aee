<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAjudaContextual
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAjudaContextual))
        Me.txtAjuda = New System.Windows.Forms.RichTextBox()
        Me.txtAjuda2 = New System.Windows.Forms.TextBox()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtAjuda
        '
        Me.txtAjuda.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAjuda.Location = New System.Drawing.Point(16, 55)
        Me.txtAjuda.Name = "txtAjuda"
        Me.txtAjuda.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txtAjuda.Size = New System.Drawing.Size(818, 366)
        Me.txtAjuda.TabIndex = 8
        Me.txtAjuda.Text = ""
        '
        'txtAjuda2
        '
        Me.txtAjuda2.Location = New System.Drawing.Point(16, 55)
        Me.txtAjuda2.Multiline = True
        Me.txtAjuda2.Name = "txtAjuda2"
        Me.txtAjuda2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAjuda2.Size = New System.Drawing.Size(518, 65)
        Me.txtAjuda2.TabIndex = 7
        Me.txtAjuda2.Visible = False
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(759, 427)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(75, 23)
        Me.btnFechar.TabIndex = 6
        Me.btnFechar.Text = "&Fechar"
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoEllipsis = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(13, 13)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(821, 23)
        Me.lblTitulo.TabIndex = 5
        Me.lblTitulo.Text = "TÍTULO"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAjudaContextual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(846, 462)
        Me.Controls.Add(Me.txtAjuda)
        Me.Controls.Add(Me.txtAjuda2)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.lblTitulo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAjudaContextual"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajuda Contextual"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtAjuda As System.Windows.Forms.RichTextBox
    Friend WithEvents txtAjuda2 As System.Windows.Forms.TextBox
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents lblTitulo As System.Windows.Forms.Label

End Class
