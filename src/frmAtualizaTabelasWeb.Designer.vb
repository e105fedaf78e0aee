<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAtualizaTabelasWeb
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
    'Ele pode ser modificado no Windows Form Designer.  
    'Não o modifique no editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAtualizaTabelasWeb))
        Me.btnInternet = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblAtual = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnInternet
        '
        Me.btnInternet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInternet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnInternet.FlatAppearance.BorderSize = 0
        Me.btnInternet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInternet.Image = My.Resources.Resources.upload_48x48
        Me.btnInternet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInternet.Location = New System.Drawing.Point(12, 130)
        Me.btnInternet.Name = "btnInternet"
        Me.btnInternet.Size = New System.Drawing.Size(111, 40)
        Me.btnInternet.TabIndex = 30
        Me.btnInternet.Text = "&Atualizar"
        Me.btnInternet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInternet.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(311, 130)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 31
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(23, 78)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(341, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 32
        Me.ProgressBar1.Visible = False
        '
        'lblAtual
        '
        Me.lblAtual.Location = New System.Drawing.Point(20, 44)
        Me.lblAtual.Name = "lblAtual"
        Me.lblAtual.Size = New System.Drawing.Size(344, 23)
        Me.lblAtual.TabIndex = 33
        Me.lblAtual.Text = "..."
        Me.lblAtual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAtualizaTabelasWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 182)
        Me.Controls.Add(Me.lblAtual)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnInternet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAtualizaTabelasWeb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Atualização de tabelas na internet"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnInternet As Button
    Friend WithEvents btnSair As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents lblAtual As Label
End Class
