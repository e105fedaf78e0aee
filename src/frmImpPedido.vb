Imports System.Drawing.Printing
Imports System.Drawing.Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImpPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checkbox defaults come from InitializeComponent: chkprotocolo and chkpendente start
    ''' checked, and chkpendente is disabled, so the user cannot clear it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only managed disposal, with disposing True, touches components, and the Nothing
            ' check covers a form whose designer never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form is disposed even if disposing the components throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpPedido))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkSaltarPagina = New System.Windows.Forms.CheckBox()
        Me.lblNumero2 = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.chkCupom = New System.Windows.Forms.CheckBox()
        Me.chkMapa = New System.Windows.Forms.CheckBox()
        Me.chkEtiquetas = New System.Windows.Forms.CheckBox()
        Me.lblCodBarra = New System.Windows.Forms.Label()
        Me.lblNumero = New System.Windows.Forms.Label()
        Me.chkpendente = New System.Windows.Forms.CheckBox()
        Me.lblidpedidoexame = New System.Windows.Forms.Label()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.chkImpressora = New System.Windows.Forms.CheckBox()
        Me.chkcontroleinterno = New System.Windows.Forms.CheckBox()
        Me.chkinstrucoescoleta = New System.Windows.Forms.CheckBox()
        Me.chkprotocolo = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSaltarPagina)
        Me.GroupBox1.Controls.Add(Me.lblNumero2)
        Me.GroupBox1.Controls.Add(Me.lblidcliente)
        Me.GroupBox1.Controls.Add(Me.chkCupom)
        Me.GroupBox1.Controls.Add(Me.chkMapa)
        Me.GroupBox1.Controls.Add(Me.chkEtiquetas)
        Me.GroupBox1.Controls.Add(Me.lblCodBarra)
        Me.GroupBox1.Controls.Add(Me.lblNumero)
        Me.GroupBox1.Controls.Add(Me.chkpendente)
        Me.GroupBox1.Controls.Add(Me.lblidpedidoexame)
        Me.GroupBox1.Controls.Add(Me.btnSair)
        Me.GroupBox1.Controls.Add(Me.cmdImprimir)
        Me.GroupBox1.Controls.Add(Me.chkImpressora)
        Me.GroupBox1.Controls.Add(Me.chkcontroleinterno)
        Me.GroupBox1.Controls.Add(Me.chkinstrucoescoleta)
        Me.GroupBox1.Controls.Add(Me.chkprotocolo)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(419, 151)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'chkSaltarPagina
        '
        Me.chkSaltarPagina.AutoSize = True
        Me.chkSaltarPagina.Checked = True
        Me.chkSaltarPagina.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaltarPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaltarPagina.Location = New System.Drawing.Point(113, 101)
        Me.chkSaltarPagina.Name = "chkSaltarPagina"
        Me.chkSaltarPagina.Size = New System.Drawing.Size(134, 16)
        Me.chkSaltarPagina.TabIndex = 24
        Me.chkSaltarPagina.Text = "Saltar página a cada Seção"
        Me.chkSaltarPagina.UseVisualStyleBackColor = True
        Me.chkSaltarPagina.Visible = False
        '
        'lblNumero2
        '
        Me.lblNumero2.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblNumero2.Location = New System.Drawing.Point(313, 65)
        Me.lblNumero2.Name = "lblNumero2"
        Me.lblNumero2.Size = New System.Drawing.Size(106, 41)
        Me.lblNumero2.TabIndex = 14
        Me.lblNumero2.Text = "12345678"
        Me.lblNumero2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNumero2.Visible = False
        '
        'lblidcliente
        '
        Me.lblidcliente.Location = New System.Drawing.Point(185, 56)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.Size = New System.Drawing.Size(159, 17)
        Me.lblidcliente.TabIndex = 13
        Me.lblidcliente.Text = "Label1"
        Me.lblidcliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblidcliente.Visible = False
        '
        'chkCupom
        '
        Me.chkCupom.AutoSize = True
        Me.chkCupom.Location = New System.Drawing.Point(269, 13)
        Me.chkCupom.Name = "chkCupom"
        Me.chkCupom.Size = New System.Drawing.Size(59, 17)
        Me.chkCupom.TabIndex = 12
        Me.chkCupom.Text = "Cupom"
        Me.chkCupom.UseVisualStyleBackColor = True
        '
        'chkMapa
        '
        Me.chkMapa.AutoSize = True
        Me.chkMapa.Location = New System.Drawing.Point(6, 101)
        Me.chkMapa.Name = "chkMapa"
        Me.chkMapa.Size = New System.Drawing.Size(101, 17)
        Me.chkMapa.TabIndex = 11
        Me.chkMapa.Text = "Mapa Individual"
        Me.chkMapa.UseVisualStyleBackColor = True
        '
        'chkEtiquetas
        '
        Me.chkEtiquetas.AutoSize = True
        Me.chkEtiquetas.Location = New System.Drawing.Point(217, 36)
        Me.chkEtiquetas.Name = "chkEtiquetas"
        Me.chkEtiquetas.Size = New System.Drawing.Size(70, 17)
        Me.chkEtiquetas.TabIndex = 4
        Me.chkEtiquetas.Text = "Etiquetas"
        Me.chkEtiquetas.UseVisualStyleBackColor = True
        '
        'lblCodBarra
        '
        Me.lblCodBarra.Location = New System.Drawing.Point(138, 72)
        Me.lblCodBarra.Name = "lblCodBarra"
        Me.lblCodBarra.Size = New System.Drawing.Size(159, 17)
        Me.lblCodBarra.TabIndex = 6
        Me.lblCodBarra.Text = "Label1"
        Me.lblCodBarra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCodBarra.Visible = False
        '
        'lblNumero
        '
        Me.lblNumero.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblNumero.Location = New System.Drawing.Point(316, 56)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(103, 41)
        Me.lblNumero.TabIndex = 7
        Me.lblNumero.Text = "12345678"
        Me.lblNumero.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNumero.Visible = False
        '
        'chkpendente
        '
        Me.chkpendente.AutoSize = True
        Me.chkpendente.Checked = True
        Me.chkpendente.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkpendente.Enabled = False
        Me.chkpendente.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpendente.Location = New System.Drawing.Point(28, 54)
        Me.chkpendente.Name = "chkpendente"
        Me.chkpendente.Size = New System.Drawing.Size(153, 16)
        Me.chkpendente.TabIndex = 2
        Me.chkpendente.Text = "Apenas para coletas pendentes"
        Me.chkpendente.UseVisualStyleBackColor = True
        '
        'lblidpedidoexame
        '
        Me.lblidpedidoexame.BackColor = System.Drawing.Color.Transparent
        Me.lblidpedidoexame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpedidoexame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpedidoexame.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidpedidoexame.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpedidoexame.ImageKey = "(none)"
        Me.lblidpedidoexame.Location = New System.Drawing.Point(313, 9)
        Me.lblidpedidoexame.Name = "lblidpedidoexame"
        Me.lblidpedidoexame.Size = New System.Drawing.Size(31, 11)
        Me.lblidpedidoexame.TabIndex = 8
        Me.lblidpedidoexame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidpedidoexame.Visible = False
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = Global.Jalnenex.My.Resources.Resources.sair_48x48
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(334, 102)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(81, 40)
        Me.btnSair.TabIndex = 10
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'cmdImprimir
        '
        Me.cmdImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdImprimir.FlatAppearance.BorderSize = 0
        Me.cmdImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImprimir.Image = Global.Jalnenex.My.Resources.Resources.imprimir_48x48
        Me.cmdImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimir.Location = New System.Drawing.Point(334, 19)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(79, 40)
        Me.cmdImprimir.TabIndex = 9
        Me.cmdImprimir.TabStop = False
        Me.cmdImprimir.Text = "F12"
        Me.cmdImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdImprimir.UseVisualStyleBackColor = True
        '
        'chkImpressora
        '
        Me.chkImpressora.AutoSize = True
        Me.chkImpressora.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkImpressora.Location = New System.Drawing.Point(6, 130)
        Me.chkImpressora.Name = "chkImpressora"
        Me.chkImpressora.Size = New System.Drawing.Size(117, 16)
        Me.chkImpressora.TabIndex = 5
        Me.chkImpressora.Text = "Direto para impressora"
        Me.chkImpressora.UseVisualStyleBackColor = True
        '
        'chkcontroleinterno
        '
        Me.chkcontroleinterno.AutoSize = True
        Me.chkcontroleinterno.Location = New System.Drawing.Point(6, 78)
        Me.chkcontroleinterno.Name = "chkcontroleinterno"
        Me.chkcontroleinterno.Size = New System.Drawing.Size(101, 17)
        Me.chkcontroleinterno.TabIndex = 3
        Me.chkcontroleinterno.Text = "Controle Interno"
        Me.chkcontroleinterno.UseVisualStyleBackColor = True
        '
        'chkinstrucoescoleta
        '
        Me.chkinstrucoescoleta.AutoSize = True
        Me.chkinstrucoescoleta.Location = New System.Drawing.Point(6, 34)
        Me.chkinstrucoescoleta.Name = "chkinstrucoescoleta"
        Me.chkinstrucoescoleta.Size = New System.Drawing.Size(131, 17)
        Me.chkinstrucoescoleta.TabIndex = 1
        Me.chkinstrucoescoleta.Text = "Instruções para coleta"
        Me.chkinstrucoescoleta.UseVisualStyleBackColor = True
        '
        'chkprotocolo
        '
        Me.chkprotocolo.AutoSize = True
        Me.chkprotocolo.Checked = True
        Me.chkprotocolo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkprotocolo.Location = New System.Drawing.Point(6, 13)
        Me.chkprotocolo.Name = "chkprotocolo"
        Me.chkprotocolo.Size = New System.Drawing.Size(253, 17)
        Me.chkprotocolo.TabIndex = 0
        Me.chkprotocolo.Text = "Comprovante de pedido de exame(s) (Protocolo)"
        Me.chkprotocolo.UseVisualStyleBackColor = True
        '
        'frmImpPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 163)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmImpPedido"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   Impressão de pedido de exame"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Several labels are set to Visible False, so they carry values rather than show them.
    ''' lblidpedidoexame holds the order id that every print routine receives as text, and
    ''' lblidcliente is copied to the label window.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkImpressora As System.Windows.Forms.CheckBox
    Friend WithEvents chkcontroleinterno As System.Windows.Forms.CheckBox
    Friend WithEvents chkinstrucoescoleta As System.Windows.Forms.CheckBox
    Friend WithEvents chkprotocolo As System.Windows.Forms.CheckBox
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents lblidpedidoexame As System.Windows.Forms.Label
    Friend WithEvents chkpendente As System.Windows.Forms.CheckBox
    Friend WithEvents lblNumero As System.Windows.Forms.Label
    Friend WithEvents lblCodBarra As System.Windows.Forms.Label
    Friend WithEvents chkEtiquetas As System.Windows.Forms.CheckBox
    Friend WithEvents chkMapa As System.Windows.Forms.CheckBox
    Friend WithEvents chkCupom As System.Windows.Forms.CheckBox
    Friend WithEvents lblNumero2 As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents chkSaltarPagina As System.Windows.Forms.CheckBox

    'Laudos
    Dim vDescSecao As String = "" 'descrição da seção atual
    ''' <summary>
    ''' Only carregaFonte sets this field, so it stays Nothing until a font file loads without
    ''' error.
    ''' </summary>
    Private _Fonte As Font
    Dim Caminho_Fontes As String 'caminho da pasta de fontes do windos
    Dim registroAtual As Integer = 0 'record corrente
    Dim vMedicamentosRestantes As Integer = 0 'medicamentos que ficaram para a página seguinte
    'Campos para o Totalizador
    Dim vValorACobrar As Double = 0
    Dim vTotalCliente As Double = 0
    Dim vTotalConvenio As Double = 0
    Dim vTotalGCliente As Double = 0
    Dim vTotalGConvenio As Double = 0
    Dim vTotalAdiantamento As Double = 0
    '
    Dim vLarguraCupom As Integer = 37 'characters
    Dim vMostrarCB As Boolean = False 'mostrar má  imagem godigo barras em Cupom
    Dim vUsaBarra As Boolean = False 'espera antes de desenhar a etiqueta com código de barras
    '
    Dim vPularPaginaSecao As Boolean = True

    ''' <summary>
    ''' The document is created together with the form, and declaring it WithEvents lets methods
    ''' with Handles pdoc receive its print events.
    ''' </summary>
    Private WithEvents pdoc As New PrintDocument
    Dim dsPrint As DataSet 'dataset de impress ao
    Dim qtdRegistros As Integer
    ''' <summary>
    ''' Page numbering starts at 1, not 0.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    Dim RelatorioTitulo As String

    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        ' cmdImprimir_Click also calls this handler directly, so every path through printing ends
        ' with the form closed.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs each checked printout in a fixed order, all keyed by the order id held in the hidden
    ''' lblidpedidoexame label. Labels come last because that branch closes this form.
    ''' </summary>
    Private Sub cmdImprimir_Click(sender As System.Object, e As System.EventArgs) Handles cmdImprimir.Click
        'chama o procedimento que imprime o protocolo de entrada
        If chkprotocolo.Checked = True Then
            ' The narrow receipt replaces the full-page receipt; only one of the two is printed,
            ' and only when chkprotocolo is checked.
            If chkCupom.Checked = False Then
                ' The order id goes to the printout as the label's text, not as a number, so an
                ' empty label passes an empty string.
                imprimeComprovantePedidoExame(lblidpedidoexame.Text)
            Else
                imprimeComprovantePedidoExameCupom(lblidpedidoexame.Text)
            End If
        End If
        ' Each remaining checkbox is tested on its own, so several printouts can run in one click,
        ' always in this order.
        If chkinstrucoescoleta.Checked = True Then
            imprimeInstrucaoColeta(lblidpedidoexame.Text)
        End If
        If chkcontroleinterno.Checked = True Then
            imprimeControleInterno(lblidpedidoexame.Text)
        End If
        If chkMapa.Checked = True Then
            ' Unlike the other printouts, imprimeMapa is given no order id by this form.
            imprimeMapa()
        End If
        ' This form is closed before the label window opens as a modal dialog. The label window
        ' takes the order and client ids from the hidden labels here, so copy them before closing.
        If chkEtiquetas.Checked = True Then
            ' frmImpEtiqPedido and frmPedidos are used as default form instances, so the label
            ' window's owner is the shared frmPedidos window.
            frmImpEtiqPedido.Owner = frmPedidos
            frmImpEtiqPedido.lblidpedido.Text = lblidpedidoexame.Text
            frmImpEtiqPedido.lblidcliente.Text = lblidcliente.Text
            Me.Close()
            ' ShowDialog blocks until the label window closes, and only then does control reach
            ' the final btnSair_Click call.
            frmImpEtiqPedido.ShowDialog()
        End If

        ' The form closes after printing whether or not labels were chosen.
        btnSair_Click(sender, e)

    End Sub

    ''' <summary>
    ''' The font file is read from the Windows Fonts folder. Any failure shows a message and leaves
    ''' _Fonte as it was, which is Nothing if no font was ever loaded.
    ''' </summary>
    Private Sub carregaFonte(ByVal fonte As String)
        Dim pfc As PrivateFontCollection = New PrivateFontCollection
        ' The path is built by joining the Fonts folder, a backslash and the given file name, so
        ' fonte must be a bare file name such as a .ttf file.
        Caminho_Fontes = Environment.GetFolderPath(Environment.SpecialFolder.Fonts).ToString

        Try
            ' A missing or unreadable font file makes AddFontFile throw, and control goes straight
            ' to the Catch, so _Fonte is not replaced.
            pfc.AddFontFile(Caminho_Fontes & "" & "\" & fonte)
            ' Uses the first family in the file, at 30 points.
            Dim familiaFonte As FontFamily = pfc.Families(0)
            _Fonte = New Font(familiaFonte, 30)
        Catch ex As Exception
            ' The message names the file that failed, and processing continues after the user
            ' dismisses it.
            MsgBox("Erro carregando fonte do código de barras " & fonte, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps the code in asterisks, e.g. "123" becomes "*123*".
    ''' </summary>
    Private Function formataCodigoBarras(ByVal codigo As String) As String
        Dim placa As String = String.Empty
        ' An empty or Nothing code formats as an empty string, so the result is then just "**".
        placa = String.Format("*{0}*", codigo)
        Return placa
    End Function

End Class
