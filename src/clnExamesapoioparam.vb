Imports Jalnenex.modJalnenex
Imports System.Text

''' <summary>
''' Holds one row of jalnenex.tbexamesapoioparam in memory. The Buscar methods fill the fields from
''' the first matching row. Gravar, Editar, Excluir and ExcluirTodos write the current field values
''' back through clsDados. The Pesquisar methods return DataSets and do not touch the fields.
''' </summary>
Public Class clnExamesapoioparam


    ' local variable(s) to hold property value(s)
    Private midexamesapoioparam As Integer
    ''' <summary>
    ''' Foreign key shared by many rows. ExcluirTodos deletes every row carrying this value, and
    ''' BuscarPropriedadeJalnenex can narrow its lookup by it.
    ''' </summary>
    Dim midexamesapoio As Integer 'local copy
    Dim midexame As Integer 'local copy
    Dim midexamelaudopropriedade As Integer 'local copy
    Dim musarvlrrefdoapoio As Boolean 'local copy
    Dim mdescricao As String 'local copy
    Dim musarunidadeapoio As Boolean 'local copy
    Dim mconverterparanumerico As Boolean 'local copy
    Dim mconverterparastring As Boolean 'local copy
    ''' <summary>
    ''' Row count of the most recent Buscar, Buscar2 or BuscarPropriedadeJalnenex query. Callers
    ''' read it to tell whether anything was found, because the other fields keep their old values
    ''' when nothing matches.
    ''' </summary>
    Private mNumRegistros As Double


    Public Property idexamesapoioparam() As Integer
        Get
            idexamesapoioparam = midexamesapoioparam
        End Get
        Set
            midexamesapoioparam = Value
        End Set
    End Property


    Public Property idexamesapoio() As Integer
        Get
            idexamesapoio = midexamesapoio
        End Get
        Set(ByVal Value As Integer)
            midexamesapoio = Value
        End Set
    End Property
    Public Property idexame() As Integer
        Get
            idexame = midexame
        End Get
        Set(ByVal Value As Integer)
            midexame = Value
        End Set
    End Property
    Public Property idexamelaudopropriedade() As Integer
        Get
            idexamelaudopropriedade = midexamelaudopropriedade
        End Get
        Set(ByVal Value As Integer)
            midexamelaudopropriedade = Value
        End Set
    End Property
    Public Property descricao() As String
        Get
            descricao = mdescricao
        End Get
        Set(ByVal Value As String)
            mdescricao = Value
        End Set
    End Property
    Public Property usarvlrrefdoapoio() As Boolean
        Get
            usarvlrrefdoapoio = musarvlrrefdoapoio
        End Get
        Set(ByVal Value As Boolean)
            musarvlrrefdoapoio = Value
        End Set
    End Property
    Public Property usarunidadeapoio() As Boolean
        Get
            usarunidadeapoio = musarunidadeapoio
        End Get
        Set(ByVal Value As Boolean)
            musarunidadeapoio = Value
        End Set
    End Property
    Public Property converterparanumerico() As Boolean
        Get
            converterparanumerico = mconverterparanumerico
        End Get
        Set(ByVal Value As Boolean)
            mconverterparanumerico = Value
        End Set
    End Property
    Public Property converterparastring() As Boolean
        Get
            converterparastring = mconverterparastring
        End Get
        Set(ByVal Value As Boolean)
            mconverterparastring = Value
        End Set
    End Property
    Public Property NumRegistros() As Double
        Get

            NumRegistros = mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the highest existing idexamesapoioparam, taken from the first row of a descending
    ''' sort, rather than a new one. When the lookup yields 0, for example when it finds no row, the
    ''' result is forced to 1.
    ''' </summary>
    Function BuscarCod() As Integer
        Dim pSql As String
        Dim pCodRetorno As Integer
        Dim pDados As New clsDados
        pSql = "Select idexamesapoioparam From jalnenex.tbexamesapoioparam order by idexamesapoioparam desc limit 1"


        pCodRetorno = pDados.RetornarIdNumerico(pSql)
        ' Treats 0 as "no key" and replaces it, so callers never receive 0 from this method.
        If pCodRetorno = 0 Then pCodRetorno = 1
        Return pCodRetorno
    End Function

    ''' <summary>
    ''' Loads the first row where column Campo equals ValorAProcurar. Campo is placed into the SQL
    ''' exactly as given, so it must be a valid column name of this table. A Nothing value fails at
    ''' GetType before any query runs.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)

        Dim pSql As String
        Dim ds As DataSet

        Dim pTipoObjeto As Type

        pTipoObjeto = ValorAProcurar.GetType()
        ' The type name decides the quoting. String and Char values go through EscapaTextoSQL and
        ' are wrapped in single quotes. Any other value is concatenated through its default string
        ' form, so an Integer 42 gives "idexame=42".
        If pTipoObjeto.ToString = "System.String" Or pTipoObjeto.ToString = "System.Char" Then
            pSql = "Select * From jalnenex.tbexamesapoioparam Where " & Campo & "='" & EscapaTextoSQL(CStr(ValorAProcurar)) & "'"
        Else
            pSql = "Select * From jalnenex.tbexamesapoioparam Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim pDados As New clsDados
        ds = pDados.RetornarDataSet(pSql)

        ' Set on every call, even when the query matches nothing, so a zero here is the only sign
        ' that the fields below were left unchanged.
        NumRegistros = ds.Tables(0).Rows.Count

        ' Only row 0 is read; further matches are ignored. Each column is copied only when it is
        ' not DBNull. A NULL column therefore keeps whatever value the field already held,
        ' possibly from an earlier load.
        If NumRegistros > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamesapoioparam")) Then
                idexamesapoioparam = ds.Tables(0).Rows(0).Item("idexamesapoioparam")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamesapoio")) Then
                idexamesapoio = ds.Tables(0).Rows(0).Item("idexamesapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexame")) Then
                idexame = ds.Tables(0).Rows(0).Item("idexame")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamelaudopropriedade")) Then
                idexamelaudopropriedade = ds.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("usarvlrrefdoapoio")) Then
                ' The Boolean columns are assigned through Visual Basic's implicit conversion from
                ' the stored value, so the database value must convert to Boolean.
                usarvlrrefdoapoio = ds.Tables(0).Rows(0).Item("usarvlrrefdoapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("usarunidadeapoio")) Then
                usarunidadeapoio = ds.Tables(0).Rows(0).Item("usarunidadeapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("converterparanumerico")) Then
                converterparanumerico = ds.Tables(0).Rows(0).Item("converterparanumerico")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("converterparastring")) Then
                converterparastring = ds.Tables(0).Rows(0).Item("converterparastring")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = ds.Tables(0).Rows(0).Item("descricao")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same lookup and loading rules as Buscar, with an extra filter idexamesapoioparam = pIdPk.
    ''' pIdPk is inserted without quotes, so it must be numeric text. For example, Campo "idexame",
    ''' value 7 and pIdPk "3" give "idexame=7 and idexamesapoioparam = 3".
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)

        Dim pSql As String
        Dim ds As DataSet

        Dim pTipoObjeto As Type

        pTipoObjeto = ValorAProcurar.GetType()
        If pTipoObjeto.ToString = "System.String" Or pTipoObjeto.ToString = "System.Char" Then
            pSql = "Select * From jalnenex.tbexamesapoioparam Where " & Campo & "='" & EscapaTextoSQL(CStr(ValorAProcurar)) & "' and idexamesapoioparam = " & pIdPk & " "
        Else
            pSql = "Select * From jalnenex.tbexamesapoioparam Where " & Campo & "=" & ValorAProcurar & "  and idexamesapoioparam = " & pIdPk & " "
        End If
        Dim pDados As New clsDados
        ds = pDados.RetornarDataSet(pSql)

        ' Because both conditions must hold, the count here is at most the number of rows with
        ' that primary key.
        NumRegistros = ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamesapoioparam")) Then
                idexamesapoioparam = ds.Tables(0).Rows(0).Item("idexamesapoioparam")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexame")) Then
                idexame = ds.Tables(0).Rows(0).Item("idexame")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamesapoio")) Then
                idexamesapoio = ds.Tables(0).Rows(0).Item("idexamesapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamelaudopropriedade")) Then
                idexamelaudopropriedade = ds.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("usarvlrrefdoapoio")) Then
                usarvlrrefdoapoio = ds.Tables(0).Rows(0).Item("usarvlrrefdoapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("usarunidadeapoio")) Then
                usarunidadeapoio = ds.Tables(0).Rows(0).Item("usarunidadeapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("converterparanumerico")) Then
                converterparanumerico = ds.Tables(0).Rows(0).Item("converterparanumerico")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("converterparastring")) Then
                converterparastring = ds.Tables(0).Rows(0).Item("converterparastring")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = ds.Tables(0).Rows(0).Item("descricao")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Same lookup and loading rules as Buscar, but limited to rows whose idexamesapoio equals
    ''' pIdexamesapoio. That value is also inserted unquoted. A call can therefore find, for one
    ''' idexamesapoio, the row matching a given property or exam.
    ''' </summary>
    Public Sub BuscarPropriedadeJalnenex(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdexamesapoio As String)

        Dim pSql As String
        Dim ds As DataSet

        Dim pTipoObjeto As Type

        pTipoObjeto = ValorAProcurar.GetType()
        If pTipoObjeto.ToString = "System.String" Or pTipoObjeto.ToString = "System.Char" Then
            pSql = "Select * From jalnenex.tbexamesapoioparam Where " & Campo & "='" & EscapaTextoSQL(CStr(ValorAProcurar)) & "' and idexamesapoio = " & pIdexamesapoio & " "
        Else
            pSql = "Select * From jalnenex.tbexamesapoioparam Where " & Campo & "=" & ValorAProcurar & "  and idexamesapoio = " & pIdexamesapoio & " "
        End If
        Dim pDados As New clsDados
        ds = pDados.RetornarDataSet(pSql)

        NumRegistros = ds.Tables(0).Rows.Count

        If NumRegistros > 0 Then

            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamesapoioparam")) Then
                idexamesapoioparam = ds.Tables(0).Rows(0).Item("idexamesapoioparam")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamesapoio")) Then
                idexamesapoio = ds.Tables(0).Rows(0).Item("idexamesapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexame")) Then
                idexame = ds.Tables(0).Rows(0).Item("idexame")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idexamelaudopropriedade")) Then
                idexamelaudopropriedade = ds.Tables(0).Rows(0).Item("idexamelaudopropriedade")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("usarvlrrefdoapoio")) Then
                usarvlrrefdoapoio = ds.Tables(0).Rows(0).Item("usarvlrrefdoapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("usarunidadeapoio")) Then
                usarunidadeapoio = ds.Tables(0).Rows(0).Item("usarunidadeapoio")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("converterparanumerico")) Then
                converterparanumerico = ds.Tables(0).Rows(0).Item("converterparanumerico")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("converterparastring")) Then
                converterparastring = ds.Tables(0).Rows(0).Item("converterparastring")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) Then
                descricao = ds.Tables(0).Rows(0).Item("descricao")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Inserts a new row from the current fields and returns the key the database generated for it.
    ''' The primary key field is left out of the column list, and the field is not updated with the
    ''' returned value.
    ''' </summary>
    Function Gravar() As Integer
        Dim pSql As New StringBuilder
        Dim pCodRetorno As Integer
        pSql.Append("insert into jalnenex.tbexamesapoioparam ")
        pSql.Append(" (")
        pSql.Append("idexamesapoio")
        pSql.Append(", ")
        pSql.Append("idexamelaudopropriedade")
        pSql.Append(", ")
        pSql.Append("idexame")
        pSql.Append(", ")
        pSql.Append("descricao")
        pSql.Append(", ")
        pSql.Append("usarvlrrefdoapoio")
        pSql.Append(", ")
        pSql.Append("usarunidadeapoio")
        pSql.Append(", ")
        pSql.Append("converterparanumerico")
        pSql.Append(", ")
        pSql.Append("converterparastring")
        pSql.Append(") ")
        pSql.Append(" VALUES (")
        pSql.Append(CStr(midexamesapoio))
        pSql.Append(", ")
        pSql.Append(CStr(midexamelaudopropriedade))
        pSql.Append(", ")
        pSql.Append(CStr(midexame))
        pSql.Append(", ")
        ' Single quotes are removed from the description rather than escaped, and then backslashes
        ' are doubled. "a'b\c" is therefore stored as "ab\c", written in the statement as 'ab\\c'.
        ' A Nothing description passes through Replace and is written as ''.
        pSql.Append("'" & Replace(Replace(mdescricao, "'", ""), "\", "\\") & "'")
        pSql.Append(", ")
        ' The Boolean values are written without surrounding quotes, exactly as formatoBoleano
        ' returns them.
        pSql.Append(formatoBoleano(musarvlrrefdoapoio))
        pSql.Append(", ")
        pSql.Append(formatoBoleano(musarunidadeapoio))
        pSql.Append(", ")
        pSql.Append(formatoBoleano(mconverterparanumerico))
        pSql.Append(", ")
        pSql.Append(formatoBoleano(mconverterparastring))
        pSql.Append(");")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pSql.ToString)

        ' MySQL's last_insert_id() reports the key generated on the current connection. The value
        ' here is the new row's key only when this query runs on the same connection as the
        ' insert.
        Dim ds As DataSet
        ds = pDados.RetornarDataSet("Select last_insert_id()")
        ' The first column of the first row holds the id, converted implicitly to Integer.
        pCodRetorno = ds.Tables(0).Rows(0).Item(0)
        ds = Nothing
        Return pCodRetorno
    End Function


    ''' <summary>
    ''' Overwrites every non-key column of the row whose idexamesapoioparam equals the current
    ''' field. All the fields should be loaded first, for example through Buscar. Otherwise any
    ''' unset fields overwrite the stored data with 0, False or an empty description.
    ''' </summary>
    Sub Editar()

        Dim pSql As New System.Text.StringBuilder

        pSql.Append("Update jalnenex.tbexamesapoioparam ")
        pSql.Append("set ")
        pSql.Append("idexamesapoio=")
        pSql.Append(CStr(midexamesapoio))
        pSql.Append(", ")
        pSql.Append("idexamelaudopropriedade=")
        pSql.Append(CStr(midexamelaudopropriedade))
        pSql.Append(", ")
        pSql.Append("idexame=")
        pSql.Append(CStr(midexame))
        pSql.Append(", ")

        pSql.Append("descricao=")
        ' The replacements run in the opposite order to Gravar. Neither step adds the character
        ' the other one removes, so a description comes out the same either way: quotes dropped,
        ' backslashes doubled.
        pSql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        pSql.Append(", ")
        pSql.Append("usarvlrrefdoapoio=")
        ' Unlike Gravar, the Boolean values here are wrapped in single quotes, so the database
        ' receives formatoBoleano's output as a quoted literal.
        pSql.Append("'" & formatoBoleano(musarvlrrefdoapoio) & "'")
        pSql.Append(", ")
        pSql.Append("usarunidadeapoio=")
        pSql.Append("'" & formatoBoleano(musarunidadeapoio) & "'")
        pSql.Append(", ")
        pSql.Append("converterparanumerico=")
        pSql.Append("'" & formatoBoleano(mconverterparanumerico) & "'")
        pSql.Append(", ")
        pSql.Append("converterparastring=")
        pSql.Append("'" & formatoBoleano(mconverterparastring) & "'")
        pSql.Append(" where idexamesapoioparam=")
        ' The WHERE clause uses only the primary key, so at most one row is changed. With a key of
        ' 0 only a row stored with key 0 would match.
        pSql.Append(CStr(midexamesapoioparam) & ";")
        Dim pDados As New clsDados
        pDados.ExecutarComando(pSql.ToString)
    End Sub
    ''' <summary>
    ''' Deletes only the single row identified by the current idexamesapoioparam field. The other
    ''' fields are not used and are not cleared afterwards.
    ''' </summary>
    Sub Excluir()
        Dim pSql As New System.Text.StringBuilder
        pSql.Append("Delete From jalnenex.tbexamesapoioparam ")
        pSql.Append(" where idexamesapoioparam=")
        pSql.Append(CStr(midexamesapoioparam) & ";")

        Dim pDados As New clsDados
        pDados.ExecutarComando(pSql.ToString)
    End Sub
    ''' <summary>
    ''' Deletes every row that shares the current idexamesapoio, not just the loaded row. This can
    ''' remove many records in one statement.
    ''' </summary>
    Sub ExcluirTodos()
        Dim pSql As New System.Text.StringBuilder
        pSql.Append("Delete From jalnenex.tbexamesapoioparam ")
        pSql.Append(" where idexamesapoio=")
        pSql.Append(CStr(midexamesapoio) & ";")

        Dim pDados As New clsDados
        pDados.ExecutarComando(pSql.ToString)
    End Sub
    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from the three strings as given, adding no quotes or
    ''' escaping. The caller supplies any quotes inside Valor. For example, "a.idexame", "=" and "5"
    ''' give "where a.idexame = 5".
    ''' </summary>
    Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim pSql As New StringBuilder
        ' The left join adds the property description as descpropriedade while keeping rows with
        ' no matching property. Both tables have descricao and idexamelaudopropriedade columns, so
        ' a Campo naming either must be prefixed with a. or b. to avoid an ambiguous column.
        pSql.Append("Select distinct a.*, b.descricao as descpropriedade From jalnenex.tbexamesapoioparam a left join jalnenex.tbexameslaudospropriedades b on b.idexamelaudopropriedade = a.idexamelaudopropriedade ")
        pSql.Append(" where " & Campo & " ")
        pSql.Append(Parametro & " ")
        pSql.Append(Valor)
        Dim pSql2 As String
        pSql2 = pSql.ToString()
        Dim ds As DataSet
        Dim pDados As New clsDados
        ds = pDados.RetornarDataSet(pSql2)
        Return ds
    End Function
    ''' <summary>
    ''' Pesquisa dos resultados de exames e seus respectivos laudos para o respectivo para Resultados de Exame
    ''' </summary>
    ''' <param name="pIdexamelaudo"></param>
    ''' <param name="Campo"></param>
    ''' <param name="Parametro"></param>
    ''' <param name="Valor"></param>
    ''' <param name="tipo"></param>
    ''' <returns></returns>
    Function PesquisarId(ByVal pIdexamelaudo As Integer, ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        ' Same query as Pesquisar with one more condition: the joined property's idexamelaudo must
        ' equal pIdexamelaudo. That condition tests a column of the left-joined table, so rows
        ' with no matching property are dropped.
        Dim pSql As New StringBuilder
        pSql.Append("Select distinct a.*, b.descricao as descpropriedade From jalnenex.tbexamesapoioparam a left join jalnenex.tbexameslaudospropriedades b on b.idexamelaudopropriedade = a.idexamelaudopropriedade ")
        pSql.Append(" where " & Campo & " ")
        pSql.Append(Parametro & " ")
        pSql.Append(Valor)
        ' The condition is appended directly after Valor. Valor must therefore end a complete
        ' expression, or this "and" attaches to whatever text it left open.
        pSql.Append(" and b.idexamelaudo = " & pIdexamelaudo & " ")
        Dim pSql2 As String
        pSql2 = pSql.ToString()
        Dim ds As DataSet
        Dim pDados As New clsDados
        ds = pDados.RetornarDataSet(pSql2)
        Return ds
    End Function
    ''' <summary>
    ''' Returns at most pLinhas rows from the base table alone, with no join. Campo, Parametro and
    ''' Valor are combined the same way as in Pesquisar.
    ''' </summary>
    Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As DataSet
        Dim pSql As New StringBuilder
        pSql.Append("Select * From jalnenex.tbexamesapoioparam ")
        pSql.Append("where " & Campo & " ")
        pSql.Append(Parametro & " ")
        pSql.Append(Valor)
        ' No ORDER BY precedes the LIMIT, so the query does not fix which matching rows fill the
        ' pLinhas slots.
        pSql.Append(" limit " & pLinhas & " ")
        Dim pSql2 As String
        pSql2 = pSql.ToString()
        Dim ds As DataSet
        Dim pDados As New clsDados
        ds = pDados.RetornarDataSet(pSql2)
        Return ds
    End Function


End Class
