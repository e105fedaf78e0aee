<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMensagens
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblmsg1 = New System.Windows.Forms.Label()
        Me.lblmsg2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 38)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(420, 52)
        Me.ProgressBar1.TabIndex = 0
        '
        'lblmsg1
        '
        Me.lblmsg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsg1.ForeColor = System.Drawing.Color.Red
        Me.lblmsg1.Location = New System.Drawing.Point(14, 7)
        Me.lblmsg1.Name = "lblmsg1"
        Me.lblmsg1.Size = New System.Drawing.Size(417, 28)
        Me.lblmsg1.TabIndex = 1
        Me.lblmsg1.Text = "mensagem de alerta"
        Me.lblmsg1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblmsg2
        '
        Me.lblmsg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsg2.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblmsg2.Location = New System.Drawing.Point(12, 97)
        Me.lblmsg2.Name = "lblmsg2"
        Me.lblmsg2.Size = New System.Drawing.Size(422, 28)
        Me.lblmsg2.TabIndex = 2
        Me.lblmsg2.Text = "mensagem de alerta"
        Me.lblmsg2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(177, 128)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 44)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmMensagens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 180)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblmsg2)
        Me.Controls.Add(Me.lblmsg1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmMensagens"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alerta"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ProgressBar1 As Windows.Forms.ProgressBar
    Friend WithEvents lblmsg1 As Windows.Forms.Label
    Friend WithEvents lblmsg2 As Windows.Forms.Label
    Friend WithEvents Button1 As Button
End Class
