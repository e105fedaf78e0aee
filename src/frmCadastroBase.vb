Imports System.Text
''' <summary>
''' Base dos cadastros simples (seções, unidades, CBO ...): código, campos da classe cln, botões
''' Novo/Gravar/Excluir/Pesquisar/Sair e a grade da pesquisa. Cada tela herda esta, diz a classe cln
''' (NovoObjeto), a chave e os campos (AdicionaCampo); os valores vão e vêm pelas propriedades da
''' classe (CallByName) e os métodos dela fazem o trabalho (Buscar, Gravar, Editar, Excluir, Pesquisar).
''' Uma tabela de itens (detalhe) aparece quando a tela dá NovoDetalhe e AdicionaCampoDetalhe.
''' </summary>
Public Class frmCadastroBase
    Inherits System.Windows.Forms.Form

    ' Tipo do campo: T texto, M texto longo, N número, D data, C caixa (-1/0), L lista (SQL id, descrição) e
    ' I arquivo de imagem (o caminho; duplo clique escolhe o arquivo; a tela grava a imagem com GravaImagem).
    Protected Class Campo
        ''' <summary>
        ''' Property name in the cln class; the late-bound calls read and set it through CallByName.
        ''' </summary>
        Public Nome As String
        Public Rotulo As String
        Public Tipo As String
        Public Obrigatorio As Boolean
        ''' <summary>
        ''' For type L, a SELECT whose first column is the stored value and whose second column is
        ''' the text shown.
        ''' </summary>
        Public Lista As String
        Public Controle As Control
        Public Etiqueta As Label
    End Class

    ''' <summary>
    ''' Name of the key property of the cln class and of the key column in the search grid. It must
    ''' be set in the derived constructor.
    ''' </summary>
    Protected Chave As String
    ''' <summary>
    ''' Column searched with LIKE by PesquisarRegistros.
    ''' </summary>
    Protected CampoPesquisa As String = "descricao"
    ' Verdadeiro quando o código é digitado pelo usuário e gravado pela classe (cbo grupo, cep).
    Protected CodigoInformado As Boolean
    ''' <summary>
    ''' DetalheChave is the key of each item, read from the detail grid to delete it. DetalheFK is
    ''' the item property that receives the main record's code. DetalheCampoPesquisa, when filled,
    ''' replaces DetalheFK as the column used to search items.
    ''' </summary>
    Protected DetalheChave As String
    Protected DetalheFK As String
    Protected DetalheCampoPesquisa As String
    ' Tabela do log de acesso (gravaLog: abrir, incluir, alterar, excluir); vazia, a tela não grava log.
    Protected TabelaLog As String = ""
    ''' <summary>
    ''' Field values captured by Carregar, sent to gravaLog as the values before the change.
    ''' </summary>
    Private vDadosOriginais As Array
    Private vCampos As New List(Of Campo)
    Private vCamposDetalhe As New List(Of Campo)
    ''' <summary>
    ''' True while the screen shows a record that has not been saved. It chooses Gravar or Editar
    ''' and keeps the item group disabled.
    ''' </summary>
    Private vNovo As Boolean = True

    Friend WithEvents pnlBotoes As Panel
    Friend WithEvents cmdIncluir As Button
    Friend WithEvents cmdGravar As Button
    Friend WithEvents cmdExcluir As Button
    Friend WithEvents cmdSair As Button
    Friend WithEvents lblCodigo As Label
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents pnlCampos As Panel
    Friend WithEvents grpDetalhe As GroupBox
    Friend WithEvents pnlCamposDetalhe As Panel
    Friend WithEvents cmdAdicionarItem As Button
    Friend WithEvents cmdRemoverItem As Button
    Friend WithEvents grdDetalhe As DataGridView
    Friend WithEvents pnlPesquisa As Panel
    Friend WithEvents txtPesquisa As TextBox
    Friend WithEvents cmdPesquisar As Button
    Friend WithEvents grdDados As DataGridView

    ''' <summary>
    ''' InitializeComponent runs in the base constructor, before the derived constructor's
    ''' AdicionaCampo calls, so the panels already exist when the fields are added.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.pnlBotoes = New Panel()
        Me.cmdIncluir = New Button()
        Me.cmdGravar = New Button()
        Me.cmdExcluir = New Button()
        Me.cmdSair = New Button()
        Me.lblCodigo = New Label()
        Me.txtCodigo = New TextBox()
        Me.pnlCampos = New Panel()
        Me.grpDetalhe = New GroupBox()
        Me.pnlCamposDetalhe = New Panel()
        Me.cmdAdicionarItem = New Button()
        Me.cmdRemoverItem = New Button()
        Me.grdDetalhe = New DataGridView()
        Me.pnlPesquisa = New Panel()
        Me.txtPesquisa = New TextBox()
        Me.cmdPesquisar = New Button()
        Me.grdDados = New DataGridView()
        Me.SuspendLayout()
        Me.cmdIncluir.SetBounds(8, 6, 80, 26) : Me.cmdIncluir.Text = "&Novo"
        Me.cmdGravar.SetBounds(92, 6, 80, 26) : Me.cmdGravar.Text = "&Gravar"
        Me.cmdExcluir.SetBounds(176, 6, 80, 26) : Me.cmdExcluir.Text = "&Excluir"
        Me.cmdSair.SetBounds(260, 6, 80, 26) : Me.cmdSair.Text = "&Sair"
        Me.lblCodigo.SetBounds(360, 11, 50, 18) : Me.lblCodigo.Text = "Código"
        Me.txtCodigo.SetBounds(412, 8, 110, 22)
        Me.pnlBotoes.Controls.AddRange(New Control() {cmdIncluir, cmdGravar, cmdExcluir, cmdSair, lblCodigo, txtCodigo})
        Me.pnlBotoes.Dock = DockStyle.Top : Me.pnlBotoes.Height = 38
        Me.pnlCampos.Dock = DockStyle.Top
        Me.pnlCamposDetalhe.Dock = DockStyle.Top
        Me.cmdAdicionarItem.Text = "&Adicionar item" : Me.cmdAdicionarItem.Width = 110
        Me.cmdRemoverItem.Text = "&Remover item" : Me.cmdRemoverItem.Width = 110
        Me.grdDetalhe.Dock = DockStyle.Bottom : Me.grdDetalhe.Height = 130
        Me.grdDetalhe.ReadOnly = True : Me.grdDetalhe.AllowUserToAddRows = False
        Me.grdDetalhe.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.grpDetalhe.Text = "Itens"
        Me.grpDetalhe.Dock = DockStyle.Top
        Me.grpDetalhe.Visible = False
        Me.grpDetalhe.Controls.AddRange(New Control() {grdDetalhe, cmdAdicionarItem, cmdRemoverItem, pnlCamposDetalhe})
        Me.txtPesquisa.SetBounds(8, 6, 300, 22)
        Me.cmdPesquisar.SetBounds(314, 4, 90, 26) : Me.cmdPesquisar.Text = "&Pesquisar"
        Me.pnlPesquisa.Controls.AddRange(New Control() {txtPesquisa, cmdPesquisar})
        Me.pnlPesquisa.Dock = DockStyle.Top : Me.pnlPesquisa.Height = 34
        Me.grdDados.Dock = DockStyle.Fill
        Me.grdDados.ReadOnly = True : Me.grdDados.AllowUserToAddRows = False
        Me.grdDados.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.ClientSize = New Size(780, 560)
        Me.Controls.AddRange(New Control() {grdDados, pnlPesquisa, grpDetalhe, pnlCampos, pnlBotoes})
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>A classe cln da tela (New clnSecoes ...).</summary>
    Protected Overridable Function NovoObjeto() As Object
        ' Every derived screen must override this. With Nothing, the late-bound calls on the
        ' object would fail.
        Return Nothing
    End Function

    ''' <summary>A classe cln dos itens, ou Nothing quando a tela não tem itens.</summary>
    Protected Overridable Function NovoDetalhe() As Object
        ' Returning Nothing keeps the item group hidden and skips item deletion.
        Return Nothing
    End Function

    ''' <summary>
    ''' Fields are laid out in the order they are added; their positions are set later, in Load.
    ''' </summary>
    Protected Sub AdicionaCampo(ByVal pNome As String, ByVal pRotulo As String, ByVal pTipo As String, ByVal pLargura As Integer, Optional ByVal pObrigatorio As Boolean = False, Optional ByVal pLista As String = "")
        vCampos.Add(CriaCampo(pnlCampos, pNome, pRotulo, pTipo, pLargura, pObrigatorio, pLista))
    End Sub

    Protected Sub AdicionaCampoDetalhe(ByVal pNome As String, ByVal pRotulo As String, ByVal pTipo As String, ByVal pLargura As Integer, Optional ByVal pObrigatorio As Boolean = False, Optional ByVal pLista As String = "")
        vCamposDetalhe.Add(CriaCampo(pnlCamposDetalhe, pNome, pRotulo, pTipo, pLargura, pObrigatorio, pLista))
    End Sub

    Private Function CriaCampo(ByVal pPainel As Panel, ByVal pNome As String, ByVal pRotulo As String, ByVal pTipo As String, ByVal pLargura As Integer, ByVal pObrigatorio As Boolean, ByVal pLista As String) As Campo
        Dim c As New Campo With {.Nome = pNome, .Rotulo = pRotulo, .Tipo = pTipo, .Obrigatorio = pObrigatorio, .Lista = pLista}
        Select Case pTipo
            Case "C"
                c.Controle = New CheckBox With {.Text = pRotulo}
            Case "L"
                c.Controle = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
            Case "M"
                c.Controle = New TextBox With {.Multiline = True, .Height = 60, .ScrollBars = ScrollBars.Vertical}
            Case "I"
                c.Controle = New TextBox
                AddHandler c.Controle.DoubleClick, AddressOf Imagem_DoubleClick
            Case Else
                c.Controle = New TextBox
        End Select
        ' The control name is a prefix plus the field name. For example, field descricao of type T
        ' becomes txtdescricao, and type L becomes cbodescricao.
        c.Controle.Name = IIf(pTipo = "C", "chk", IIf(pTipo = "L", "cbo", "txt")) & pNome
        c.Controle.Width = pLargura
        c.Etiqueta = New Label With {.Text = IIf(pObrigatorio, pRotulo & " *", pRotulo), .AutoSize = True}
        ' A check box shows its own caption, so its label stays empty.
        If pTipo = "C" Then c.Etiqueta.Text = ""
        AddHandler c.Controle.GotFocus, AddressOf Campo_GotFocus
        AddHandler c.Controle.LostFocus, AddressOf Campo_LostFocus
        pPainel.Controls.Add(c.Etiqueta)
        pPainel.Controls.Add(c.Controle)
        Return c
    End Function

    ' Põe os campos em linhas, rótulo acima do controle, quebrando a linha na largura da tela.
    Private Function ArrumaCampos(ByVal pCampos As List(Of Campo)) As Integer
        Dim x As Integer = 8, y As Integer = 4, altura As Integer = 0
        For Each c As Campo In pCampos
            ' Starts a new row when the field would pass the right edge. The x > 8 test keeps a
            ' too-wide first field on its row. With width 780, fields of 350, 350 and 60 start at
            ' x 8 and 368, and the third wraps because 728 + 60 > 772.
            If x + Math.Max(c.Controle.Width, c.Etiqueta.PreferredWidth) > ClientSize.Width - 8 And x > 8 Then
                x = 8 : y += altura + 22 : altura = 0
            End If
            c.Etiqueta.Location = New Point(x, y)
            c.Controle.Location = New Point(x, y + 16)
            altura = Math.Max(altura, c.Controle.Height)
            x += Math.Max(c.Controle.Width, c.Etiqueta.PreferredWidth) + 10
        Next
        ' The returned height sizes the panel, with room for the last row's label and control.
        Return y + altura + 24
    End Function

    ''' <summary>
    ''' The order matters: the layout comes first, then the combo lists, the grid and the open log.
    ''' Last, either the preset code is loaded or a blank new record starts.
    ''' </summary>
    Private Sub frmCadastroBase_Load(sender As Object, e As EventArgs) Handles Me.Load
        pnlCampos.Height = ArrumaCampos(vCampos)
        If NovoDetalhe() IsNot Nothing Then
            pnlCamposDetalhe.Height = ArrumaCampos(vCamposDetalhe)
            cmdAdicionarItem.Location = New Point(8, pnlCamposDetalhe.Bottom + 4)
            cmdRemoverItem.Location = New Point(124, pnlCamposDetalhe.Bottom + 4)
            grpDetalhe.Height = pnlCamposDetalhe.Bottom + 36 + grdDetalhe.Height + 6
            grpDetalhe.Visible = True
        End If
        ' The form grows to fit the panels, plus 220 pixels left for the search grid.
        ClientSize = New Size(ClientSize.Width, pnlBotoes.Height + pnlCampos.Height + IIf(grpDetalhe.Visible, grpDetalhe.Height, 0) + pnlPesquisa.Height + 220)
        For Each c As Campo In vCampos.Concat(vCamposDetalhe)
            If c.Tipo = "L" Then
                Dim ds As DataSet = New clsDados().RetornarDataSet(c.Lista)
                Dim cbo As ComboBox = c.Controle
                ' Each combo shows column 1 and stores column 0 as SelectedValue.
                cbo.DisplayMember = ds.Tables(0).Columns(1).ColumnName
                cbo.ValueMember = ds.Tables(0).Columns(0).ColumnName
                cbo.DataSource = ds.Tables(0)
            End If
        Next
        AtualizaGrid()
        GravaLogTela(1, 0)
        ' A caller can fill txtCodigo before showing the form to open it on that record.
        If Trim(txtCodigo.Text) <> "" Then
            Carregar(txtCodigo.Text)
        Else
            cmdIncluir_Click(cmdIncluir, EventArgs.Empty)
        End If
    End Sub

    ' O valor da chave no tipo da propriedade: número para as chaves inteiras, texto para as outras (cep).
    Private Function ValorChave(ByVal pTexto As String) As Object
        ' Reads the key property of a fresh object only to learn its type. With an Integer key,
        ' "12" gives 12 and "abc" or "<AUT>" gives Nothing; any other key type gives the trimmed
        ' text.
        If TypeOf CallByName(NovoObjeto(), Chave, CallType.Get) Is Integer Then
            If Not IsNumeric(pTexto) Then Return Nothing
            Return CInt(pTexto)
        End If
        Return Trim(pTexto)
    End Function

    ''' <summary>Lê o registro pela chave para o objeto; verdadeiro quando achou.</summary>
    Protected Overridable Function BuscarRegistro(ByVal pObjeto As Object, ByVal pValor As Object) As Boolean
        ' Late-bound call: any cln class with Buscar(campo, valor) and NumRegistros works here.
        pObjeto.Buscar(Chave, pValor)
        Return pObjeto.NumRegistros > 0
    End Function

    Protected Overridable Sub GravarRegistro(ByVal pObjeto As Object, ByVal pNovo As Boolean)
        If pNovo Then
            pObjeto.Gravar()
        Else
            pObjeto.Editar()
        End If
    End Sub

    ''' <summary>Valores que a tela não mostra e a classe grava (data de criação, de atualização ...).</summary>
    Protected Overridable Sub AntesDeGravar(ByVal pObjeto As Object, ByVal pNovo As Boolean)
    End Sub

    Protected Overridable Function PesquisarRegistros(ByVal pTexto As String) As DataSet
        ' Quotes and backslashes are removed because the text goes inside a quoted literal. For
        ' example, ab'c searches '%abc%'.
        Return NovoObjeto().Pesquisar(CampoPesquisa, "like", "'%" & Replace(Replace(pTexto, "'", ""), "\", "") & "%'", "System.String")
    End Function

    Protected Overridable Sub GravarDetalhe(ByVal pObjeto As Object)
        pObjeto.Gravar()
    End Sub

    Protected Overridable Function PesquisarDetalhe(ByVal pId As Integer) As DataSet
        ' Finds the items whose foreign key equals the main record's id.
        Return NovoDetalhe().Pesquisar(IIf(DetalheCampoPesquisa = "", DetalheFK, DetalheCampoPesquisa), "=", CStr(pId), "System.Integer")
    End Function

    ''' <summary>Grava na coluna pColuna (blob) do registro pId o arquivo de imagem pArquivo; vazio, apaga a imagem; um arquivo que não existe deixa a gravada.</summary>
    Protected Sub GravaImagem(ByVal pTabela As String, ByVal pColuna As String, ByVal pId As Integer, ByVal pArquivo As String)
        ' DBNull sets the column to NULL when pArquivo is blank.
        Dim vImagem As Object = DBNull.Value
        If Trim(pArquivo) <> "" Then
            ' A file that does not exist leaves the stored image as it is.
            If Not IO.File.Exists(pArquivo) Then Exit Sub
            vImagem = IO.File.ReadAllBytes(pArquivo)
        End If
        ' The key column in the WHERE clause is Chave, so the table must use the same key name as
        ' the screen.
        Call New clsDados().ExecutarComando("update " & pTabela & " set " & pColuna & " = @imagem where " & Chave & " = @id",
                                           New MySql.Data.MySqlClient.MySqlParameter("@imagem", vImagem), New MySql.Data.MySqlClient.MySqlParameter("@id", pId))
    End Sub

    Private Sub AtualizaGrid()
        grdDados.DataSource = PesquisarRegistros(txtPesquisa.Text).Tables(0)
    End Sub

    Private Sub AtualizaDetalhe()
        If Not grpDetalhe.Visible Then Exit Sub
        ' A new record has no items yet, so the grid is cleared and the group stays disabled until
        ' the record is saved.
        If vNovo Then
            grdDetalhe.DataSource = Nothing
        Else
            grdDetalhe.DataSource = PesquisarDetalhe(CInt(txtCodigo.Text)).Tables(0)
        End If
        grpDetalhe.Enabled = Not vNovo
    End Sub

    Private Sub LimpaCampos(ByVal pCampos As List(Of Campo))
        For Each c As Campo In pCampos
            MostraValor(c, Nothing)
        Next
    End Sub

    Private Sub MostraValor(ByVal c As Campo, ByVal pValor As Object)
        Select Case c.Tipo
            Case "C"
                ' Checked for any non-zero value, so a stored -1 and Boolean True both mark the
                ' box.
                CType(c.Controle, CheckBox).Checked = pValor IsNot Nothing AndAlso CDbl(pValor) <> 0
            Case "L"
                Dim cbo As ComboBox = c.Controle
                ' Com DataSource, o primeiro -1 pode deixar o primeiro item escolhido; o segundo deixa nenhum.
                cbo.SelectedIndex = -1
                cbo.SelectedIndex = -1
                For i As Integer = 0 To cbo.Items.Count - 1
                    If pValor IsNot Nothing AndAlso CStr(cbo.Items(i)(0)) = CStr(pValor) Then cbo.SelectedIndex = i
                Next
            Case "D"
                ' A year of 1 or less treats Date.MinValue, which LeValor stores for a blank date,
                ' as empty.
                If pValor Is Nothing OrElse CDate(pValor).Year <= 1 Then
                    c.Controle.Text = ""
                Else
                    c.Controle.Text = CDate(pValor).ToShortDateString
                End If
            Case Else
                If pValor Is Nothing Then c.Controle.Text = "" Else c.Controle.Text = CStr(pValor)
        End Select
    End Sub

    ' O valor do controle no tipo que a propriedade tem agora (pAtual).
    Private Function LeValor(ByVal c As Campo, ByVal pAtual As Object) As Object
        Select Case c.Tipo
            Case "C"
                ' A Boolean property gets the Boolean. Any other property gets CInt, so True
                ' becomes -1 and False 0, matching type C.
                If TypeOf pAtual Is Boolean Then Return CType(c.Controle, CheckBox).Checked
                Return CInt(CType(c.Controle, CheckBox).Checked)
            Case "L"
                ' No selection stores 0.
                If CType(c.Controle, ComboBox).SelectedValue Is Nothing Then Return 0
                Return CType(c.Controle, ComboBox).SelectedValue
            Case "D"
                If IsDate(c.Controle.Text) Then Return CDate(c.Controle.Text)
                ' A blank date is stored as Date.MinValue, which MostraValor shows again as blank.
                Return Date.MinValue
            Case "N"
                If Trim(c.Controle.Text) = "" Then Return 0
                ' A blank number gives 0; Verifica has already rejected text that is not numeric.
                Return CDec(c.Controle.Text)
            Case Else
                Return c.Controle.Text
        End Select
    End Function

    Private Function Verifica(ByVal pCampos As List(Of Campo)) As String
        Dim vErro As New StringBuilder
        For Each c As Campo In pCampos
            ' The required test reads Text. For a combo, that is the text of the chosen item; for
            ' a check box, the check is never met because its Text is its caption.
            If c.Obrigatorio And Trim(c.Controle.Text) = "" Then
                vErro.Append("Informe " & c.Rotulo) : vErro.Append(vbCr)
            ElseIf c.Tipo = "N" And Trim(c.Controle.Text) <> "" And Not IsNumeric(c.Controle.Text) Then
                vErro.Append("Informe um número em " & c.Rotulo) : vErro.Append(vbCr)
            ElseIf c.Tipo = "D" And Trim(c.Controle.Text) <> "" And Not IsDate(c.Controle.Text) Then
                vErro.Append("Informe uma data válida em " & c.Rotulo) : vErro.Append(vbCr)
            End If
        Next
        Return vErro.ToString
    End Function

    Private Sub PassaValores(ByVal pCampos As List(Of Campo), ByVal pObjeto As Object)
        For Each c As Campo In pCampos
            ' The property is read first so that LeValor can return the value in the property's
            ' current type, then it is set.
            CallByName(pObjeto, c.Nome, CallType.Let, LeValor(c, CallByName(pObjeto, c.Nome, CallType.Get)))
        Next
    End Sub

    Public Sub Carregar(ByVal pCodigo As String)
        Dim vObjeto As Object = NovoObjeto()
        Dim vValor As Object = ValorChave(pCodigo)
        ' A code that does not convert or is not found starts a new record. When the user types
        ' the code, the typed code is kept so it can be inserted.
        If vValor Is Nothing OrElse Not BuscarRegistro(vObjeto, vValor) Then
            cmdIncluir_Click(cmdIncluir, EventArgs.Empty)
            If CodigoInformado Then txtCodigo.Text = Trim(pCodigo)
            Exit Sub
        End If
        vNovo = False
        txtCodigo.Text = CStr(CallByName(vObjeto, Chave, CallType.Get))
        For Each c As Campo In vCampos
            MostraValor(c, CallByName(vObjeto, c.Nome, CallType.Get))
        Next
        ' The snapshot is taken only when the screen logs, and gravaLog compares it later with the
        ' values saved.
        If TabelaLog <> "" Then vDadosOriginais = dadosatuais(pnlCampos)
        AtualizaDetalhe()
    End Sub

    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        LimpaCampos(vCampos)
        LimpaCampos(vCamposDetalhe)
        vNovo = True
        ' "<AUT>" marks a code the class will generate; ValorChave turns it into Nothing.
        txtCodigo.Text = IIf(CodigoInformado, "", "<AUT>")
        AtualizaDetalhe()
        If CodigoInformado Then
            txtCodigo.Select()
        ElseIf vCampos.Count > 0 Then
            vCampos(0).Controle.Select()
        End If
    End Sub

    Private Sub cmdGravar_Click(sender As Object, e As EventArgs) Handles cmdGravar.Click
        ' Inserting and changing are checked separately, by form name.
        If vNovo And Not PodeIncluir(Me.Name) Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not vNovo And Not PodeAlterar(Me.Name) Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim vErro As String = Verifica(vCampos)
        ' A typed code must convert to the key's type; the message goes before the field errors.
        If CodigoInformado And ValorChave(txtCodigo.Text) Is Nothing Then vErro = "Informe o código" & vbCr & vErro
        If vErro <> "" Then
            MsgBox(vErro, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Dim vObjeto As Object = NovoObjeto()
        ' Na alteração o registro é lido antes, para que as colunas que a tela não mostra fiquem como estão.
        If Not vNovo Then BuscarRegistro(vObjeto, ValorChave(txtCodigo.Text))
        ' The typed code is set on the object before the other values are passed to it.
        If CodigoInformado Then CallByName(vObjeto, Chave, CallType.Let, ValorChave(txtCodigo.Text))
        PassaValores(vCampos, vObjeto)
        AntesDeGravar(vObjeto, vNovo)
        Try
            GravarRegistro(vObjeto, vNovo)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        ' After an insert with a generated key, BuscarCod on a fresh object supplies the code that
        ' is shown and logged.
        If vNovo And Not CodigoInformado Then txtCodigo.Text = NovoObjeto().BuscarCod()
        ' 2 logs an insert and 3 a change; Load logs 1 for opening and Excluir logs 4.
        GravaLogTela(IIf(vNovo, 2, 3), txtCodigo.Text)
        MsgBox("Registro gravado com sucesso", MsgBoxStyle.Information, Me.Text)
        AtualizaGrid()
        ' Reloading makes the screen leave new mode, takes a fresh snapshot and refreshes the
        ' items.
        Carregar(txtCodigo.Text)
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If vNovo Then
            MsgBox("Escolha o registro a excluir", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If Not PodeExcluir(Me.Name) Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If MsgBox("Confirma a exclusão do registro " & txtCodigo.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim vObjeto As Object = NovoObjeto()
        ' Only the key is set, because Excluir acts by key.
        CallByName(vObjeto, Chave, CallType.Let, ValorChave(txtCodigo.Text))
        Try
            ' Os itens (detalhe) saem com o registro.
            If NovoDetalhe() IsNot Nothing Then
                ' Each item is deleted through its own class before the main record is deleted.
                For Each r As DataRow In PesquisarDetalhe(CInt(txtCodigo.Text)).Tables(0).Rows
                    Dim vItem As Object = NovoDetalhe()
                    CallByName(vItem, DetalheChave, CallType.Let, CInt(r(DetalheChave)))
                    vItem.Excluir()
                Next
            End If
            vObjeto.Excluir()
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        GravaLogTela(4, txtCodigo.Text)
        MsgBox("Registro excluído", MsgBoxStyle.Information, Me.Text)
        AtualizaGrid()
        ' After deleting, the screen returns to a blank new record.
        cmdIncluir_Click(sender, e)
    End Sub

    Private Sub GravaLogTela(ByVal pAcao As Integer, ByVal pId As String)
        ' pId is converted with CInt, so the generated codes logged here must be numeric. On
        ' opening, 0 is logged.
        If TabelaLog <> "" Then gravaLog(vUsuario, vOperador, Me.Name, Me.Text, pAcao, "", CInt(pId), vDadosOriginais, dadosatuais(pnlCampos), TabelaLog, varCodUsuario)
    End Sub

    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        AtualizaGrid()
    End Sub

    Private Sub cmdSair_Click(sender As Object, e As EventArgs) Handles cmdSair.Click
        Me.Close()
    End Sub

    Private Sub grdDados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdDados.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' The search grid must have a column named after Chave.
        Carregar(CStr(grdDados.Rows(e.RowIndex).Cells(Chave).Value))
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        ' Modified keeps focus passing through the box from reloading the record; only typed
        ' changes trigger Carregar.
        If Not txtCodigo.Modified Then Exit Sub
        txtCodigo.Modified = False
        If Trim(txtCodigo.Text) <> "" Then Carregar(txtCodigo.Text)
    End Sub

    Private Sub cmdAdicionarItem_Click(sender As Object, e As EventArgs) Handles cmdAdicionarItem.Click
        Dim vErro As String = Verifica(vCamposDetalhe)
        If vErro <> "" Then
            MsgBox(vErro, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Dim vItem As Object = NovoDetalhe()
        ' The item is tied to the main record's code. The group is enabled only for saved records,
        ' so the code is numeric here.
        CallByName(vItem, DetalheFK, CallType.Let, CInt(txtCodigo.Text))
        PassaValores(vCamposDetalhe, vItem)
        Try
            GravarDetalhe(vItem)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        LimpaCampos(vCamposDetalhe)
        AtualizaDetalhe()
    End Sub

    Private Sub cmdRemoverItem_Click(sender As Object, e As EventArgs) Handles cmdRemoverItem.Click
        If grdDetalhe.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Confirma a exclusão do item?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim vItem As Object = NovoDetalhe()
        ' The selected row's DetalheChave value identifies the item to delete.
        CallByName(vItem, DetalheChave, CallType.Let, CInt(grdDetalhe.CurrentRow.Cells(DetalheChave).Value))
        vItem.Excluir()
        AtualizaDetalhe()
    End Sub

    Private Sub Imagem_DoubleClick(sender As Object, e As EventArgs)
        Using d As New OpenFileDialog With {.Filter = "Imagens|*.jpg;*.jpeg;*.png;*.bmp;*.gif|Todos os arquivos|*.*"}
            ' Only the path goes into the text box; GravaImagem later reads the file when the
            ' screen saves.
            If d.ShowDialog() = DialogResult.OK Then sender.Text = d.FileName
        End Using
    End Sub

    ''' <summary>
    ''' Also attached to every field control by CriaCampo.
    ''' </summary>
    Private Sub Campo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus, txtPesquisa.GotFocus
        sender.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' txtCodigo is not in this list because its own LostFocus handler resets the color and may
    ''' load the record.
    ''' </summary>
    Private Sub Campo_LostFocus(sender As Object, e As EventArgs) Handles txtPesquisa.LostFocus
        sender.BackColor = vCorPadraoCampo
    End Sub

End Class
