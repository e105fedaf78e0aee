''' <summary>
''' Keeps one row of jalnenex.tbmedicamentos, with its text columns and integer codes, in private
''' fields, and reads or writes it using a new clsDados in each method. Buscar fills the fields and
''' NumRegistros from the first matching row. Gravar inserts the nine data columns and Editar
''' rewrites them in place, while Editar and Excluir pick the row by idmedicamento, which must be
''' set first. Pesquisar, PesquisaResumida and PesquisarImpressaoTabela differ only in the columns
''' they return and, for the last, in sorting by descricao; none of them touches the fields.
''' </summary>
Public Class clnMedicamentos
    'local copy
    Private midmedicamento As Integer
    Private mdescricao As String
    Private mlaboratorio As String
    Private mcodigotiss As String
    Private mapresentacao As String
    Private mcodaxmed As Integer
    Private mcodauxlab As Integer
    Private mcodauxapr As String
    Private mtipo As Integer
    Private minterferencia As String
    ''' <summary>
    ''' Holds the row count of the last Buscar only; the other methods leave it as it is.
    ''' </summary>
    Private mNumRegistros As Double 'local copy 'NR
    '
    'property idmedicamento
    '
    Public Property idmedicamento() As Integer
        Get
            idmedicamento = midmedicamento
        End Get
        Set(ByVal value As Integer)
            midmedicamento = value
        End Set
    End Property
    '
    'property  descricao
    '
    Public Property descricao() As String
        Get
            descricao = mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property
    '
    'property laboratorio
    '
    Public Property laboratorio() As String
        Get
            laboratorio = mlaboratorio
        End Get
        Set(ByVal value As String)
            mlaboratorio = value
        End Set
    End Property
    '
    'property codigotiss
    '
    Public Property codigotiss() As String
        Get
            codigotiss = mcodigotiss
        End Get
        Set(ByVal value As String)
            mcodigotiss = value
        End Set
    End Property
    '
    'property apresentacao
    '
    Public Property apresentacao() As String
        Get
            apresentacao = mapresentacao
        End Get
        Set(ByVal value As String)
            mapresentacao = value
        End Set
    End Property
    '
    'property codaxmed
    '
    Public Property codaxmed() As Integer
        Get
            codaxmed = mcodaxmed
        End Get
        Set(ByVal value As Integer)
            mcodaxmed = value
        End Set
    End Property
    '
    'property codauxlab
    '
    Public Property codauxlab() As Integer
        Get
            codauxlab = mcodauxlab
        End Get
        Set(ByVal value As Integer)
            mcodauxlab = value
        End Set
    End Property
    '
    'property codauxapr
    '
    Public Property codauxapr() As String
        Get
            codauxapr = mcodauxapr
        End Get
        Set(ByVal value As String)
            mcodauxapr = value
        End Set
    End Property
    '
    'property tipo
    '
    Public Property tipo() As Integer
        Get
            tipo = mtipo
        End Get
        Set(ByVal value As Integer)
            mtipo = value
        End Set
    End Property
    '
    'property interferencia
    '
    Public Property interferencia() As String
        Get
            interferencia = minterferencia
        End Get
        Set(ByVal value As String)
            minterferencia = value
        End Set
    End Property

    '
    'property RecordCount
    '
    Public Property NumRegistros() As Double 'property RecordCount == NR
        Get
            NumRegistros = mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the current highest idmedicamento, taken as one row after a descending sort. A 0
    ''' from RetornarIdNumerico is turned into 1.
    ''' </summary>
    Function BuscarCod() As Integer
        'Objetivo: Buscar o último código cadastrado
        Dim Comando, Resultado As String
        Dim Id As Integer
        Dim UsaDados As New clsDados


        Comando = "select idmedicamento from tbmedicamentos order by idmedicamento desc limit 1"
        'Executando o Comando Select

        '
        Id = UsaDados.RetornarIdNumerico(Comando)
        If Id = 0 Then
            Id = 1 'Começa a numeração dos códigos a partir do 1.
        End If
        'Fim da Rotina
        Return Id
    End Function
    Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        'Objetivo: Preencher os dados de um registro no banco de dados no objeto...
        'Connection, DataSet e Cursor
        Dim Comando As String
        Dim Tipo As Type = ValorAProcurar.GetType
        Dim Ds As DataSet
        '
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            Comando = "Select * From jalnenex.tbmedicamentos Where " & Campo & "=@valor"
        Else
            Comando = "Select * From jalnenex.tbmedicamentos Where " & Campo & "=" & ValorAProcurar & ""
        End If
        '
        '
        Dim UsaDados As New clsDados
        Ds = UsaDados.RetornarDataSet(Comando, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        '
        NumRegistros = Ds.Tables(0).Rows.Count
        '
        If NumRegistros > 0 Then
            '
            'Este table existe ?
            '
            If IsDBNull(Ds.Tables(0).Rows(0)("idmedicamento")) = False Then
                ' Only row 0 is read, even when NumRegistros is larger. Each column is copied only
                ' if it is not DBNull, so a null laboratorio keeps whatever laboratorio held
                ' before, and with no rows every field stays as it was.
                idmedicamento = Ds.Tables(0).Rows(0)("idmedicamento")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("descricao")) = False Then
                descricao = Ds.Tables(0).Rows(0)("descricao")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("laboratorio")) = False Then
                laboratorio = Ds.Tables(0).Rows(0)("laboratorio")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("codigotiss")) = False Then
                codigotiss = Ds.Tables(0).Rows(0)("codigotiss")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("apresentacao")) = False Then
                apresentacao = Ds.Tables(0).Rows(0)("apresentacao")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("codaxmed")) = False Then
                codaxmed = Ds.Tables(0).Rows(0)("codaxmed")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("codauxlab")) = False Then
                codauxlab = Ds.Tables(0).Rows(0)("codauxlab")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("codauxapr")) = False Then
                codauxapr = Ds.Tables(0).Rows(0)("codauxapr")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("tipo")) = False Then
                ' The Me. prefix is needed because VB names are case-insensitive: a bare tipo here
                ' would mean the local Type variable Tipo rather than the property.
                Me.tipo = Ds.Tables(0).Rows(0)("tipo")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("interferencia")) = False Then
                interferencia = Ds.Tables(0).Rows(0)("interferencia")
            End If 'IsDBNull
        End If  '

    End Sub 'Buscar

    ''' <summary>
    ''' Writes every column except idmedicamento. The six String fields (descricao, laboratorio,
    ''' codigotiss, apresentacao, codauxapr, interferencia) are quoted after the backslash and
    ''' apostrophe rework. codaxmed, codauxlab and tipo go in as bare numbers, including their
    ''' Integer default of 0 when never set.
    ''' </summary>
    Sub Gravar()
        'Objetivo: Gravar o objeto no banco de dados
        'Connection, DataSet e Cursor NÂO SÂO segredos para o objeto cliente...
        Dim Comando As New System.Text.StringBuilder
        '
        Comando.Append("insert into jalnenex.tbmedicamentos ")
        Comando.Append(" (")
        Comando.Append("descricao")
        Comando.Append(", ")
        Comando.Append("laboratorio")
        Comando.Append(", ")
        Comando.Append("codigotiss")
        Comando.Append(", ")
        Comando.Append("apresentacao")
        Comando.Append(", ")
        Comando.Append("codaxmed")
        Comando.Append(", ")
        Comando.Append("codauxlab")
        Comando.Append(", ")
        Comando.Append("codauxapr")
        Comando.Append(", ")
        Comando.Append("tipo")
        Comando.Append(", ")
        Comando.Append("interferencia")
        Comando.Append(") ")
        Comando.Append(" VALUES (")
        ' Backslashes are doubled and apostrophes removed, so gota d'água is stored as gota dágua.
        ' The same rule is applied to each text column below.
        Comando.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("'" & Replace(Replace(mlaboratorio, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("'" & Replace(Replace(mcodigotiss, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("'" & Replace(Replace(mapresentacao, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("" & mcodaxmed & "")
        Comando.Append(", ")
        Comando.Append("" & mcodauxlab & "")
        Comando.Append(", ")
        ' codauxapr is a String and is quoted, unlike the Integer codes codaxmed and codauxlab
        ' next to it.
        Comando.Append("'" & Replace(Replace(mcodauxapr, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("" & mtipo & "")
        Comando.Append(", ")
        Comando.Append("'" & Replace(Replace(minterferencia, "\", "\\"), "'", "") & "'")
        Comando.Append(");")
        '
        Dim Usadados As New clsDados
        '
        Usadados.ExecutarComando(Comando.ToString) 'Executando a rotina
        'Fim do metodo Gravar
    End Sub

    '
    Sub Editar()
        ' Sets all nine data columns from the fields in one UPDATE, quoted exactly as Gravar does,
        ' so a field that was never set goes out as its default; for example, tipo goes out as 0.
        Dim Comando As New System.Text.StringBuilder
        '
        Comando.Append("Update jalnenex.tbmedicamentos ")
        Comando.Append("set ")
        Comando.Append("descricao=")
        Comando.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("laboratorio=")
        Comando.Append("'" & Replace(Replace(mlaboratorio, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("codigotiss=")
        Comando.Append("'" & Replace(Replace(mcodigotiss, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("apresentacao=")
        Comando.Append("'" & Replace(Replace(mapresentacao, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("codaxmed=")
        Comando.Append("" & mcodaxmed & "")
        Comando.Append(", ")
        Comando.Append("codauxlab=")
        Comando.Append("" & mcodauxlab & "")
        Comando.Append(", ")
        Comando.Append("codauxapr=")
        Comando.Append("'" & Replace(Replace(mcodauxapr, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("tipo=")
        Comando.Append("" & mtipo & "")
        Comando.Append(", ")
        Comando.Append("interferencia=")
        Comando.Append("'" & Replace(Replace(minterferencia, "\", "\\"), "'", "") & "'")
        ' The leading space keeps WHERE apart from the closing quote of interferencia. The row is
        ' chosen only by the idmedicamento field, so an object filled by Buscar updates the row it
        ' was loaded from.
        Comando.Append(" where idmedicamento=")
        Comando.Append(midmedicamento & ";")


        '
        Dim Usadados As New clsDados
        '
        Usadados.ExecutarComando(Comando.ToString) 'Executando a rotina

    End Sub  'Editar

    '
    Sub Excluir()
        ' Deletes by idmedicamento alone; no other field is read.
        Dim Comando As New System.Text.StringBuilder

        Comando.Append("Delete From jalnenex.tbmedicamentos ")
        Comando.Append(" where idmedicamento=")
        Comando.Append(midmedicamento & ";")

        '
        Dim Usadados As New clsDados

        Usadados.ExecutarComando(Comando.ToString) 'Executando a rotina
    End Sub
    ''' <summary>
    ''' Campo, Parametro and Valor follow WHERE with single spaces and no quoting, so text must
    ''' arrive already quoted. For example, laboratorio, =, 'X' gives "where laboratorio = 'X'". All
    ''' columns come back.
    ''' </summary>
    Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Campo : Preenchimento Obrigatório
        Dim Comando As New System.Text.StringBuilder
        Dim StrComando As String
        '

        Comando.Append("Select * From jalnenex.tbmedicamentos ")
        Comando.Append("where " & Campo & " ")
        Comando.Append(Parametro & " ")
        Comando.Append(Valor)

        '
        '
        StrComando = Comando.ToString 'Capturando o comando para a string
        '
        '
        Dim UsaDados As New clsDados
        Dim Ds As DataSet 'as Dataset
        Ds = UsaDados.RetornarDataSet(Comando.ToString)
        Return Ds
    End Function
    ''' <summary>
    ''' Builds the clause as Pesquisar does, but returns only idmedicamento, descricao and
    ''' codigotiss.
    ''' </summary>
    Function PesquisaResumida(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Campo : Preenchimento Obrigatório
        Dim Comando As New System.Text.StringBuilder
        Dim StrComando As String
        '

        Comando.Append("Select idmedicamento, descricao, codigotiss From jalnenex.tbmedicamentos ")
        Comando.Append("where " & Campo & " ")
        Comando.Append(Parametro & " ")
        Comando.Append(Valor)

        '
        '
        StrComando = Comando.ToString 'Capturando o comando para a string
        '
        '
        Dim UsaDados As New clsDados
        Dim Ds As DataSet 'as Dataset
        Ds = UsaDados.RetornarDataSet(Comando.ToString)
        Return Ds
    End Function
    ''' <summary>
    ''' Returns five columns, adding laboratorio and apresentacao to the short list of
    ''' PesquisaResumida, with the rows in descricao order.
    ''' </summary>
    Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Campo : Preenchimento Obrigatório
        Dim Comando As New System.Text.StringBuilder
        Dim StrComando As String
        '

        Comando.Append("Select idmedicamento, descricao, codigotiss, laboratorio, apresentacao From jalnenex.tbmedicamentos ")
        Comando.Append("where " & Campo & " ")
        Comando.Append(Parametro & " ")
        Comando.Append(Valor)
        ' ORDER BY is appended after Valor, so Valor must end the WHERE condition. A LIMIT or
        ' ORDER BY placed inside Valor would land before this clause.
        Comando.Append(" order by descricao; ")

        '
        '
        StrComando = Comando.ToString 'Capturando o comando para a string
        '
        '
        Dim UsaDados As New clsDados
        Dim Ds As DataSet 'as Dataset
        Ds = UsaDados.RetornarDataSet(Comando.ToString)
        Return Ds
    End Function


End Class
