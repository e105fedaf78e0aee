<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmImpEtiqPedido
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblidpedido = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskqtd = New System.Windows.Forms.MaskedTextBox()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pedido"
        Me.lblidpedido.Location = New System.Drawing.Point(75, 12)
        Me.lblidpedido.Size = New System.Drawing.Size(80, 20)
        Me.lblidpedido.Name = "lblidpedido"
        Me.lblidpedido.TabIndex = 1
        Me.lblidpedido.Text = ""
        Me.lblidcliente.Location = New System.Drawing.Point(160, 12)
        Me.lblidcliente.Size = New System.Drawing.Size(60, 20)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.TabIndex = 2
        Me.lblidcliente.Text = ""
        Me.lblidcliente.ForeColor = System.Drawing.Color.Gray
        Me.Dgv1.Location = New System.Drawing.Point(12, 40)
        Me.Dgv1.Size = New System.Drawing.Size(596, 260)
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.TabIndex = 3
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Label2.Location = New System.Drawing.Point(12, 312)
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Etiquetas por exame"
        Me.mskqtd.Location = New System.Drawing.Point(135, 310)
        Me.mskqtd.Size = New System.Drawing.Size(40, 20)
        Me.mskqtd.Name = "mskqtd"
        Me.mskqtd.TabIndex = 5
        Me.mskqtd.Text = "1"
        Me.cmdImprimir.Location = New System.Drawing.Point(430, 342)
        Me.cmdImprimir.Size = New System.Drawing.Size(85, 27)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.TabIndex = 6
        Me.cmdImprimir.Text = "Imprimir"
        Me.btnSair.Location = New System.Drawing.Point(521, 342)
        Me.btnSair.Size = New System.Drawing.Size(85, 27)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.TabIndex = 7
        Me.btnSair.Text = "Sair"
        Me.ClientSize = New System.Drawing.Size(620, 380)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblidpedido)
        Me.Controls.Add(Me.lblidcliente)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.mskqtd)
        Me.Controls.Add(Me.cmdImprimir)
        Me.Controls.Add(Me.btnSair)
        Me.KeyPreview = True
        Me.Name = "frmImpEtiqPedido"
        Me.Text = "Etiquetas do pedido"
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblidpedido As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents Dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskqtd As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
