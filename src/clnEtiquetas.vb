''' <summary>
''' Maps one row of the MySQL table jalnenex.tbetiquetas2 onto a set of properties and writes it
''' back, with every SQL statement built as text and run through clsDados. Buscar and Buscar2 fill
''' the properties from the first matching row, Gravar inserts the current values as a new row and
''' returns the key generated for it, and Editar and Excluir update or delete the row whose
''' idetiqueta matches this instance. Pesquisar and PesquisarLinhas return raw DataSets without
''' touching the properties, and BuscarCod reports the highest stored key. The private fields are
''' the shared state: loading sets them through the properties, while the write methods read the
''' fields directly. Gravar does not store the key it returns, so a caller must assign idetiqueta,
''' or load the row, before Editar or Excluir can act on that row.
''' </summary>
Public Class clnEtiquetas

    ''' <summary>
    ''' Leaves every field at its default: Integer and Decimal fields at 0 and String fields at
    ''' Nothing. A fresh instance passed to Gravar therefore inserts zeros and empty strings, and
    ''' Editar or Excluir on it target idetiqueta = 0.
    ''' </summary>
    Public Sub New()
    End Sub
#Region "Propriedades"
    ''' <summary>
    ''' Key of the row. Buscar and Buscar2 fill it, and Editar and Excluir use it in their WHERE
    ''' clause. Gravar leaves it out of the INSERT and does not update it with the key it returns.
    ''' </summary>
    Private midetiqueta As Integer
    Public Property idetiqueta() As Integer
        Get
            Return midetiqueta
        End Get
        Set(ByVal value As Integer)
            midetiqueta= value
        End Set
    End Property

    ''' <summary>
    ''' Gravar and Editar write this as a quoted literal after removing every single quote and
    ''' escaping the rest. A value read back can therefore differ from the one set: d'agua is stored
    ''' as dagua. A Nothing value is written as an empty string.
    ''' </summary>
    Private mdescricao As String
    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal value As String)
            mdescricao= value
        End Set
    End Property

    ''' <summary>
    ''' The Decimal fields are the margins, distances, sizes, paper sizes and tf1 to tf6. Each is
    ''' written unquoted as Decimal.ToString text passed through modJalnenex.FormatoDecimalSql.
    ''' Decimal.ToString follows the current culture, so every one of these values depends on what
    ''' that helper returns.
    ''' </summary>
    Private mmargemsuperior As Decimal
    Public Property margemsuperior() As Decimal
        Get
            Return mmargemsuperior
        End Get
        Set(ByVal value As Decimal)
            mmargemsuperior= value
        End Set
    End Property

    Private mmargemlateral As Decimal
    Public Property margemlateral() As Decimal
        Get
            Return mmargemlateral
        End Get
        Set(ByVal value As Decimal)
            mmargemlateral= value
        End Set
    End Property

    Private mdistanciavertical As Decimal
    Public Property distanciavertical() As Decimal
        Get
            Return mdistanciavertical
        End Get
        Set(ByVal value As Decimal)
            mdistanciavertical= value
        End Set
    End Property

    Private mdistanciahorizontal As Decimal
    Public Property distanciahorizontal() As Decimal
        Get
            Return mdistanciahorizontal
        End Get
        Set(ByVal value As Decimal)
            mdistanciahorizontal= value
        End Set
    End Property

    Private malturadaetiqueta As Decimal
    Public Property alturadaetiqueta() As Decimal
        Get
            Return malturadaetiqueta
        End Get
        Set(ByVal value As Decimal)
            malturadaetiqueta= value
        End Set
    End Property

    Private mlarguradaetiqueta As Decimal
    Public Property larguradaetiqueta() As Decimal
        Get
            Return mlarguradaetiqueta
        End Get
        Set(ByVal value As Decimal)
            mlarguradaetiqueta= value
        End Set
    End Property

    Private malturacb As Decimal
    Public Property alturacb() As Decimal
        Get
            Return malturacb
        End Get
        Set(ByVal value As Decimal)
            malturacb= value
        End Set
    End Property

    Private mlarguracb As Decimal
    Public Property larguracb() As Decimal
        Get
            Return mlarguracb
        End Get
        Set(ByVal value As Decimal)
            mlarguracb= value
        End Set
    End Property

    ''' <summary>
    ''' Integer fields are written by plain string concatenation, so a value of 4 becomes the
    ''' literal 4 in the statement. No helper is applied to them.
    ''' </summary>
    Private metiquetaporlinha As Integer
    Public Property etiquetaporlinha() As Integer
        Get
            Return metiquetaporlinha
        End Get
        Set(ByVal value As Integer)
            metiquetaporlinha= value
        End Set
    End Property

    Private mlinhasporpagina As Integer
    Public Property linhasporpagina() As Integer
        Get
            Return mlinhasporpagina
        End Get
        Set(ByVal value As Integer)
            mlinhasporpagina= value
        End Set
    End Property

    ''' <summary>
    ''' c1 to c6 are Integer columns handled like the other Integer fields. Buscar, Gravar and
    ''' Editar all place c5 and c6 after largurapapel rather than after c4, and the INSERT column
    ''' list must stay in the same order as its VALUES list.
    ''' </summary>
    Private mc1 As Integer
    Public Property c1() As Integer
        Get
            Return mc1
        End Get
        Set(ByVal value As Integer)
            mc1= value
        End Set
    End Property

    Private mc2 As Integer
    Public Property c2() As Integer
        Get
            Return mc2
        End Get
        Set(ByVal value As Integer)
            mc2= value
        End Set
    End Property

    Private mc3 As Integer
    Public Property c3() As Integer
        Get
            Return mc3
        End Get
        Set(ByVal value As Integer)
            mc3= value
        End Set
    End Property

    Private mc4 As Integer
    Public Property c4() As Integer
        Get
            Return mc4
        End Get
        Set(ByVal value As Integer)
            mc4= value
        End Set
    End Property

    Private muso As Integer
    Public Property uso() As Integer
        Get
            Return muso
        End Get
        Set(ByVal value As Integer)
            muso= value
        End Set
    End Property

    Private malturapapel As Decimal
    Public Property alturapapel() As Decimal
        Get
            Return malturapapel
        End Get
        Set(ByVal value As Decimal)
            malturapapel= value
        End Set
    End Property

    Private mlargurapapel As Decimal
    Public Property largurapapel() As Decimal
        Get
            Return mlargurapapel
        End Get
        Set(ByVal value As Decimal)
            mlargurapapel= value
        End Set
    End Property

    Private mc5 As Integer
    Public Property c5() As Integer
        Get
            Return mc5
        End Get
        Set(ByVal value As Integer)
            mc5= value
        End Set
    End Property

    Private mc6 As Integer
    Public Property c6() As Integer
        Get
            Return mc6
        End Get
        Set(ByVal value As Integer)
            mc6= value
        End Set
    End Property

    ''' <summary>
    ''' nf1 to nf6 are String columns stored the same way as descricao. Quotes are stripped, the
    ''' rest is escaped and wrapped in single quotes, and Nothing is written as ''.
    ''' </summary>
    Private mnf1 As String
    Public Property nf1() As String
        Get
            Return mnf1
        End Get
        Set(ByVal value As String)
            mnf1= value
        End Set
    End Property

    Private mnf2 As String
    Public Property nf2() As String
        Get
            Return mnf2
        End Get
        Set(ByVal value As String)
            mnf2= value
        End Set
    End Property

    Private mnf3 As String
    Public Property nf3() As String
        Get
            Return mnf3
        End Get
        Set(ByVal value As String)
            mnf3= value
        End Set
    End Property

    Private mnf4 As String
    Public Property nf4() As String
        Get
            Return mnf4
        End Get
        Set(ByVal value As String)
            mnf4= value
        End Set
    End Property

    Private mnf5 As String
    Public Property nf5() As String
        Get
            Return mnf5
        End Get
        Set(ByVal value As String)
            mnf5= value
        End Set
    End Property

    Private mnf6 As String
    Public Property nf6() As String
        Get
            Return mnf6
        End Get
        Set(ByVal value As String)
            mnf6= value
        End Set
    End Property

    ''' <summary>
    ''' tf1 to tf6 are Decimal columns and go through the same FormatoDecimalSql path as the
    ''' margins.
    ''' </summary>
    Private mtf1 As Decimal
    Public Property tf1() As Decimal
        Get
            Return mtf1
        End Get
        Set(ByVal value As Decimal)
            mtf1= value
        End Set
    End Property

    Private mtf2 As Decimal
    Public Property tf2() As Decimal
        Get
            Return mtf2
        End Get
        Set(ByVal value As Decimal)
            mtf2= value
        End Set
    End Property

    Private mtf3 As Decimal
    Public Property tf3() As Decimal
        Get
            Return mtf3
        End Get
        Set(ByVal value As Decimal)
            mtf3= value
        End Set
    End Property

    Private mtf4 As Decimal
    Public Property tf4() As Decimal
        Get
            Return mtf4
        End Get
        Set(ByVal value As Decimal)
            mtf4= value
        End Set
    End Property

    Private mtf5 As Decimal
    Public Property tf5() As Decimal
        Get
            Return mtf5
        End Get
        Set(ByVal value As Decimal)
            mtf5= value
        End Set
    End Property

    Private mtf6 As Decimal
    Public Property tf6() As Decimal
        Get
            Return mtf6
        End Get
        Set(ByVal value As Decimal)
            mtf6= value
        End Set
    End Property

    ''' <summary>
    ''' bf1 to bf6 are Integer columns and are the last six values in both the INSERT and the
    ''' UPDATE.
    ''' </summary>
    Private mbf1 As Integer
    Public Property bf1() As Integer
        Get
            Return mbf1
        End Get
        Set(ByVal value As Integer)
            mbf1= value
        End Set
    End Property

    Private mbf2 As Integer
    Public Property bf2() As Integer
        Get
            Return mbf2
        End Get
        Set(ByVal value As Integer)
            mbf2= value
        End Set
    End Property

    Private mbf3 As Integer
    Public Property bf3() As Integer
        Get
            Return mbf3
        End Get
        Set(ByVal value As Integer)
            mbf3= value
        End Set
    End Property

    Private mbf4 As Integer
    Public Property bf4() As Integer
        Get
            Return mbf4
        End Get
        Set(ByVal value As Integer)
            mbf4= value
        End Set
    End Property

    Private mbf5 As Integer
    Public Property bf5() As Integer
        Get
            Return mbf5
        End Get
        Set(ByVal value As Integer)
            mbf5= value
        End Set
    End Property

    Private mbf6 As Integer
    Public Property bf6() As Integer
        Get
            Return mbf6
        End Get
        Set(ByVal value As Integer)
            mbf6= value
        End Set
    End Property

    ''' <summary>
    ''' Row count of the last Buscar or Buscar2 query, held as a Double. It is 0 when nothing
    ''' matched. It is the only field those methods set on every call, so callers should check it
    ''' before relying on the other properties.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Returns the highest idetiqueta currently in the table, not the next free one. The query
    ''' sorts descending and keeps one row, so with keys 3, 7 and 12 it returns 12.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim strsqlcod As String
        strsqlcod = "Select idetiqueta From jalnenex.tbetiquetas2 order by idetiqueta desc limit 1"
        Dim objdadoscod As New clsDados
        ' RetornarIdNumerico runs the query and returns a number; the check below decides what
        ' happens when that number is 0.
        Dim inresultado As Integer = objdadoscod.RetornarIdNumerico(strsqlcod)
        ' A result of 0 is replaced by 1, so the method never returns 0. A table whose only key is
        ' 0 gives the same answer, 1.
        If inresultado = 0 Then
            inresultado = 1
        End If
        BuscarCod = inresultado
    End Function

    ''' <summary>
    ''' Loads the first row whose column named by Campo equals ValorAProcurar into the properties.
    ''' ValorAProcurar must not be Nothing, because GetType is called on it first. The column name
    ''' goes through NomeColuna. Only String and Char values are quoted and escaped; any other value
    ''' is concatenated as its default text, so Buscar("idetiqueta", 5) builds Where `idetiqueta`=5.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim strsql As String
        Dim Tipo As Type = ValorAProcurar.GetType()
        ' The test compares full type names, so only System.String and System.Char are quoted.
        ' Integer, Decimal and every other type go into the statement unquoted, in whatever text &
        ' produces for them.
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            strsql = "Select * From jalnenex.tbetiquetas2 Where " & NomeColuna(Campo) & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(ValorAProcurar)) & "'"
        Else
            ' & converts the value with Visual Basic's string conversion, which follows the
            ' current culture for non-integer numbers.
            strsql = "Select * From jalnenex.tbetiquetas2 Where " & NomeColuna(Campo) & "=" & ValorAProcurar & ""
        End If
        Dim objDados As New clsDados
        ' Tables(0) is read without a check, so RetornarDataSet must return a DataSet holding at
        ' least one table, even when no row matches.
        Dim Ds As Data.DataSet = objDados.RetornarDataSet(strsql)
        ' NumRegistros is set before the row check. A search with no match leaves it at 0 while
        ' every other property keeps whatever it held before.
        Me.NumRegistros = Ds.Tables(0).Rows.Count
        ' Only row 0 is read, even when several rows match. The query sets no order, so which of
        ' those rows comes first is not fixed.
        If Me.NumRegistros > 0 Then

            ' Each column is copied only when it is not DBNull. A NULL column leaves its property
            ' unchanged rather than resetting it, so reusing one instance for several searches can
            ' leave values from an earlier row in place.
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idetiqueta")) Then
                ' Columns are looked up by name, so every name read here must exist in the result
                ' of Select *. DataRow throws an ArgumentException for an unknown column name.
                Me.idetiqueta = CType(Ds.Tables(0).Rows(0)("idetiqueta"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("descricao")) Then
                Me.descricao = CType(Ds.Tables(0).Rows(0)("descricao"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("margemsuperior")) Then
                ' CType converts the boxed database value. A value that cannot become a Decimal
                ' throws InvalidCastException and stops the load part-way, with the properties
                ' before it already assigned.
                Me.margemsuperior = CType(Ds.Tables(0).Rows(0)("margemsuperior"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("margemlateral")) Then
                Me.margemlateral = CType(Ds.Tables(0).Rows(0)("margemlateral"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("distanciavertical")) Then
                Me.distanciavertical = CType(Ds.Tables(0).Rows(0)("distanciavertical"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("distanciahorizontal")) Then
                Me.distanciahorizontal = CType(Ds.Tables(0).Rows(0)("distanciahorizontal"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("alturadaetiqueta")) Then
                Me.alturadaetiqueta = CType(Ds.Tables(0).Rows(0)("alturadaetiqueta"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("larguradaetiqueta")) Then
                Me.larguradaetiqueta = CType(Ds.Tables(0).Rows(0)("larguradaetiqueta"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("alturacb")) Then
                Me.alturacb = CType(Ds.Tables(0).Rows(0)("alturacb"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("larguracb")) Then
                Me.larguracb = CType(Ds.Tables(0).Rows(0)("larguracb"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("etiquetaporlinha")) Then
                ' Integer columns are narrowed with CType. A stored value outside the Integer
                ' range throws OverflowException and leaves the remaining properties unloaded.
                Me.etiquetaporlinha = CType(Ds.Tables(0).Rows(0)("etiquetaporlinha"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("linhasporpagina")) Then
                Me.linhasporpagina = CType(Ds.Tables(0).Rows(0)("linhasporpagina"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c1")) Then
                Me.c1 = CType(Ds.Tables(0).Rows(0)("c1"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c2")) Then
                Me.c2 = CType(Ds.Tables(0).Rows(0)("c2"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c3")) Then
                Me.c3 = CType(Ds.Tables(0).Rows(0)("c3"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c4")) Then
                Me.c4 = CType(Ds.Tables(0).Rows(0)("c4"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("uso")) Then
                Me.uso = CType(Ds.Tables(0).Rows(0)("uso"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("alturapapel")) Then
                Me.alturapapel = CType(Ds.Tables(0).Rows(0)("alturapapel"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("largurapapel")) Then
                Me.largurapapel = CType(Ds.Tables(0).Rows(0)("largurapapel"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c5")) Then
                Me.c5 = CType(Ds.Tables(0).Rows(0)("c5"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c6")) Then
                Me.c6 = CType(Ds.Tables(0).Rows(0)("c6"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf1")) Then
                ' String values come back as stored. EscapeString only shaped the SQL literal when
                ' the row was written and did not change the stored text.
                Me.nf1 = CType(Ds.Tables(0).Rows(0)("nf1"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf2")) Then
                Me.nf2 = CType(Ds.Tables(0).Rows(0)("nf2"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf3")) Then
                Me.nf3 = CType(Ds.Tables(0).Rows(0)("nf3"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf4")) Then
                Me.nf4 = CType(Ds.Tables(0).Rows(0)("nf4"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf5")) Then
                Me.nf5 = CType(Ds.Tables(0).Rows(0)("nf5"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf6")) Then
                Me.nf6 = CType(Ds.Tables(0).Rows(0)("nf6"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf1")) Then
                Me.tf1 = CType(Ds.Tables(0).Rows(0)("tf1"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf2")) Then
                Me.tf2 = CType(Ds.Tables(0).Rows(0)("tf2"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf3")) Then
                Me.tf3 = CType(Ds.Tables(0).Rows(0)("tf3"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf4")) Then
                Me.tf4 = CType(Ds.Tables(0).Rows(0)("tf4"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf5")) Then
                Me.tf5 = CType(Ds.Tables(0).Rows(0)("tf5"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf6")) Then
                Me.tf6 = CType(Ds.Tables(0).Rows(0)("tf6"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf1")) Then
                Me.bf1 = CType(Ds.Tables(0).Rows(0)("bf1"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf2")) Then
                Me.bf2 = CType(Ds.Tables(0).Rows(0)("bf2"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf3")) Then
                Me.bf3 = CType(Ds.Tables(0).Rows(0)("bf3"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf4")) Then
                Me.bf4 = CType(Ds.Tables(0).Rows(0)("bf4"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf5")) Then
                Me.bf5 = CType(Ds.Tables(0).Rows(0)("bf5"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf6")) Then
                Me.bf6 = CType(Ds.Tables(0).Rows(0)("bf6"), Integer)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same load as Buscar, with an extra condition idetiqueta = 'pIdPk' that restricts the match
    ''' to one key. pIdPk is passed as escaped, quoted text. For example, Buscar2("descricao", "A4",
    ''' "3") builds Where `descricao`='A4' and idetiqueta = '3'.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)
        Dim strsql As String
        Dim Tipo As Type = ValorAProcurar.GetType()
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            strsql = "Select * From jalnenex.tbetiquetas2 Where " & NomeColuna(Campo) & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(ValorAProcurar)) & "' and idetiqueta = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(pIdPk) & "' "
        Else
            ' In the non-string branch the value is again concatenated unquoted; the id condition
            ' is appended the same way as in the string branch.
            strsql = "Select * From jalnenex.tbetiquetas2 Where " & NomeColuna(Campo) & "=" & ValorAProcurar & "  and idetiqueta = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(pIdPk) & "' "
        End If
        Dim objDados As New clsDados
        Dim Ds As Data.DataSet = objDados.RetornarDataSet(strsql)
        ' As in Buscar, the count is stored first, and a zero count leaves the other properties
        ' untouched. That includes idetiqueta, so a failed match keeps the key of a previously
        ' loaded row, and a following Editar or Excluir acts on that row.
        Me.NumRegistros = Ds.Tables(0).Rows.Count
        If Me.NumRegistros > 0 Then

            ' The column reads below mirror Buscar one for one. A column added to the table has to
            ' be added here, in Buscar, in Gravar and in Editar.
            If Not IsDBNull(Ds.Tables(0).Rows(0)("idetiqueta")) Then
                Me.idetiqueta = CType(Ds.Tables(0).Rows(0)("idetiqueta"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("descricao")) Then
                Me.descricao = CType(Ds.Tables(0).Rows(0)("descricao"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("margemsuperior")) Then
                Me.margemsuperior = CType(Ds.Tables(0).Rows(0)("margemsuperior"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("margemlateral")) Then
                Me.margemlateral = CType(Ds.Tables(0).Rows(0)("margemlateral"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("distanciavertical")) Then
                Me.distanciavertical = CType(Ds.Tables(0).Rows(0)("distanciavertical"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("distanciahorizontal")) Then
                Me.distanciahorizontal = CType(Ds.Tables(0).Rows(0)("distanciahorizontal"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("alturadaetiqueta")) Then
                Me.alturadaetiqueta = CType(Ds.Tables(0).Rows(0)("alturadaetiqueta"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("larguradaetiqueta")) Then
                Me.larguradaetiqueta = CType(Ds.Tables(0).Rows(0)("larguradaetiqueta"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("alturacb")) Then
                Me.alturacb = CType(Ds.Tables(0).Rows(0)("alturacb"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("larguracb")) Then
                Me.larguracb = CType(Ds.Tables(0).Rows(0)("larguracb"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("etiquetaporlinha")) Then
                Me.etiquetaporlinha = CType(Ds.Tables(0).Rows(0)("etiquetaporlinha"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("linhasporpagina")) Then
                Me.linhasporpagina = CType(Ds.Tables(0).Rows(0)("linhasporpagina"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c1")) Then
                Me.c1 = CType(Ds.Tables(0).Rows(0)("c1"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c2")) Then
                Me.c2 = CType(Ds.Tables(0).Rows(0)("c2"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c3")) Then
                Me.c3 = CType(Ds.Tables(0).Rows(0)("c3"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c4")) Then
                Me.c4 = CType(Ds.Tables(0).Rows(0)("c4"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("uso")) Then
                Me.uso = CType(Ds.Tables(0).Rows(0)("uso"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("alturapapel")) Then
                Me.alturapapel = CType(Ds.Tables(0).Rows(0)("alturapapel"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("largurapapel")) Then
                Me.largurapapel = CType(Ds.Tables(0).Rows(0)("largurapapel"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c5")) Then
                Me.c5 = CType(Ds.Tables(0).Rows(0)("c5"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("c6")) Then
                Me.c6 = CType(Ds.Tables(0).Rows(0)("c6"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf1")) Then
                Me.nf1 = CType(Ds.Tables(0).Rows(0)("nf1"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf2")) Then
                Me.nf2 = CType(Ds.Tables(0).Rows(0)("nf2"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf3")) Then
                Me.nf3 = CType(Ds.Tables(0).Rows(0)("nf3"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf4")) Then
                Me.nf4 = CType(Ds.Tables(0).Rows(0)("nf4"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf5")) Then
                Me.nf5 = CType(Ds.Tables(0).Rows(0)("nf5"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("nf6")) Then
                Me.nf6 = CType(Ds.Tables(0).Rows(0)("nf6"), String)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf1")) Then
                Me.tf1 = CType(Ds.Tables(0).Rows(0)("tf1"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf2")) Then
                Me.tf2 = CType(Ds.Tables(0).Rows(0)("tf2"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf3")) Then
                Me.tf3 = CType(Ds.Tables(0).Rows(0)("tf3"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf4")) Then
                Me.tf4 = CType(Ds.Tables(0).Rows(0)("tf4"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf5")) Then
                Me.tf5 = CType(Ds.Tables(0).Rows(0)("tf5"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("tf6")) Then
                Me.tf6 = CType(Ds.Tables(0).Rows(0)("tf6"), Decimal)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf1")) Then
                Me.bf1 = CType(Ds.Tables(0).Rows(0)("bf1"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf2")) Then
                Me.bf2 = CType(Ds.Tables(0).Rows(0)("bf2"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf3")) Then
                Me.bf3 = CType(Ds.Tables(0).Rows(0)("bf3"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf4")) Then
                Me.bf4 = CType(Ds.Tables(0).Rows(0)("bf4"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf5")) Then
                Me.bf5 = CType(Ds.Tables(0).Rows(0)("bf5"), Integer)
            End If

            If Not IsDBNull(Ds.Tables(0).Rows(0)("bf6")) Then
                Me.bf6 = CType(Ds.Tables(0).Rows(0)("bf6"), Integer)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Inserts the current field values as a new row and returns the key reported for it. The
    ''' statement is a fixed column list without idetiqueta, followed by VALUES in the same order.
    ''' Adding, removing or reordering a column means changing both lists together. The returned key
    ''' is not stored in idetiqueta.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim strsql As New System.Text.StringBuilder
        ' idetiqueta is absent from the column list. The table must generate it, because
        ' last_insert_id() is read afterwards to learn it.
        strsql.Append("insert into jalnenex.tbetiquetas2 ")
        strsql.Append(" (")
        strsql.Append("descricao")
        strsql.Append(", ")
        strsql.Append("margemsuperior")
        strsql.Append(", ")
        strsql.Append("margemlateral")
        strsql.Append(", ")
        strsql.Append("distanciavertical")
        strsql.Append(", ")
        strsql.Append("distanciahorizontal")
        strsql.Append(", ")
        strsql.Append("alturadaetiqueta")
        strsql.Append(", ")
        strsql.Append("larguradaetiqueta")
        strsql.Append(", ")
        strsql.Append("alturacb")
        strsql.Append(", ")
        strsql.Append("larguracb")
        strsql.Append(", ")
        strsql.Append("etiquetaporlinha")
        strsql.Append(", ")
        strsql.Append("linhasporpagina")
        strsql.Append(", ")
        strsql.Append("c1")
        strsql.Append(", ")
        strsql.Append("c2")
        strsql.Append(", ")
        strsql.Append("c3")
        strsql.Append(", ")
        strsql.Append("c4")
        strsql.Append(", ")
        strsql.Append("uso")
        strsql.Append(", ")
        strsql.Append("alturapapel")
        strsql.Append(", ")
        strsql.Append("largurapapel")
        strsql.Append(", ")
        strsql.Append("c5")
        strsql.Append(", ")
        strsql.Append("c6")
        strsql.Append(", ")
        strsql.Append("nf1")
        strsql.Append(", ")
        strsql.Append("nf2")
        strsql.Append(", ")
        strsql.Append("nf3")
        strsql.Append(", ")
        strsql.Append("nf4")
        strsql.Append(", ")
        strsql.Append("nf5")
        strsql.Append(", ")
        strsql.Append("nf6")
        strsql.Append(", ")
        strsql.Append("tf1")
        strsql.Append(", ")
        strsql.Append("tf2")
        strsql.Append(", ")
        strsql.Append("tf3")
        strsql.Append(", ")
        strsql.Append("tf4")
        strsql.Append(", ")
        strsql.Append("tf5")
        strsql.Append(", ")
        strsql.Append("tf6")
        strsql.Append(", ")
        strsql.Append("bf1")
        strsql.Append(", ")
        strsql.Append("bf2")
        strsql.Append(", ")
        strsql.Append("bf3")
        strsql.Append(", ")
        strsql.Append("bf4")
        strsql.Append(", ")
        strsql.Append("bf5")
        strsql.Append(", ")
        strsql.Append("bf6")
        strsql.Append(") ")
        strsql.Append(" VALUES (")
        ' Single quotes are removed outright before EscapeString, so they never reach the
        ' database. & "" turns a Nothing result from Replace into an empty string, which gives ''
        ' for an unset description.
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mdescricao, "'", "") & "") & "'")
        strsql.Append(", ")
        ' ToString uses the current culture. FormatoDecimalSql receives that text, and its result
        ' is appended without quotes, so it has to be a valid SQL number by itself.
        Dim strmargemsuperior As String = mmargemsuperior.ToString
        strmargemsuperior = modJalnenex.FormatoDecimalSql(strmargemsuperior)
        strsql.Append("" & strmargemsuperior & "")
        strsql.Append(", ")
        Dim strmargemlateral As String = mmargemlateral.ToString
        strmargemlateral = modJalnenex.FormatoDecimalSql(strmargemlateral)
        strsql.Append("" & strmargemlateral & "")
        strsql.Append(", ")
        Dim strdistanciavertical As String = mdistanciavertical.ToString
        strdistanciavertical = modJalnenex.FormatoDecimalSql(strdistanciavertical)
        strsql.Append("" & strdistanciavertical & "")
        strsql.Append(", ")
        Dim strdistanciahorizontal As String = mdistanciahorizontal.ToString
        strdistanciahorizontal = modJalnenex.FormatoDecimalSql(strdistanciahorizontal)
        strsql.Append("" & strdistanciahorizontal & "")
        strsql.Append(", ")
        Dim stralturadaetiqueta As String = malturadaetiqueta.ToString
        stralturadaetiqueta = modJalnenex.FormatoDecimalSql(stralturadaetiqueta)
        strsql.Append("" & stralturadaetiqueta & "")
        strsql.Append(", ")
        Dim strlarguradaetiqueta As String = mlarguradaetiqueta.ToString
        strlarguradaetiqueta = modJalnenex.FormatoDecimalSql(strlarguradaetiqueta)
        strsql.Append("" & strlarguradaetiqueta & "")
        strsql.Append(", ")
        Dim stralturacb As String = malturacb.ToString
        stralturacb = modJalnenex.FormatoDecimalSql(stralturacb)
        strsql.Append("" & stralturacb & "")
        strsql.Append(", ")
        Dim strlarguracb As String = mlarguracb.ToString
        strlarguracb = modJalnenex.FormatoDecimalSql(strlarguracb)
        strsql.Append("" & strlarguracb & "")
        strsql.Append(", ")
        ' Integer fields need no helper, because an Integer's default text has no decimal
        ' separator: 12 is appended as 12.
        strsql.Append("" & metiquetaporlinha & "")
        strsql.Append(", ")
        strsql.Append("" & mlinhasporpagina & "")
        strsql.Append(", ")
        strsql.Append("" & mc1 & "")
        strsql.Append(", ")
        strsql.Append("" & mc2 & "")
        strsql.Append(", ")
        strsql.Append("" & mc3 & "")
        strsql.Append(", ")
        strsql.Append("" & mc4 & "")
        strsql.Append(", ")
        strsql.Append("" & muso & "")
        strsql.Append(", ")
        Dim stralturapapel As String = malturapapel.ToString
        stralturapapel = modJalnenex.FormatoDecimalSql(stralturapapel)
        strsql.Append("" & stralturapapel & "")
        strsql.Append(", ")
        Dim strlargurapapel As String = mlargurapapel.ToString
        strlargurapapel = modJalnenex.FormatoDecimalSql(strlargurapapel)
        strsql.Append("" & strlargurapapel & "")
        strsql.Append(", ")
        strsql.Append("" & mc5 & "")
        strsql.Append(", ")
        strsql.Append("" & mc6 & "")
        strsql.Append(", ")
        ' nf1 to nf6 use the same strip, escape and quote sequence as descricao, including '' for
        ' Nothing.
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf1, "'", "") & "") & "'")
        strsql.Append(", ")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf2, "'", "") & "") & "'")
        strsql.Append(", ")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf3, "'", "") & "") & "'")
        strsql.Append(", ")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf4, "'", "") & "") & "'")
        strsql.Append(", ")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf5, "'", "") & "") & "'")
        strsql.Append(", ")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf6, "'", "") & "") & "'")
        strsql.Append(", ")
        Dim strtf1 As String = mtf1.ToString
        strtf1 = modJalnenex.FormatoDecimalSql(strtf1)
        strsql.Append("" & strtf1 & "")
        strsql.Append(", ")
        Dim strtf2 As String = mtf2.ToString
        strtf2 = modJalnenex.FormatoDecimalSql(strtf2)
        strsql.Append("" & strtf2 & "")
        strsql.Append(", ")
        Dim strtf3 As String = mtf3.ToString
        strtf3 = modJalnenex.FormatoDecimalSql(strtf3)
        strsql.Append("" & strtf3 & "")
        strsql.Append(", ")
        Dim strtf4 As String = mtf4.ToString
        strtf4 = modJalnenex.FormatoDecimalSql(strtf4)
        strsql.Append("" & strtf4 & "")
        strsql.Append(", ")
        Dim strtf5 As String = mtf5.ToString
        strtf5 = modJalnenex.FormatoDecimalSql(strtf5)
        strsql.Append("" & strtf5 & "")
        strsql.Append(", ")
        Dim strtf6 As String = mtf6.ToString
        strtf6 = modJalnenex.FormatoDecimalSql(strtf6)
        strsql.Append("" & strtf6 & "")
        strsql.Append(", ")
        strsql.Append("" & mbf1 & "")
        strsql.Append(", ")
        strsql.Append("" & mbf2 & "")
        strsql.Append(", ")
        strsql.Append("" & mbf3 & "")
        strsql.Append(", ")
        strsql.Append("" & mbf4 & "")
        strsql.Append(", ")
        strsql.Append("" & mbf5 & "")
        strsql.Append(", ")
        strsql.Append("" & mbf6 & "")
        ' The statement ends with a semicolon and is handed to ExecutarComando as a single command
        ' string.
        strsql.Append(");")
        Dim objDados As New clsDados
        objDados.ExecutarComando(strsql.ToString)
        ' last_insert_id() is read with a second query through the same clsDados object. MySQL
        ' tracks that value per connection, so it is the key of this insert only when both calls
        ' share a connection.
        Dim Ds As Data.DataSet = objDados.RetornarDataSet("Select last_insert_id()")
        ' CType narrows the value to Integer and throws OverflowException if the key is above
        ' Integer.MaxValue (2147483647).
        Dim Resultado as integer = CType(Ds.Tables(0).Rows(0).Item(0), Integer)
        ' This only drops the local DataSet reference; Resultado already holds the Integer that is
        ' returned.
        Ds = nothing
        Return Resultado
    End Function

    ''' <summary>
    ''' Overwrites every column of the row whose idetiqueta equals the current field, using the same
    ''' formatting as Gravar for each type. Fields never loaded or set are written as their defaults
    ''' (0 or ''), so Editar on a partly filled instance replaces the other columns with those
    ''' defaults. The method does not read back how many rows were affected.
    ''' </summary>
    Public Sub Editar()
        Dim strsql As New System.Text.StringBuilder
        strsql.Append("Update jalnenex.tbetiquetas2 ")
        strsql.Append("set ")
        strsql.Append("descricao=")
        ' descricao and nf1 to nf6 lose their single quotes here exactly as in Gravar, so a
        ' load-then-Editar cycle also strips any quotes that reached the table by other means.
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mdescricao, "'", "") & "") & "'")
        strsql.Append(", ")
        ' Each Decimal goes through ToString and FormatoDecimalSql before its column= prefix is
        ' appended, the same path Gravar uses.
        Dim strmargemsuperior As String = mmargemsuperior.ToString
        strmargemsuperior = modJalnenex.FormatoDecimalSql(strmargemsuperior)
        strsql.Append("margemsuperior=")
        strsql.Append("" & strmargemsuperior & "")
        strsql.Append(", ")
        Dim strmargemlateral As String = mmargemlateral.ToString
        strmargemlateral = modJalnenex.FormatoDecimalSql(strmargemlateral)
        strsql.Append("margemlateral=")
        strsql.Append("" & strmargemlateral & "")
        strsql.Append(", ")
        Dim strdistanciavertical As String = mdistanciavertical.ToString
        strdistanciavertical = modJalnenex.FormatoDecimalSql(strdistanciavertical)
        strsql.Append("distanciavertical=")
        strsql.Append("" & strdistanciavertical & "")
        strsql.Append(", ")
        Dim strdistanciahorizontal As String = mdistanciahorizontal.ToString
        strdistanciahorizontal = modJalnenex.FormatoDecimalSql(strdistanciahorizontal)
        strsql.Append("distanciahorizontal=")
        strsql.Append("" & strdistanciahorizontal & "")
        strsql.Append(", ")
        Dim stralturadaetiqueta As String = malturadaetiqueta.ToString
        stralturadaetiqueta = modJalnenex.FormatoDecimalSql(stralturadaetiqueta)
        strsql.Append("alturadaetiqueta=")
        strsql.Append("" & stralturadaetiqueta & "")
        strsql.Append(", ")
        Dim strlarguradaetiqueta As String = mlarguradaetiqueta.ToString
        strlarguradaetiqueta = modJalnenex.FormatoDecimalSql(strlarguradaetiqueta)
        strsql.Append("larguradaetiqueta=")
        strsql.Append("" & strlarguradaetiqueta & "")
        strsql.Append(", ")
        Dim stralturacb As String = malturacb.ToString
        stralturacb = modJalnenex.FormatoDecimalSql(stralturacb)
        strsql.Append("alturacb=")
        strsql.Append("" & stralturacb & "")
        strsql.Append(", ")
        Dim strlarguracb As String = mlarguracb.ToString
        strlarguracb = modJalnenex.FormatoDecimalSql(strlarguracb)
        strsql.Append("larguracb=")
        strsql.Append("" & strlarguracb & "")
        strsql.Append(", ")
        strsql.Append("etiquetaporlinha=")
        strsql.Append("" & metiquetaporlinha & "")
        strsql.Append(", ")
        strsql.Append("linhasporpagina=")
        strsql.Append("" & mlinhasporpagina & "")
        strsql.Append(", ")
        strsql.Append("c1=")
        strsql.Append("" & mc1 & "")
        strsql.Append(", ")
        strsql.Append("c2=")
        strsql.Append("" & mc2 & "")
        strsql.Append(", ")
        strsql.Append("c3=")
        strsql.Append("" & mc3 & "")
        strsql.Append(", ")
        strsql.Append("c4=")
        strsql.Append("" & mc4 & "")
        strsql.Append(", ")
        strsql.Append("uso=")
        strsql.Append("" & muso & "")
        strsql.Append(", ")
        Dim stralturapapel As String = malturapapel.ToString
        stralturapapel = modJalnenex.FormatoDecimalSql(stralturapapel)
        strsql.Append("alturapapel=")
        strsql.Append("" & stralturapapel & "")
        strsql.Append(", ")
        Dim strlargurapapel As String = mlargurapapel.ToString
        strlargurapapel = modJalnenex.FormatoDecimalSql(strlargurapapel)
        strsql.Append("largurapapel=")
        strsql.Append("" & strlargurapapel & "")
        strsql.Append(", ")
        strsql.Append("c5=")
        strsql.Append("" & mc5 & "")
        strsql.Append(", ")
        strsql.Append("c6=")
        strsql.Append("" & mc6 & "")
        strsql.Append(", ")
        strsql.Append("nf1=")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf1, "'", "") & "") & "'")
        strsql.Append(", ")
        strsql.Append("nf2=")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf2, "'", "") & "") & "'")
        strsql.Append(", ")
        strsql.Append("nf3=")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf3, "'", "") & "") & "'")
        strsql.Append(", ")
        strsql.Append("nf4=")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf4, "'", "") & "") & "'")
        strsql.Append(", ")
        strsql.Append("nf5=")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf5, "'", "") & "") & "'")
        strsql.Append(", ")
        strsql.Append("nf6=")
        strsql.Append("'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Replace(mnf6, "'", "") & "") & "'")
        strsql.Append(", ")
        Dim strtf1 As String = mtf1.ToString
        strtf1 = modJalnenex.FormatoDecimalSql(strtf1)
        strsql.Append("tf1=")
        strsql.Append("" & strtf1 & "")
        strsql.Append(", ")
        Dim strtf2 As String = mtf2.ToString
        strtf2 = modJalnenex.FormatoDecimalSql(strtf2)
        strsql.Append("tf2=")
        strsql.Append("" & strtf2 & "")
        strsql.Append(", ")
        Dim strtf3 As String = mtf3.ToString
        strtf3 = modJalnenex.FormatoDecimalSql(strtf3)
        strsql.Append("tf3=")
        strsql.Append("" & strtf3 & "")
        strsql.Append(", ")
        Dim strtf4 As String = mtf4.ToString
        strtf4 = modJalnenex.FormatoDecimalSql(strtf4)
        strsql.Append("tf4=")
        strsql.Append("" & strtf4 & "")
        strsql.Append(", ")
        Dim strtf5 As String = mtf5.ToString
        strtf5 = modJalnenex.FormatoDecimalSql(strtf5)
        strsql.Append("tf5=")
        strsql.Append("" & strtf5 & "")
        strsql.Append(", ")
        Dim strtf6 As String = mtf6.ToString
        strtf6 = modJalnenex.FormatoDecimalSql(strtf6)
        strsql.Append("tf6=")
        strsql.Append("" & strtf6 & "")
        strsql.Append(", ")
        strsql.Append("bf1=")
        strsql.Append("" & mbf1 & "")
        strsql.Append(", ")
        strsql.Append("bf2=")
        strsql.Append("" & mbf2 & "")
        strsql.Append(", ")
        strsql.Append("bf3=")
        strsql.Append("" & mbf3 & "")
        strsql.Append(", ")
        strsql.Append("bf4=")
        strsql.Append("" & mbf4 & "")
        strsql.Append(", ")
        strsql.Append("bf5=")
        strsql.Append("" & mbf5 & "")
        strsql.Append(", ")
        ' bf6 is the last assignment, so no comma follows it before the WHERE clause. Appending a
        ' column after it means adding the comma here.
        strsql.Append("bf6=")
        strsql.Append("" & mbf6 & "")
        ' The key is appended as a bare number from midetiqueta: idetiqueta 9 gives where
        ' idetiqueta=9;. A fresh instance has 0 here.
        strsql.Append(" where idetiqueta=")
        strsql.Append(midetiqueta & ";")
        ' The UPDATE runs as one command; a new clsDados is created for it, as in the other
        ' methods.
        Dim objdados As New clsDados
        objdados.ExecutarComando(strsql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the row whose idetiqueta equals the current field value. The instance keeps its
    ''' properties afterwards, so a later Gravar inserts them again as a new row with a new key.
    ''' </summary>
    Public Sub Excluir()
        Dim strsql As New System.Text.StringBuilder
        strsql.Append("Delete From jalnenex.tbetiquetas2 ")
        strsql.Append(" where idetiqueta=")
        strsql.Append(midetiqueta & ";")
        Dim objdados As New clsDados
        objdados.ExecutarComando(strsql.ToString)
    End Sub

    ''' <summary>
    ''' Quotes a column name for MySQL by wrapping it in backticks and doubling any backtick inside:
    ''' c`1 becomes `c``1`, which is read as one identifier. Buscar and Buscar2 are its only callers
    ''' in this class.
    ''' </summary>
    Private Shared Function NomeColuna(ByVal Campo As String) As String
        Return "`" & Replace(Campo, "`", "``") & "`"
    End Function

    ''' <summary>
    ''' Returns every row matching a condition built from three text pieces, without filling any
    ''' property. Campo, Parametro and Valor are placed verbatim with one space between them, so the
    ''' caller supplies the operator and any quoting. Pesquisar("descricao", "like", "'%A4%'") gives
    ''' Select * From jalnenex.tbetiquetas2 where descricao like '%A4%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, Optional tipo As String = "") As Data.DataSet
        Dim strsql As New System.Text.StringBuilder
        strsql.Append("Select * From jalnenex.tbetiquetas2 ")
        strsql.Append("where " & Campo & " ")
        strsql.Append(Parametro & " ")
        strsql.Append(Valor)
        Dim srtsqlpesq As String = strsql.ToString()
        Dim objdados As New clsDados
        ' The DataSet is returned as it comes back. The caller reads its first table for the rows,
        ' and this instance's properties stay unchanged.
        Dim ds As Data.DataSet = objdados.RetornarDataSet(srtsqlpesq)
        Return ds
    End Function

    ''' <summary>
    ''' Same as Pesquisar plus a LIMIT clause: with pLinhas = 20 the statement ends in limit 20, and
    ''' with 0 MySQL returns an empty result. No ORDER BY is added, so the server decides which rows
    ''' fall inside the limit.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As Data.DataSet
        Dim strsql As New System.Text.StringBuilder
        strsql.Append("Select * From jalnenex.tbetiquetas2 ")
        strsql.Append("where " & Campo & " ")
        strsql.Append(Parametro & " ")
        strsql.Append(Valor)
        ' pLinhas is appended as an Integer literal after Valor, so Valor must not already end in
        ' its own LIMIT clause.
        strsql.Append(" limit " & pLinhas & " ")
        Dim srtsqlpesq As String = strsql.ToString()
        Dim objdados As New clsDados
        Dim ds As Data.DataSet = objdados.RetornarDataSet(srtsqlpesq)
        Return ds
    End Function

End Class
