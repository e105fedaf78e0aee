Option Strict Off
Imports System.Data
Imports System.Text
Imports MySql.Data.MySqlClient

''' <summary>
''' Keeps one row of tbconvenioplanos in its fields. Buscar and BuscarPlano load the first matching
''' row into the properties, and Gravar inserts a row from them. Editar and Excluir act on the row
''' keyed by idconvenioplano, and Pesquisar returns a DataSet without touching the fields.
''' </summary>
Public Class clnConvenioplanos


    ''' <summary>
    ''' Turns Nothing into an empty string and escapes any other text for use between single quotes.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function

    ''' <summary>
    ''' Each field backs the property of the same name and keeps its old value when a lookup misses
    ''' or a column is NULL.
    ''' </summary>
    Private midconvenioplano As Integer
    Private mdescricao As String
    Private mobservacao As String
    Private midconvenio As Integer
    ''' <summary>
    ''' This is a Decimal, so the exact digits are kept until Gravar or Editar turn the value into
    ''' SQL text.
    ''' </summary>
    Private mpercentualpagoconvenio As Decimal
    Private mNumRegistros As Double

    Public Property idconvenioplano() As Integer
        Get
            Return midconvenioplano
        End Get
        Set(ByVal Value As Integer)
            midconvenioplano = Value
        End Set
    End Property

    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal Value As String)
            mdescricao = Value
        End Set
    End Property

    Public Property observacao() As String
        Get
            Return mobservacao
        End Get
        Set(ByVal Value As String)
            mobservacao = Value
        End Set
    End Property

    Public Property idconvenio() As Integer
        Get
            Return midconvenio
        End Get
        Set(ByVal Value As Integer)
            midconvenio = Value
        End Set
    End Property

    Public Property percentualpagoconvenio() As Decimal
        Get
            Return mpercentualpagoconvenio
        End Get
        Set(ByVal Value As Decimal)
            mpercentualpagoconvenio = Value
        End Set
    End Property

    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the current highest idconvenioplano, or 1 when RetornarIdNumerico gives 0. The local
    ''' variable shadows the property, so the field is left unchanged.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sSQL As String
        Dim objDados As New clsDados


        Dim idconvenioplano As Integer

        sSQL = "select idconvenioplano from tbconvenioplanos order by idconvenioplano desc limit 1"
        idconvenioplano = objDados.RetornarIdNumerico(sSQL)

        If idconvenioplano = 0 Then
            idconvenioplano = 1
        End If
        Return idconvenioplano
    End Function


    ''' <summary>
    ''' Unlike the parameterised lookup in clnConveioexamepreco, a String or Char value here is
    ''' escaped and quoted inline. For example, Campo "descricao" with "Basic" gives "Where
    ''' descricao='Basic'". Other types are appended unquoted, and ValorAProcurar must not be
    ''' Nothing.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)

        Dim sSQL As String
        Dim param As Type
        param = ValorAProcurar.GetType

        If param.ToString = "System.String" Or param.ToString = "System.Char" Then
            sSQL = "Select * From jalnenex.tbconvenioplanos Where " & Campo & "=" & "'" & TextoSql(CStr(ValorAProcurar)) & "'"
        Else
            sSQL = "Select * From jalnenex.tbconvenioplanos Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim dts As DataSet
        Dim objDados As New clsDados

        dts = objDados.RetornarDataSet(sSQL)

        ' Only row 0 is loaded. When nothing matches, the properties keep their previous values.
        NumRegistros = dts.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            ' A column is copied only when it is not DBNull, and the assignment relies on Option
            ' Strict Off for the implicit conversion from Object.
            If Not (IsDBNull(dts.Tables(0).Rows(0)("idconvenioplano"))) Then
                idconvenioplano = dts.Tables(0).Rows(0)("idconvenioplano")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("descricao"))) Then
                descricao = dts.Tables(0).Rows(0)("descricao")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("observacao"))) Then
                observacao = dts.Tables(0).Rows(0)("observacao")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("idconvenio"))) Then
                idconvenio = dts.Tables(0).Rows(0)("idconvenio")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("percentualpagoconvenio"))) Then
                percentualpagoconvenio = dts.Tables(0).Rows(0)("percentualpagoconvenio")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Finds a plan by its exact descricao within one idconvenio. pIdConvenio is a String, so it is
    ''' escaped and quoted. The result is loaded as in Buscar: row 0 only, and no change when
    ''' nothing matches.
    ''' </summary>
    Public Sub BuscarPlano(ByVal pDescricaoPlano As String, ByVal pIdConvenio As String)

        Dim objDados As New clsDados
        Dim Sql As New StringBuilder
        Dim dts As DataSet

        Sql.Append("Select * From jalnenex.tbconvenioplanos where (descricao ='" & TextoSql(pDescricaoPlano) & "' and idconvenio = '" & TextoSql(pIdConvenio) & "');")

        dts = objDados.RetornarDataSet(Sql.ToString)

        NumRegistros = dts.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            If Not (IsDBNull(dts.Tables(0).Rows(0)("idconvenioplano"))) Then
                idconvenioplano = dts.Tables(0).Rows(0)("idconvenioplano")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("descricao"))) Then
                descricao = dts.Tables(0).Rows(0)("descricao")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("observacao"))) Then
                observacao = dts.Tables(0).Rows(0)("observacao")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("idconvenio"))) Then
                idconvenio = dts.Tables(0).Rows(0)("idconvenio")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("percentualpagoconvenio"))) Then
                percentualpagoconvenio = dts.Tables(0).Rows(0)("percentualpagoconvenio")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Inserts a new row from the fields. The idconvenioplano key is left out of the column list,
    ''' and the field is not set afterwards.
    ''' </summary>
    Public Sub Gravar()

        Dim clsDados As New clsDados
        Dim Sql As New StringBuilder

        Sql.Append("insert into jalnenex.tbconvenioplanos ")
        Sql.Append(" (")
        Sql.Append("descricao")
        Sql.Append(", ")
        Sql.Append("observacao")
        Sql.Append(", ")
        Sql.Append("idconvenio")
        Sql.Append(", ")
        Sql.Append("percentualpagoconvenio")

        Sql.Append(") ")
        Sql.Append(" VALUES (")

        ' Single quotes are removed from descricao and observacao before escaping, so D'Or is
        ' stored as DOr.
        Sql.Append("'" & TextoSql(Replace(mdescricao, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("'" & TextoSql(Replace(mobservacao, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("" & midconvenio & "")
        Sql.Append(", ")

        ' Decimal.ToString follows the current culture, so the text goes through FormatoDecimalSql
        ' before being written unquoted.
        Dim vpercentualpagoconvenio As String = mpercentualpagoconvenio.ToString

        vpercentualpagoconvenio = FormatoDecimalSql(vpercentualpagoconvenio)

        Sql.Append("" & vpercentualpagoconvenio & "")
        Sql.Append(");")

        clsDados.ExecutarComando(Sql.ToString())

    End Sub

    ''' <summary>
    ''' Overwrites every column of the row keyed by the idconvenioplano field. Unset fields are
    ''' written too, as 0 or an empty string, so load the row first.
    ''' </summary>
    Public Sub Editar()

        Dim clsDados As New clsDados
        Dim Sql As New StringBuilder

        Sql.Append("Update jalnenex.tbconvenioplanos ")
        Sql.Append("set ")

        Sql.Append("descricao=")
        Sql.Append("'" & TextoSql(Replace(mdescricao, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("observacao=")
        Sql.Append("'" & TextoSql(Replace(mobservacao, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("idconvenio=" & midconvenio)
        Sql.Append(", ")


        Dim vpercentualpagoconvenio As String = mpercentualpagoconvenio.ToString

        vpercentualpagoconvenio = FormatoDecimalSql(vpercentualpagoconvenio)

        Sql.Append("percentualpagoconvenio=" & vpercentualpagoconvenio)
        Sql.Append(" where idconvenioplano=")
        Sql.Append("" & midconvenioplano & ";")


        clsDados.ExecutarComando(Sql.ToString())

    End Sub
    ''' <summary>
    ''' Deletes only the row whose key equals the idconvenioplano field.
    ''' </summary>
    Public Sub Excluir()
        Dim clsDados As New clsDados
        Dim Sql As New StringBuilder

        Sql.Append("Delete From jalnenex.tbconvenioplanos ")
        Sql.Append(" where idconvenioplano=")
        Sql.Append("" & midconvenioplano & ";")


        clsDados.ExecutarComando(Sql.ToString())
    End Sub


    ''' <summary>
    ''' Builds "where Campo Parametro Valor" with single spaces, so "idconvenio", "=" and "2" give
    ''' "where idconvenio = 2". Text in Valor must arrive already quoted. The object's fields are
    ''' not touched.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim objDados As New clsDados
        Dim strSQL As New StringBuilder

        strSQL.Append("Select * From jalnenex.tbconvenioplanos ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")


        strSQL.Append(Valor)

        Dim dts1 As String = strSQL.ToString
        Dim dts As DataSet

        dts = objDados.RetornarDataSet(strSQL.ToString())

        Return dts

    End Function

End Class
