''' <summary>
''' Keeps one row of jalnenex.tbmetodologias (descricao and equipamento) in private fields and moves
''' it using a new clsDados in each method. Buscar fills the fields and NumRegistros from the first
''' match. Gravar inserts a row, and Editar or Excluir work on the row whose id equals
''' idmetodologia, so that field must be set first. Pesquisar and PesquisarImpressaoTabela return
''' DataSets filtered by the caller, the latter sorted by descricao, and neither touches the fields.
''' </summary>
Public Class clnMetodologias

    'local copy
    Private midmetodologia As Integer
    Private mdescricao As String
    Private mequipamento As String
    Private mNumRegistros As Double 'local copy 'NR
    '
    'property idmetodologia
    '
    Public Property idmetodologia() As Integer
        Get
            idmetodologia = midmetodologia
        End Get
        Set(ByVal value As Integer)
            midmetodologia = value
        End Set
    End Property
    '
    'property descricao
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
    'property equipamento
    '
    Public Property equipamento() As String
        Get
            equipamento = mequipamento
        End Get
        Set(ByVal value As String)
            mequipamento = value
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
    ''' Returns the current highest idmetodologia through a descending sort limited to one row. A 0
    ''' from RetornarIdNumerico becomes 1, so 0 is never returned.
    ''' </summary>
    Function BuscarCod() As Integer
        'Objetivo: Buscar o último código cadastrado
        Dim Comando, Resultado As String
        Dim Id As Integer
        Dim UsaDados As New clsDados


        Comando = "select idmetodologia from tbmetodologias order by idmetodologia desc limit 1"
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
            Comando = "Select * From jalnenex.tbmetodologias Where " & Campo & "=@valor"
        Else
            Comando = "Select * From jalnenex.tbmetodologias Where " & Campo & "=" & ValorAProcurar & ""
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
            If IsDBNull(Ds.Tables(0).Rows(0)("idmetodologia")) = False Then
                ' Only row 0 is copied. A DBNull column, or an empty result, leaves the earlier
                ' field value in place, and NumRegistros is the only sign of whether a row was
                ' found.
                idmetodologia = Ds.Tables(0).Rows(0)("idmetodologia")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("descricao")) = False Then
                descricao = Ds.Tables(0).Rows(0)("descricao")
            End If 'IsDBNull
            If IsDBNull(Ds.Tables(0).Rows(0)("equipamento")) = False Then
                equipamento = Ds.Tables(0).Rows(0)("equipamento")
            End If
        End If  '

    End Sub 'Buscar

    ''' <summary>
    ''' Inserts only descricao and equipamento; idmetodologia is not sent.
    ''' </summary>
    Sub Gravar()
        'Objetivo: Gravar o objeto no banco de dados
        'Connection, DataSet e Cursor NÂO SÂO segredos para o objeto cliente...
        Dim Comando As New System.Text.StringBuilder
        '
        Comando.Append("insert into jalnenex.tbmetodologias ")
        Comando.Append(" (")
        Comando.Append("descricao")
        Comando.Append(", ")
        Comando.Append("equipamento")
        Comando.Append(") ")
        Comando.Append(" VALUES (")
        ' Trim runs before quoting, so both fields must be set, because Trim on Nothing throws a
        ' NullReferenceException. "  Centrifugação " is stored as "Centrifugação", while Editar
        ' writes values untrimmed, so spaces survive an edit.
        Comando.Append("'" & Replace(Replace(mdescricao.Trim(), "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("'" & Replace(Replace(mequipamento.Trim(), "\", "\\"), "'", "") & "'")

        Comando.Append(");")
        '
        Dim Usadados As New clsDados
        '
        Usadados.ExecutarComando(Comando.ToString) 'Executando a rotina
        'Fim do metodo Gravar
    End Sub

    '
    Sub Editar()
        ' Rewrites descricao and equipamento in the row whose id equals idmetodologia, with
        ' backslashes doubled and apostrophes dropped as in Gravar, but without trimming.
        Dim Comando As New System.Text.StringBuilder
        '
        Comando.Append("Update jalnenex.tbmetodologias ")
        Comando.Append("set ")
        Comando.Append("descricao=")
        Comando.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Comando.Append(", ")
        Comando.Append("equipamento=")
        Comando.Append("'" & Replace(Replace(mequipamento, "\", "\\"), "'", "") & "'")
        Comando.Append(" where idmetodologia=")
        Comando.Append(midmetodologia & ";")


        '
        Dim Usadados As New clsDados
        '
        Usadados.ExecutarComando(Comando.ToString) 'Executando a rotina

    End Sub  'Editar

    '
    Sub Excluir()
        ' Only idmetodologia is read to choose the row to delete.
        Dim Comando As New System.Text.StringBuilder

        Comando.Append("Delete From jalnenex.tbmetodologias ")
        Comando.Append(" where idmetodologia=")
        Comando.Append(midmetodologia & ";")

        '
        Dim Usadados As New clsDados

        Usadados.ExecutarComando(Comando.ToString) 'Executando a rotina
    End Sub
    ''' <summary>
    ''' Campo, Parametro and Valor are joined after WHERE with spaces and no quoting, so Valor must
    ''' carry its own quotes for text, as in equipamento, =, 'X'.
    ''' </summary>
    Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Campo : Preenchimento Obrigatório
        Dim Comando As New System.Text.StringBuilder
        Dim StrComando As String
        '
        Comando.Append("Select * From jalnenex.tbmetodologias ")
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
    ''' Applies the same filter as Pesquisar with all columns, then ORDER BY descricao. Valor
    ''' therefore must not end with its own LIMIT or ORDER BY.
    ''' </summary>
    Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Campo : Preenchimento Obrigatório
        Dim Comando As New System.Text.StringBuilder
        Dim StrComando As String
        '
        Comando.Append("Select * From jalnenex.tbmetodologias ")
        Comando.Append("where " & Campo & " ")
        Comando.Append(Parametro & " ")
        Comando.Append(Valor)
        Comando.Append(" order by descricao  ")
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
