Imports MySql.Data.MySqlClient
''' <summary>
''' Maps one row of tbmateriais onto the fields below, and each method uses a fresh clsDados
''' instance. The table name is not schema-qualified, so it resolves against the connection's
''' current database.
''' </summary>
Public Class clnMateriaisWeb

    Private midmaterial As Integer
    Private midempresa As Integer
    Private mdescricao As String
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so a material that never gets an origin code
    ''' is written as ''.
    ''' </summary>
    Private mcodsistemaorigem As String = ""

    ''' <summary>
    ''' Row count from the last Buscar. It is 0 until Buscar runs.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idmaterial As Integer
        Get
            Return midmaterial
        End Get
        Set(ByVal value As Integer)
            midmaterial = value
        End Set
    End Property

    Public Property idempresa As Integer
        Get
            Return midempresa
        End Get
        Set(ByVal value As Integer)
            midempresa = value
        End Set
    End Property

    Public Property descricao As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao = value
        End Set
    End Property

    Public Property codsistemaorigem As String
        Get
            Return mcodsistemaorigem
        End Get
        Set(ByVal value As String)
            mcodsistemaorigem = value
        End Set
    End Property

    Public Property NumRegistros As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Same literal conversion as in the other entity class. Strings and chars are quoted and
    ''' escaped, and other values are appended as text.
    ''' </summary>
    Private Shared Function LiteralSql(valor As Object) As String
        If TypeOf valor Is String OrElse TypeOf valor Is Char Then
            Return "'" & MySqlHelper.EscapeString(CStr(valor).Replace("''", "'")) & "'"
        End If
        Return valor & ""
    End Function

    ''' <summary>
    ''' Returns the first idmaterial in descending order, as read by RetornarIdNumerico, or 1 when
    ''' that yields 0. When rows exist, the value is an id already in use.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sSql As String
        sSql = "select idmaterial from tbmateriais order by idmaterial desc limit 1"
        Dim Retorno As Integer
        Dim objDados As New clsDados
        Retorno = objDados.RetornarIdNumerico(sSql)
        If Retorno = 0 Then Retorno = 1
        Return Retorno
    End Function

    ''' <summary>
    ''' Loads the first row matching Campo within pIdempresa. ValorAProcurar must not be Nothing,
    ''' because GetType is called on it. With no match, the fields keep their earlier values and
    ''' NumRegistros becomes 0.
    ''' </summary>
    Public Sub Buscar(Campo As String, ValorAProcurar As Object, pIdempresa As Integer)
        Dim xSql As String
        Dim oAssunto As System.Type

        'Verifica o tipo do campo
        oAssunto = ValorAProcurar.GetType()

        ' For example, Buscar("codsistemaorigem", "A1", 5) quotes the value, while
        ' Buscar("idmaterial", 10, 5) gives Select * From tbmateriais Where idmaterial=10 and
        ' idempresa = 5
        If oAssunto.ToString = "System.String" Or oAssunto.ToString = "System.Char" Then
            xSql = "Select * From tbmateriais Where " & Campo & "=" & LiteralSql(ValorAProcurar) & " and idempresa = " & pIdempresa & ""
        Else
            xSql = "Select * From tbmateriais Where " & Campo & "=" & ValorAProcurar & " and idempresa = " & pIdempresa & ""
        End If

        Dim oDs As DataSet
        Dim objDados As New clsDados

        oDs = objDados.RetornarDataSet(xSql)
        NumRegistros = oDs.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idmaterial")) Then idmaterial = oDs.Tables(0).Rows(0).Item("idmaterial")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("descricao")) Then descricao = oDs.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("codsistemaorigem")) Then codsistemaorigem = oDs.Tables(0).Rows(0).Item("codsistemaorigem")
            If Not IsDBNull(oDs.Tables(0).Rows(0).Item("idempresa")) Then idempresa = oDs.Tables(0).Rows(0).Item("idempresa")
        End If
    End Sub

    ''' <summary>
    ''' idmaterial is written explicitly here, so the caller must set it before calling. No id is
    ''' read back.
    ''' </summary>
    Public Sub Gravar()
        Dim sbTexto As New System.Text.StringBuilder

        sbTexto.Append("insert into tbmateriais ")
        sbTexto.Append(" (")
        sbTexto.Append("idmaterial")
        sbTexto.Append(",")
        sbTexto.Append("descricao")
        sbTexto.Append(",")
        sbTexto.Append("codsistemaorigem")
        sbTexto.Append(",")
        sbTexto.Append("idempresa")
        sbTexto.Append(") ")
        sbTexto.Append(" VALUES (")
        sbTexto.Append(midmaterial & "")
        sbTexto.Append(",")
        ' Both text values are trimmed and stripped of single quotes before escaping, so " d'agua
        ' " is stored as dagua.
        sbTexto.Append("'" & MySqlHelper.EscapeString(Replace(Trim(mdescricao), "'", "") & "") & "'")
        sbTexto.Append(",")
        sbTexto.Append("'" & MySqlHelper.EscapeString(Replace(Trim(mcodsistemaorigem), "'", "") & "") & "'")
        sbTexto.Append(",")
        sbTexto.Append(midempresa & "")
        sbTexto.Append(");")

        Dim objDados As New clsDados
        objDados.ExecutarComando(sbTexto.ToString)
    End Sub

    ''' <summary>
    ''' Updates descricao and codsistemaorigem of the matching row. The company filter comes from
    ''' pIdempresa, not the idempresa field, and unlike Gravar the text is not trimmed.
    ''' </summary>
    Public Sub Editar(pIdempresa As Integer)
        Dim sbTexto As New System.Text.StringBuilder

        sbTexto.Append("Update tbmateriais ")
        sbTexto.Append("set ")
        sbTexto.Append("descricao=")
        sbTexto.Append("'" & MySqlHelper.EscapeString(Replace(mdescricao, "'", "") & "") & "', ")
        sbTexto.Append("codsistemaorigem=")
        sbTexto.Append("'" & MySqlHelper.EscapeString(Replace(mcodsistemaorigem, "'", "") & "") & "' ")
        sbTexto.Append(" where idmaterial=")
        sbTexto.Append(midmaterial & " AND")
        sbTexto.Append(" idempresa=")
        sbTexto.Append(pIdempresa & ";")

        Dim objDados As New clsDados
        objDados.ExecutarComando(sbTexto.ToString)
    End Sub

    ''' <summary>
    ''' Deletes by the idmaterial field together with the pIdempresa argument.
    ''' </summary>
    Public Sub Excluir(pIdempresa As Integer)
        Dim sbTexto As New System.Text.StringBuilder

        sbTexto.Append("Delete From tbmateriais ")
        sbTexto.Append(" where idmaterial=")
        sbTexto.Append(midmaterial & " AND")
        sbTexto.Append(" idempresa=")
        sbTexto.Append(pIdempresa & ";")

        Dim objDados As New clsDados
        objDados.ExecutarComando(sbTexto.ToString)
    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are concatenated verbatim, so Valor needs its own quotes. For
    ''' example, Pesquisar("descricao", "=", "'Luva'", "", 2) produces Select * From tbmateriais
    ''' where descricao = 'Luva' AND idempresa=2;
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String, pIdempresa As Integer) As DataSet
        Dim sbTexto As New System.Text.StringBuilder

        sbTexto.Append("Select * From tbmateriais ")
        sbTexto.Append("where " & Campo & " ")
        sbTexto.Append(Parametro & " ")
        sbTexto.Append(Valor)
        sbTexto.Append(" AND")
        sbTexto.Append(" idempresa=")
        sbTexto.Append(pIdempresa & ";")

        Dim sSql As String
        sSql = sbTexto.ToString

        Dim oDataSet As DataSet
        Dim oDados As New clsDados

        oDataSet = oDados.RetornarDataSet(sbTexto.ToString)
        Return oDataSet
    End Function

End Class
