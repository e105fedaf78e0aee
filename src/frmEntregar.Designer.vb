<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEntregar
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
        Me.lblcliente = New System.Windows.Forms.Label()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtentreguepara = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpdataentrega = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.mskhorarioentrega = New System.Windows.Forms.MaskedTextBox()
        Me.chkTodos = New System.Windows.Forms.CheckBox()
        Me.lblidpedido = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.cmdGravar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cliente"
        Me.lblcliente.Location = New System.Drawing.Point(105, 12)
        Me.lblcliente.Size = New System.Drawing.Size(400, 20)
        Me.lblcliente.Name = "lblcliente"
        Me.lblcliente.TabIndex = 1
        Me.lblcliente.Text = ""
        Me.Dgv1.Location = New System.Drawing.Point(12, 40)
        Me.Dgv1.Size = New System.Drawing.Size(596, 220)
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.TabIndex = 2
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Label2.Location = New System.Drawing.Point(12, 272)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Entregue para"
        Me.txtentreguepara.Location = New System.Drawing.Point(105, 270)
        Me.txtentreguepara.Size = New System.Drawing.Size(300, 20)
        Me.txtentreguepara.Name = "txtentreguepara"
        Me.txtentreguepara.TabIndex = 4
        Me.Label3.Location = New System.Drawing.Point(12, 302)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Data"
        Me.dtpdataentrega.Location = New System.Drawing.Point(105, 300)
        Me.dtpdataentrega.Size = New System.Drawing.Size(110, 20)
        Me.dtpdataentrega.Name = "dtpdataentrega"
        Me.dtpdataentrega.TabIndex = 6
        Me.dtpdataentrega.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.Label4.Location = New System.Drawing.Point(225, 302)
        Me.Label4.Size = New System.Drawing.Size(50, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Horário"
        Me.mskhorarioentrega.Location = New System.Drawing.Point(280, 300)
        Me.mskhorarioentrega.Size = New System.Drawing.Size(60, 20)
        Me.mskhorarioentrega.Name = "mskhorarioentrega"
        Me.mskhorarioentrega.TabIndex = 8
        Me.mskhorarioentrega.Mask = "00:00"
        Me.chkTodos.Location = New System.Drawing.Point(420, 270)
        Me.chkTodos.Size = New System.Drawing.Size(150, 20)
        Me.chkTodos.Name = "chkTodos"
        Me.chkTodos.TabIndex = 9
        Me.chkTodos.Text = "Marcar todos"
        Me.lblidpedido.Location = New System.Drawing.Point(12, 340)
        Me.lblidpedido.Size = New System.Drawing.Size(50, 20)
        Me.lblidpedido.Name = "lblidpedido"
        Me.lblidpedido.TabIndex = 10
        Me.lblidpedido.Text = ""
        Me.lblidpedido.ForeColor = System.Drawing.Color.Gray
        Me.lblidcliente.Location = New System.Drawing.Point(65, 340)
        Me.lblidcliente.Size = New System.Drawing.Size(50, 20)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.TabIndex = 11
        Me.lblidcliente.Text = ""
        Me.lblidcliente.ForeColor = System.Drawing.Color.Gray
        Me.cmdGravar.Location = New System.Drawing.Point(430, 362)
        Me.cmdGravar.Size = New System.Drawing.Size(85, 27)
        Me.cmdGravar.Name = "cmdGravar"
        Me.cmdGravar.TabIndex = 12
        Me.cmdGravar.Text = "Entregar"
        Me.btnSair.Location = New System.Drawing.Point(521, 362)
        Me.btnSair.Size = New System.Drawing.Size(85, 27)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.TabIndex = 13
        Me.btnSair.Text = "Sair"
        Me.ClientSize = New System.Drawing.Size(620, 400)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblcliente)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtentreguepara)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpdataentrega)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.mskhorarioentrega)
        Me.Controls.Add(Me.chkTodos)
        Me.Controls.Add(Me.lblidpedido)
        Me.Controls.Add(Me.lblidcliente)
        Me.Controls.Add(Me.cmdGravar)
        Me.Controls.Add(Me.btnSair)
        Me.KeyPreview = True
        Me.Name = "frmEntregar"
        Me.Text = "Entrega de resultados"
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblcliente As System.Windows.Forms.Label
    Friend WithEvents Dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtentreguepara As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpdataentrega As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mskhorarioentrega As System.Windows.Forms.MaskedTextBox
    Friend WithEvents chkTodos As System.Windows.Forms.CheckBox
    Friend WithEvents lblidpedido As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents cmdGravar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
End Class
