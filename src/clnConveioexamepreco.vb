Option Strict Off
Imports System.Data
Imports System.Text
Imports MySql.Data.MySqlClient

''' <summary>
''' Keeps one row of tbconveioexamepreco in its fields. Buscar and BuscarExame load the first
''' matching row into the properties, and Gravar inserts a row from them. Editar and Excluir act on
''' the row whose key is in idconveioexamepreco. Pesquisar and PesquisarGridPrecos return DataSets
''' and leave the fields alone.
''' </summary>
Public Class clnConveioexamepreco


    ''' <summary>
    ''' Turns Nothing into an empty string, and otherwise escapes the text with
    ''' MySqlHelper.EscapeString before it is placed between single quotes in the statements built
    ''' below.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function

    ''' <summary>
    ''' Each m-field backs the property of the same name and mirrors a column of
    ''' tbconveioexamepreco. The fields keep their previous values when a lookup finds no row or a
    ''' column is NULL.
    ''' </summary>
    Private midconveioexamepreco As Integer
    Private midconvenio As Integer
    Private midexamepreco As Integer
    Private mcodigonoconvenio As String
    Private mnecessitaautorizacao As Integer
    Private mnaocobre As Integer
    ''' <summary>
    ''' Holds the row count of the last Buscar or BuscarExame query. It is a Double even though it
    ''' is set from an integer count.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idconveioexamepreco() As Integer
        Get
            Return midconveioexamepreco
        End Get
        Set(ByVal Value As Integer)
            midconveioexamepreco = Value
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

    Public Property idexamepreco() As Integer
        Get
            Return midexamepreco
        End Get
        Set(ByVal Value As Integer)
            midexamepreco = Value
        End Set
    End Property

    Public Property codigonoconvenio() As String
        Get
            Return mcodigonoconvenio
        End Get
        Set(ByVal Value As String)
            mcodigonoconvenio = Value
        End Set
    End Property

    Public Property necessitaautorizacao() As Integer
        Get
            Return mnecessitaautorizacao
        End Get
        Set(ByVal Value As Integer)
            mnecessitaautorizacao = Value
        End Set
    End Property

    Public Property naocobre() As Integer
        Get
            Return mnaocobre
        End Get
        Set(ByVal Value As Integer)
            mnaocobre = Value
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
    ''' Reads the highest idconveioexamepreco through RetornarIdNumerico and returns it, or returns
    ''' 1 when that call gives 0. It returns the current largest key, not the next one, so a table
    ''' whose top key is 42 yields 42.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim sSQL As String
        Dim objDados As New clsDados


        ' This local shadows the property of the same name, so the object's idconveioexamepreco
        ' field is not changed here.
        Dim idconveioexamepreco As Integer

        sSQL = "select idconveioexamepreco from tbconveioexamepreco order by idconveioexamepreco desc limit 1"
        idconveioexamepreco = objDados.RetornarIdNumerico(sSQL)

        If idconveioexamepreco = 0 Then
            idconveioexamepreco = 1
        End If
        Return idconveioexamepreco
    End Function


    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar into the properties and sets
    ''' NumRegistros to the number of matching rows. Campo is pasted into the SQL as written, so it
    ''' must be a column name. ValorAProcurar must not be Nothing, because GetType is called on it.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)

        Dim sSQL As String
        Dim param As Type
        param = ValorAProcurar.GetType

        ' Strings and Chars go through the @valor placeholder. Any other type is concatenated as
        ' text, so Campo "idconvenio" with the value 5 gives "Where idconvenio=5".
        If param.ToString = "System.String" Or param.ToString = "System.Char" Then
            sSQL = "Select * From jalnenex.tbconveioexamepreco Where " & Campo & "=@valor"
        Else
            sSQL = "Select * From jalnenex.tbconveioexamepreco Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim dts As DataSet
        Dim objDados As New clsDados

        ' The @valor parameter is passed in both branches, but the numeric branch has no
        ' placeholder, so there the value comes only from the concatenated text.
        dts = objDados.RetornarDataSet(sSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))

        ' Only row 0 is read below, even when several rows match. With no match, every property
        ' keeps its earlier value.
        NumRegistros = dts.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            ' A column is copied only when it is not DBNull, so a NULL leaves the old property
            ' value in place instead of clearing it. The assignments from Object rely on Option
            ' Strict Off to convert implicitly.
            If Not (IsDBNull(dts.Tables(0).Rows(0)("idconveioexamepreco"))) Then
                idconveioexamepreco = dts.Tables(0).Rows(0)("idconveioexamepreco")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("idconvenio"))) Then
                idconvenio = dts.Tables(0).Rows(0)("idconvenio")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("idexamepreco"))) Then
                idexamepreco = dts.Tables(0).Rows(0)("idexamepreco")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("codigonoconvenio"))) Then
                codigonoconvenio = dts.Tables(0).Rows(0)("codigonoconvenio")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("necessitaautorizacao"))) Then
                necessitaautorizacao = dts.Tables(0).Rows(0)("necessitaautorizacao")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("naocobre"))) Then
                naocobre = dts.Tables(0).Rows(0)("naocobre")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Does the same lookup as Buscar, with "and IdExame = pIdExame" added to the WHERE clause. For
    ''' example, Campo "idconvenio", value 3 and pIdExame 10 give "Where idconvenio=3 and IdExame =
    ''' 10".
    ''' </summary>
    Public Sub BuscarExame(ByVal pIdExame As Integer, ByVal Campo As String, ByVal ValorAProcurar As Object)

        Dim sSQL As String
        Dim param As Type
        param = ValorAProcurar.GetType

        If param.ToString = "System.String" Or param.ToString = "System.Char" Then
            sSQL = "Select * From jalnenex.tbconveioexamepreco Where " & Campo & "=@valor and IdExame = " & pIdExame & ""
        Else
            sSQL = "Select * From jalnenex.tbconveioexamepreco Where " & Campo & "=" & ValorAProcurar & " and IdExame = " & pIdExame & ""
        End If

        Dim dts As DataSet
        Dim objDados As New clsDados

        dts = objDados.RetornarDataSet(sSQL, New MySqlParameter("@valor", ValorAProcurar.ToString))

        NumRegistros = dts.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            ' Copies row 0 into the properties using the same NULL rule as Buscar.
            If Not (IsDBNull(dts.Tables(0).Rows(0)("idconveioexamepreco"))) Then
                idconveioexamepreco = dts.Tables(0).Rows(0)("idconveioexamepreco")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("idconvenio"))) Then
                idconvenio = dts.Tables(0).Rows(0)("idconvenio")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("idexamepreco"))) Then
                idexamepreco = dts.Tables(0).Rows(0)("idexamepreco")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("codigonoconvenio"))) Then
                codigonoconvenio = dts.Tables(0).Rows(0)("codigonoconvenio")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("necessitaautorizacao"))) Then
                necessitaautorizacao = dts.Tables(0).Rows(0)("necessitaautorizacao")
            End If

            If Not (IsDBNull(dts.Tables(0).Rows(0)("naocobre"))) Then
                naocobre = dts.Tables(0).Rows(0)("naocobre")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Inserts a new row from the current fields. The key column is left out of the column list,
    ''' and the idconveioexamepreco field is not updated after the insert.
    ''' </summary>
    Public Sub Gravar()

        Dim clsDados As New clsDados
        Dim Sql As New StringBuilder

        Sql.Append("insert into jalnenex.tbconveioexamepreco ")
        Sql.Append(" (")
        Sql.Append("idconvenio")
        Sql.Append(", ")
        Sql.Append("idexamepreco")
        Sql.Append(", ")
        Sql.Append("codigonoconvenio")
        Sql.Append(", ")
        Sql.Append("necessitaautorizacao")
        Sql.Append(", ")
        Sql.Append("naocobre")
        Sql.Append(") ")
        Sql.Append(" VALUES (")

        ' Integer fields are written unquoted as their decimal text, so midconvenio 7 becomes 7.
        Sql.Append("" & midconvenio & "")
        Sql.Append(", ")

        Sql.Append("" & midexamepreco & "")
        Sql.Append(", ")

        ' Single quotes are removed before escaping, so O'12 is stored as O12. A Nothing value
        ' ends up as an empty string between the quotes.
        Sql.Append("'" & TextoSql(Replace(mcodigonoconvenio, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("" & mnecessitaautorizacao & "")
        Sql.Append(", ")

        Sql.Append("" & mnaocobre & "")
        Sql.Append(");")

        clsDados.ExecutarComando(Sql.ToString())

    End Sub

    ''' <summary>
    ''' Overwrites every column of the row whose key equals the idconveioexamepreco field. If no row
    ''' has that key, nothing changes. Fields that were never set are written as well, as 0 or an
    ''' empty string, so load the row with Buscar or set every property first.
    ''' </summary>
    Public Sub Editar()

        Dim clsDados As New clsDados
        Dim Sql As New StringBuilder

        Sql.Append("Update jalnenex.tbconveioexamepreco ")
        Sql.Append("set ")

        Sql.Append("idconvenio=" & midconvenio)
        Sql.Append(", ")

        Sql.Append("idexamepreco=" & midexamepreco)
        Sql.Append(", ")

        Sql.Append("codigonoconvenio=")
        Sql.Append("'" & TextoSql(Replace(mcodigonoconvenio, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("necessitaautorizacao=" & mnecessitaautorizacao)
        Sql.Append(", ")

        Sql.Append("naocobre=" & mnaocobre)
        Sql.Append(" where idconveioexamepreco=")
        Sql.Append("" & midconveioexamepreco & ";")


        clsDados.ExecutarComando(Sql.ToString())

    End Sub

    ''' <summary>
    ''' First updates codigonoconvenio, necessitaautorizacao and naocobre, taking them from the
    ''' fields and not from the parameters, on the row keyed by pidconveioexamepreco. Then, if
    ''' pidpidexamepreco is numeric, it writes pValorReal and pQtdch to valorreal and qtdch of that
    ''' tbexamepreco row. The two updates run as separate commands.
    ''' </summary>
    Public Sub EditarGrid(ByVal pidconveioexamepreco As String, ByVal pidpidexamepreco As String, ByVal pValorReal As Double, ByVal pQtdch As Double)

        Dim clsDados As New clsDados
        Dim Sql As New StringBuilder


        Sql.Append("Update jalnenex.tbconveioexamepreco ")
        Sql.Append("set ")

        Sql.Append("codigonoconvenio=")
        Sql.Append("'" & TextoSql(Replace(mcodigonoconvenio, "'", "")) & "'")
        Sql.Append(", ")

        Sql.Append("necessitaautorizacao=" & mnecessitaautorizacao)
        Sql.Append(", ")

        Sql.Append("naocobre=" & mnaocobre)
        Sql.Append(" where idconveioexamepreco=")
        ' The key arrives as a String, so it is escaped and quoted here, unlike the integer keys
        ' in Editar and Excluir.
        Sql.Append("'" & TextoSql(pidconveioexamepreco) & "';")


        clsDados.ExecutarComando(Sql.ToString())

        ' pValorReal is a Double, so its IsNumeric test always passes. Whether the second update
        ' runs depends on pidpidexamepreco, which is then appended unquoted.
        If IsNumeric(pidpidexamepreco) And IsNumeric(pValorReal) Then

            ' The same builder is reused, so it must be cleared first, or the second statement
            ' would be appended to the first.
            Sql.Clear()

            Sql.Append("Update jalnenex.tbexamepreco ")
            Sql.Append("set ")

            Dim vValorReal As String = pValorReal.ToString

            ' Double.ToString follows the current culture, for example 12,5 where the comma is the
            ' decimal separator. The text therefore goes through FormatoDecimalSql before being
            ' written unquoted.
            vValorReal = FormatoDecimalSql(vValorReal)

            Sql.Append("valorreal=" & vValorReal)
            Sql.Append(", ")

            Dim vQtdch As String = pQtdch.ToString

            vQtdch = FormatoDecimalSql(vQtdch)

            Sql.Append("qtdch=" & vQtdch)
            Sql.Append(" where idexamepreco = ")
            Sql.Append("" & pidpidexamepreco & ";")


            clsDados.ExecutarComando(Sql.ToString())

        End If

        Dim sConexaoWeb As String = "server=" & vIPServerWeb & ";User Id=" & vUserBancoWeb & ";password=" & vPswBancoWeb & ";Persist Security Info=True;database=" & vDataBaseNameWeb & ";port=" & vPortaBaseWeb & ""
        Dim sConexaoPadrao As String = strConexao

    End Sub
    ''' <summary>
    ''' Deletes only the row whose key equals the idconveioexamepreco field, so set that property or
    ''' run Buscar first.
    ''' </summary>
    Public Sub Excluir()
        Dim clsDados As New clsDados
        Dim Sql As New StringBuilder

        Sql.Append("Delete From jalnenex.tbconveioexamepreco ")
        Sql.Append(" where idconveioexamepreco=")
        Sql.Append("" & midconveioexamepreco & ";")


        clsDados.ExecutarComando(Sql.ToString())
    End Sub


    ''' <summary>
    ''' Builds "where Campo Parametro Valor" joined by single spaces. For example, "idconvenio", "="
    ''' and "4" give "where idconvenio = 4". Valor is appended as written, so a text value must
    ''' already carry its quotes.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim objDados As New clsDados
        Dim strSQL As New StringBuilder

        strSQL.Append("Select * From jalnenex.tbconveioexamepreco ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")


        strSQL.Append(Valor)

        Dim dts1 As String = strSQL.ToString
        Dim dts As DataSet

        ' The DataSet is returned as is. The object's properties and NumRegistros are not touched.
        dts = objDados.RetornarDataSet(strSQL.ToString())

        Return dts

    End Function

    ''' <summary>
    ''' Returns each tbconveioexamepreco row joined to its tbexamepreco, tbexames and tbconvenios
    ''' rows. Results are filtered by the caller's condition and by pIdtabeladeprecos, and sorted by
    ''' the exam description.
    ''' </summary>
    Public Function PesquisarGridPrecos(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pIdtabeladeprecos As String) As DataSet

        Dim objDados As New clsDados
        Dim strSQL As New StringBuilder

        strSQL.Append(" SELECT tbconveioexamepreco.idconveioexamepreco, tbconveioexamepreco.idconvenio, tbexamepreco.qtdch, ")
        strSQL.Append("        tbexamepreco.valorreal, tbconveioexamepreco.idexamepreco, tbexames.descricao as exame, tbexames.codamb, ")
        strSQL.Append("        tbconveioexamepreco.necessitaautorizacao, ")
        ' acobrar is valordoch times qtdch when tipovalor is 1, and valorreal otherwise. For
        ' example, valordoch 0.5 and qtdch 100 give 50.
        strSQL.Append("        if (tbconvenios.tipovalor = 1,tbconvenios.valordoch * tbexamepreco.qtdch, tbexamepreco.valorreal) as acobrar,")
        strSQL.Append("        tbconvenios.tipovalor, tbconvenios.valordoch, ")
        strSQL.Append("        tbconveioexamepreco.codigonoconvenio, tbconveioexamepreco.naocobre ")
        strSQL.Append(" FROM   jalnenex.tbconveioexamepreco tbconveioexamepreco ")
        strSQL.Append("        INNER JOIN jalnenex.tbexamepreco tbexamepreco ON tbconveioexamepreco.idexamepreco=tbexamepreco.idexamepreco ")
        ' The LEFT join keeps price rows that have no tbexames match; for those, exame and codamb
        ' come back NULL. The INNER joins drop rows that lack a tbexamepreco or tbconvenios match.
        strSQL.Append("        LEFT OUTER JOIN jalnenex.tbexames tbexames ON tbexamepreco.idexame=tbexames.idexame ")
        strSQL.Append("        INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconveioexamepreco.idconvenio=tbconvenios.idconvenio ")

        ' A Campo that exists in more than one joined table, such as idexamepreco or idconvenio,
        ' needs its table prefix, or MySQL rejects the query as ambiguous.
        strSQL.Append(" WHERE " & Campo & " ")
        strSQL.Append(Parametro & " ")

        strSQL.Append(Valor)
        ' The table filter is joined to the caller's condition with AND and no parentheses.
        ' Because AND binds tighter than OR, an OR inside Valor splits the condition around it.
        strSQL.Append(" AND tbexamepreco.idtabeladeprecos = " & pIdtabeladeprecos & " ORDER BY tbexames.descricao ")

        Dim dts1 As String = strSQL.ToString
        Dim dts As DataSet

        dts = objDados.RetornarDataSet(strSQL.ToString())

        Return dts

    End Function

End Class
