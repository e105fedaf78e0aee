<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcaixaabertura
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboidpostodecoleta = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpdataabertura = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnumerocaixa = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.msksaldoinicialdinheiro = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.msksaldoinicialcheque = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.msksaldoinicialoutros = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblsaldoinicialtotal = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblsituacao = New System.Windows.Forms.Label()
        Me.cmdAbrir = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Posto de coleta"
        Me.cboidpostodecoleta.Location = New System.Drawing.Point(160, 12)
        Me.cboidpostodecoleta.Name = "cboidpostodecoleta"
        Me.cboidpostodecoleta.Size = New System.Drawing.Size(220, 20)
        Me.cboidpostodecoleta.TabIndex = 0
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Data"
        Me.dtpdataabertura.Location = New System.Drawing.Point(160, 40)
        Me.dtpdataabertura.Name = "dtpdataabertura"
        Me.dtpdataabertura.Size = New System.Drawing.Size(100, 20)
        Me.dtpdataabertura.TabIndex = 1
        Me.dtpdataabertura.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Número do caixa"
        Me.txtnumerocaixa.Location = New System.Drawing.Point(160, 68)
        Me.txtnumerocaixa.Name = "txtnumerocaixa"
        Me.txtnumerocaixa.Size = New System.Drawing.Size(60, 20)
        Me.txtnumerocaixa.TabIndex = 2
        Me.txtnumerocaixa.MaxLength = 2
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Saldo inicial dinheiro"
        Me.msksaldoinicialdinheiro.Location = New System.Drawing.Point(160, 96)
        Me.msksaldoinicialdinheiro.Name = "msksaldoinicialdinheiro"
        Me.msksaldoinicialdinheiro.Size = New System.Drawing.Size(100, 20)
        Me.msksaldoinicialdinheiro.TabIndex = 3
        Me.msksaldoinicialdinheiro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Saldo inicial cheque"
        Me.msksaldoinicialcheque.Location = New System.Drawing.Point(160, 124)
        Me.msksaldoinicialcheque.Name = "msksaldoinicialcheque"
        Me.msksaldoinicialcheque.Size = New System.Drawing.Size(100, 20)
        Me.msksaldoinicialcheque.TabIndex = 4
        Me.msksaldoinicialcheque.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Saldo inicial outros"
        Me.msksaldoinicialoutros.Location = New System.Drawing.Point(160, 152)
        Me.msksaldoinicialoutros.Name = "msksaldoinicialoutros"
        Me.msksaldoinicialoutros.Size = New System.Drawing.Size(100, 20)
        Me.msksaldoinicialoutros.TabIndex = 5
        Me.msksaldoinicialoutros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Saldo inicial total"
        Me.lblsaldoinicialtotal.Location = New System.Drawing.Point(160, 180)
        Me.lblsaldoinicialtotal.Name = "lblsaldoinicialtotal"
        Me.lblsaldoinicialtotal.Size = New System.Drawing.Size(100, 20)
        Me.lblsaldoinicialtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Situação"
        Me.lblsituacao.Location = New System.Drawing.Point(160, 208)
        Me.lblsituacao.Name = "lblsituacao"
        Me.lblsituacao.Size = New System.Drawing.Size(220, 20)
        Me.cmdAbrir.Location = New System.Drawing.Point(12, 242)
        Me.cmdAbrir.Name = "cmdAbrir"
        Me.cmdAbrir.Size = New System.Drawing.Size(95, 27)
        Me.cmdAbrir.Text = "&Abrir caixa"
        Me.cmdAbrir.TabIndex = 6
        Me.btnSair.Location = New System.Drawing.Point(112, 242)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(95, 27)
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TabIndex = 7
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Visible = False
        Me.ClientSize = New System.Drawing.Size(400, 282)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cboidpostodecoleta, Me.Label2, Me.dtpdataabertura, Me.Label3, Me.txtnumerocaixa, Me.Label4, Me.msksaldoinicialdinheiro, Me.Label5, Me.msksaldoinicialcheque, Me.Label6, Me.msksaldoinicialoutros, Me.Label7, Me.lblsaldoinicialtotal, Me.Label8, Me.lblsituacao, Me.cmdAbrir, Me.btnSair, Me.lblidpostodecoleta})
        Me.KeyPreview = True
        Me.Name = "frmcaixaabertura"
        Me.Text = "Abertura do Caixa"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboidpostodecoleta As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpdataabertura As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtnumerocaixa As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents msksaldoinicialdinheiro As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents msksaldoinicialcheque As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents msksaldoinicialoutros As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblsaldoinicialtotal As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblsituacao As System.Windows.Forms.Label
    Friend WithEvents cmdAbrir As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents lblidpostodecoleta As System.Windows.Forms.Label
End Class
