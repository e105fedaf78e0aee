Imports System.Text
Public Class clnConvenioplanosWeb
    Private midconvenioplano As Integer
    Private mdescricao As String
    Private mobservacao As String
    Private midconvenio As Integer
    Private mpercentualpagoconvenio As Decimal
    ''' <summary>
    ''' Holds the row count of the most recent Buscar or BuscarPlano call, so callers can check it
    ''' before reading the other properties; it is stored as a Double even though it is a whole
    ''' count.
    ''' </summary>
    Private mNumRegistros As Double


    Property idconvenioplano As Integer
        Get
            Return midconvenioplano
        End Get
        Set(value As Integer)
            midconvenioplano = value
        End Set
    End Property
    Property descricao As String
        Get
            Return mdescricao
        End Get
        Set(value As String)
            mdescricao = value
        End Set
    End Property
    Property observacao As String
        Get
            Return mobservacao
        End Get
        Set(value As String)
            mobservacao = value
        End Set
    End Property
    Property idconvenio As Integer
        Get
            Return midconvenio
        End Get
        Set(value As Integer)
            midconvenio = value
        End Set
    End Property
    Property percentualpagoconvenio As Decimal
        Get
            Return mpercentualpagoconvenio
        End Get
        Set(value As Decimal)
            mpercentualpagoconvenio = value
        End Set
    End Property

    Property NumRegistros As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the highest idconvenioplano currently in the table by sorting descending and taking
    ''' one row; when RetornarIdNumerico yields 0 the result becomes 1, so the return value is never
    ''' 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim SQL As String = "select idconvenioplano from tbconvenioplanos order by idconvenioplano desc limit 1"
        Dim DB As New clsDados
        BuscarCod = DB.RetornarIdNumerico(SQL)
        If BuscarCod = 0 Then BuscarCod = 1
    End Function

    ''' <summary>
    ''' Loads the first row whose column Campo equals ValorAProcurar into this object's properties;
    ''' Campo goes into the statement as written, so it must be a real column name.
    ''' </summary>
    Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim SQL As String
        Dim Tipo As System.Type
        ' The runtime type name picks the quoting: String and Char values are wrapped in single
        ' quotes, and anything else is concatenated bare, so numbers compare as numbers.
        Tipo = ValorAProcurar.GetType
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            ' Single quotes are removed and backslashes doubled before quoting, so a search for
            ' O'Brien actually looks for 'OBrien'.
            SQL = "Select * From " & vNomeEsquemaWeb & ".tbconvenioplanos Where " & Campo & "='" & Replace(Replace(ValorAProcurar.ToString, "'", ""), "\", "\\") & "'"
        Else
            SQL = "Select * From " & vNomeEsquemaWeb & ".tbconvenioplanos Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim DB As New clsDados
        Dim RS As DataSet
        RS = DB.RetornarDataSet(SQL)


        NumRegistros = RS.Tables(0).Rows.Count

        ' Only the first returned row is copied, and a DBNull column is skipped rather than
        ' cleared, so that property keeps whatever value the object held before the call; with
        ' zero rows nothing changes except NumRegistros.
        If NumRegistros > 0 Then
            If Not IsDBNull(RS.Tables(0).Rows(0).Item("idconvenioplano")) Then idconvenioplano = RS.Tables(0).Rows(0).Item("idconvenioplano")
            If Not IsDBNull(RS.Tables(0).Rows(0).Item("descricao")) Then descricao = RS.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(RS.Tables(0).Rows(0).Item("observacao")) Then observacao = RS.Tables(0).Rows(0).Item("observacao")
            If Not IsDBNull(RS.Tables(0).Rows(0).Item("idconvenio")) Then idconvenio = RS.Tables(0).Rows(0).Item("idconvenio")
            If Not IsDBNull(RS.Tables(0).Rows(0).Item("percentualpagoconvenio")) Then percentualpagoconvenio = RS.Tables(0).Rows(0).Item("percentualpagoconvenio")
        End If
    End Sub

    ''' <summary>
    ''' Finds a plan by exact description within one convenio and fills the properties the same way
    ''' Buscar does, including setting NumRegistros.
    ''' </summary>
    Public Sub BuscarPlano(pDescricaoPlano As String, pIdConvenio As String)

        ' Val reads the leading numeric part of pIdConvenio, so "12abc" becomes 12 and a
        ' non-numeric string becomes 0; here only single quotes are stripped from the description,
        ' without the backslash doubling used elsewhere.
        Dim SQL As String = "Select * From " & vNomeEsquemaWeb & ".tbconvenioplanos where (descricao ='" + Replace(pDescricaoPlano, "'", "") + "' and idconvenio = " & Val(pIdConvenio) & ");"
        Dim DB As New clsDados
        Dim RS As DataSet
        RS = DB.RetornarDataSet(SQL)

        NumRegistros = RS.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            If Not IsDBNull(RS.Tables(0).Rows(0).Item("idconvenioplano")) Then idconvenioplano = RS.Tables(0).Rows(0).Item("idconvenioplano")
            If Not IsDBNull(RS.Tables(0).Rows(0).Item("descricao")) Then descricao = RS.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(RS.Tables(0).Rows(0).Item("observacao")) Then observacao = RS.Tables(0).Rows(0).Item("observacao")
            If Not IsDBNull(RS.Tables(0).Rows(0).Item("idconvenio")) Then idconvenio = RS.Tables(0).Rows(0).Item("idconvenio")
            If Not IsDBNull(RS.Tables(0).Rows(0).Item("percentualpagoconvenio")) Then percentualpagoconvenio = RS.Tables(0).Rows(0).Item("percentualpagoconvenio")
        End If
    End Sub

    ''' <summary>
    ''' Inserts a new row from the current field values, including midconvenioplano as the key, so
    ''' the id must be set before calling.
    ''' </summary>
    Sub Gravar()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("insert into " & vNomeEsquemaWeb & ".tbconvenioplanos ")
        SQL.Append(" (")
        SQL.Append("idconvenioplano")
        SQL.Append(", ")
        SQL.Append("descricao")
        SQL.Append(", ")
        SQL.Append("observacao")
        SQL.Append(", ")
        SQL.Append("idconvenio")
        SQL.Append(", ")
        SQL.Append("percentualpagoconvenio")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        SQL.Append(midconvenioplano & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mdescricao, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mobservacao, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append(midconvenio & "")
        SQL.Append(", ")
        ' The decimal is turned into text with ToString and then passed through FormatoDecimalSql,
        ' and that result is written into the statement without quotes as a numeric literal.
        Dim auxdecimalpercentualpagoconvenio As String = mpercentualpagoconvenio.ToString()
        auxdecimalpercentualpagoconvenio = FormatoDecimalSql(auxdecimalpercentualpagoconvenio)
        SQL.Append(auxdecimalpercentualpagoconvenio & "")
        SQL.Append(");")
        Dim DB As New clsDados
        DB.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Overwrites every column except idconvenioplano, which selects the row to change; load or set
    ''' idconvenioplano first, otherwise the WHERE clause targets whatever id the field currently
    ''' holds.
    ''' </summary>
    Sub Editar()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Update " & vNomeEsquemaWeb & ".tbconvenioplanos ")
        SQL.Append("set ")
        SQL.Append("descricao=")
        SQL.Append("'" & Replace(Replace(mdescricao, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("observacao=")
        SQL.Append("'" & Replace(Replace(mobservacao, "'", ""), "\", "\\") & "'")
        SQL.Append(", ")
        SQL.Append("idconvenio=")
        SQL.Append(midconvenio & "")
        SQL.Append(", ")
        Dim auxdecimalpercentualpagoconvenio As String = mpercentualpagoconvenio.ToString()
        auxdecimalpercentualpagoconvenio = FormatoDecimalSql(auxdecimalpercentualpagoconvenio)
        SQL.Append("percentualpagoconvenio=")
        SQL.Append(auxdecimalpercentualpagoconvenio & "")
        SQL.Append(" where idconvenioplano=")
        SQL.Append(midconvenioplano & ";")
        Dim DB As New clsDados
        DB.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the single row whose key equals the current idconvenioplano field.
    ''' </summary>
    Sub Excluir()
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Delete From " & vNomeEsquemaWeb & ".tbconvenioplanos ")
        SQL.Append(" where idconvenioplano=")
        SQL.Append(midconvenioplano & ";")
        Dim DB As New clsDados
        DB.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Builds "where Campo Parametro Valor" by plain concatenation with spaces, so Campo
    ''' "descricao", Parametro "like" and Valor "'%A%'" give "where descricao like '%A%'"; the
    ''' caller must supply any quoting inside Valor, and the full DataSet is returned rather than
    ''' loaded into properties.
    ''' </summary>
    Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As New StringBuilder
        SQL.Append("Select * From " & vNomeEsquemaWeb & ".tbconvenioplanos ")
        SQL.Append("where " + Campo + " ")
        SQL.Append(Parametro + " ")
        SQL.Append(Valor)
        Dim strSQL As String = SQL.ToString

        Dim DB As New clsDados
        Dim RS As DataSet
        RS = DB.RetornarDataSet(SQL.ToString)
        Return RS

    End Function
End Class
