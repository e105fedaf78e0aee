<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcaixafechamento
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
        Me.lblsaldoinicialtotal = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbltotalentradas = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbltotalsaidas = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.msksaldofinaldinheiro = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.msksaldofinalcheque = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.msksaldofinaloutros = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblsaldofinaltotal = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblsituacao = New System.Windows.Forms.Label()
        Me.cmdFechar = New System.Windows.Forms.Button()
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
        Me.Label3.Text = "Saldo inicial"
        Me.lblsaldoinicialtotal.Location = New System.Drawing.Point(160, 68)
        Me.lblsaldoinicialtotal.Name = "lblsaldoinicialtotal"
        Me.lblsaldoinicialtotal.Size = New System.Drawing.Size(100, 20)
        Me.lblsaldoinicialtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Entradas do dia"
        Me.lbltotalentradas.Location = New System.Drawing.Point(160, 96)
        Me.lbltotalentradas.Name = "lbltotalentradas"
        Me.lbltotalentradas.Size = New System.Drawing.Size(100, 20)
        Me.lbltotalentradas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Saídas do dia"
        Me.lbltotalsaidas.Location = New System.Drawing.Point(160, 124)
        Me.lbltotalsaidas.Name = "lbltotalsaidas"
        Me.lbltotalsaidas.Size = New System.Drawing.Size(100, 20)
        Me.lbltotalsaidas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Saldo final dinheiro"
        Me.msksaldofinaldinheiro.Location = New System.Drawing.Point(160, 152)
        Me.msksaldofinaldinheiro.Name = "msksaldofinaldinheiro"
        Me.msksaldofinaldinheiro.Size = New System.Drawing.Size(100, 20)
        Me.msksaldofinaldinheiro.TabIndex = 2
        Me.msksaldofinaldinheiro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Saldo final cheque"
        Me.msksaldofinalcheque.Location = New System.Drawing.Point(160, 180)
        Me.msksaldofinalcheque.Name = "msksaldofinalcheque"
        Me.msksaldofinalcheque.Size = New System.Drawing.Size(100, 20)
        Me.msksaldofinalcheque.TabIndex = 3
        Me.msksaldofinalcheque.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Saldo final outros"
        Me.msksaldofinaloutros.Location = New System.Drawing.Point(160, 208)
        Me.msksaldofinaloutros.Name = "msksaldofinaloutros"
        Me.msksaldofinaloutros.Size = New System.Drawing.Size(100, 20)
        Me.msksaldofinaloutros.TabIndex = 4
        Me.msksaldofinaloutros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 239)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Saldo final total"
        Me.lblsaldofinaltotal.Location = New System.Drawing.Point(160, 236)
        Me.lblsaldofinaltotal.Name = "lblsaldofinaltotal"
        Me.lblsaldofinaltotal.Size = New System.Drawing.Size(100, 20)
        Me.lblsaldofinaltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 267)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Situação"
        Me.lblsituacao.Location = New System.Drawing.Point(160, 264)
        Me.lblsituacao.Name = "lblsituacao"
        Me.lblsituacao.Size = New System.Drawing.Size(220, 20)
        Me.cmdFechar.Location = New System.Drawing.Point(12, 298)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(95, 27)
        Me.cmdFechar.Text = "&Fechar caixa"
        Me.cmdFechar.TabIndex = 5
        Me.btnSair.Location = New System.Drawing.Point(112, 298)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(95, 27)
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TabIndex = 6
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Visible = False
        Me.ClientSize = New System.Drawing.Size(400, 338)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cboidpostodecoleta, Me.Label2, Me.dtpdataabertura, Me.Label3, Me.lblsaldoinicialtotal, Me.Label4, Me.lbltotalentradas, Me.Label5, Me.lbltotalsaidas, Me.Label6, Me.msksaldofinaldinheiro, Me.Label7, Me.msksaldofinalcheque, Me.Label8, Me.msksaldofinaloutros, Me.Label9, Me.lblsaldofinaltotal, Me.Label10, Me.lblsituacao, Me.cmdFechar, Me.btnSair, Me.lblidpostodecoleta})
        Me.KeyPreview = True
        Me.Name = "frmcaixafechamento"
        Me.Text = "Fechamento do Caixa"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboidpostodecoleta As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpdataabertura As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblsaldoinicialtotal As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbltotalentradas As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbltotalsaidas As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents msksaldofinaldinheiro As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents msksaldofinalcheque As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents msksaldofinaloutros As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblsaldofinaltotal As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblsituacao As System.Windows.Forms.Label
    Friend WithEvents cmdFechar As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents lblidpostodecoleta As System.Windows.Forms.Label
End Class
