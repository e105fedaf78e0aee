''' <summary>
''' Maps one row of the tbetiquetas2 table, in the schema named by vNomeEsquemaWeb, onto private
''' fields that are exposed as read-write properties, and moves those values to and from the
''' database through clsDados. Buscar and Buscar2 run a SELECT, copy the first row's non-null
''' columns into the properties and record the row count in NumRegistros. Gravar and Editar read the
''' same fields back to build an INSERT or an UPDATE, and Excluir deletes by idetiqueta. The fields
''' are the state all these methods share, so the key and values must be loaded or assigned before
''' writing. Pesquisar and PesquisarLinhas return a DataSet and leave the instance untouched.
''' </summary>
Public Class clnEtiquetasWeb
	''' <summary>
	''' Each backing field matches one column of tbetiquetas2 by name. Buscar and Buscar2 fill the
	''' fields from a row, and Gravar and Editar write them back, so a new column means a new field
	''' and property plus an entry in all four of those methods.
	''' </summary>
	Private midetiqueta As Integer
	Private mdescricao As String
	''' <summary>
	''' Every Decimal field is turned to text with ToString and then passed through
	''' FormatoDecimalSql in Gravar and Editar. Integer fields are instead concatenated directly.
	''' </summary>
	Private mmargemsuperior As Decimal
	Private mmargemlateral As Decimal
	Private mdistanciavertical As Decimal
	Private mdistanciahorizontal As Decimal
	Private malturadaetiqueta As Decimal
	Private mlarguradaetiqueta As Decimal
	Private malturacb As Decimal
	Private mlarguracb As Decimal
	''' <summary>
	''' Integer fields are written into the SQL with &amp; and no quotes. Any that were never set
	''' are stored as their default of 0 by Gravar or Editar.
	''' </summary>
	Private metiquetaporlinha As Integer
	Private mlinhasporpagina As Integer
	Private mc1 As Integer
	Private mc2 As Integer
	Private mc3 As Integer
	Private mc4 As Integer
	Private muso As Integer
	Private malturapapel As Decimal
	Private mlargurapapel As Decimal
	Private mc5 As Integer
	Private mc6 As Integer
	''' <summary>
	''' String fields are written between single quotes after backslashes are doubled and
	''' apostrophes are removed. A loaded value that contains an apostrophe is therefore saved back
	''' without it.
	''' </summary>
	Private mnf1 As String
	Private mnf2 As String
	Private mnf3 As String
	Private mnf4 As String
	Private mnf5 As String
	Private mnf6 As String
	Private mtf1 As Decimal
	Private mtf2 As Decimal
	Private mtf3 As Decimal
	Private mtf4 As Decimal
	Private mtf5 As Decimal
	Private mtf6 As Decimal
	Private mbf1 As Integer
	Private mbf2 As Integer
	Private mbf3 As Integer
	Private mbf4 As Integer
	Private mbf5 As Integer
	Private mbf6 As Integer
	''' <summary>
	''' Declared as Double but assigned only a DataRow count in this class. Buscar and Buscar2 set
	''' it and then test it to decide whether to copy any fields.
	''' </summary>
	Private mNumRegistros As Double
	
	
#Region "Propriedades"
    
    ''' <summary>
    ''' Key used in the WHERE clause of Editar and Excluir, and written explicitly as the first
    ''' inserted value by Gravar.
    ''' </summary>
    Public Property idetiqueta() As Integer
        Get
            Return Me.midetiqueta
        End Get
        Set(ByVal Value As Integer)
            Me.midetiqueta = Value
        End Set
    End Property
    
	Public Property descricao() As String
        Get
            Return Me.mdescricao
        End Get
        Set(ByVal Value As String)
            Me.mdescricao = Value
        End Set
    End Property
    
	Public Property margemsuperior() As Decimal
        Get
            Return Me.mmargemsuperior
        End Get
        Set(ByVal Value As Decimal)
            Me.mmargemsuperior = Value
        End Set
    End Property
    
	Public Property margemlateral() As Decimal
        Get
            Return Me.mmargemlateral
        End Get
        Set(ByVal Value As Decimal)
            Me.mmargemlateral = Value
        End Set
    End Property
    
	Public Property distanciavertical() As Decimal
        Get
            Return Me.mdistanciavertical
        End Get
        Set(ByVal Value As Decimal)
            Me.mdistanciavertical = Value
        End Set
    End Property
    
	Public Property distanciahorizontal() As Decimal
        Get
            Return Me.mdistanciahorizontal
        End Get
        Set(ByVal Value As Decimal)
            Me.mdistanciahorizontal = Value
        End Set
    End Property
    
	Public Property alturadaetiqueta() As Decimal
        Get
            Return Me.malturadaetiqueta
        End Get
        Set(ByVal Value As Decimal)
            Me.malturadaetiqueta = Value
        End Set
    End Property
    
	Public Property larguradaetiqueta() As Decimal
        Get
            Return Me.mlarguradaetiqueta
        End Get
        Set(ByVal Value As Decimal)
            Me.mlarguradaetiqueta = Value
        End Set
    End Property
    
	Public Property alturacb() As Decimal
        Get
            Return Me.malturacb
        End Get
        Set(ByVal Value As Decimal)
            Me.malturacb = Value
        End Set
    End Property
    
	Public Property larguracb() As Decimal
        Get
            Return Me.mlarguracb
        End Get
        Set(ByVal Value As Decimal)
            Me.mlarguracb = Value
        End Set
    End Property
    
	Public Property etiquetaporlinha() As Integer
        Get
            Return Me.metiquetaporlinha
        End Get
        Set(ByVal Value As Integer)
            Me.metiquetaporlinha = Value
        End Set
    End Property
    
	Public Property linhasporpagina() As Integer
        Get
            Return Me.mlinhasporpagina
        End Get
        Set(ByVal Value As Integer)
            Me.mlinhasporpagina = Value
        End Set
    End Property
    
	Public Property c1() As Integer
        Get
            Return Me.mc1
        End Get
        Set(ByVal Value As Integer)
            Me.mc1 = Value
        End Set
    End Property
    
	Public Property c2() As Integer
        Get
            Return Me.mc2
        End Get
        Set(ByVal Value As Integer)
            Me.mc2 = Value
        End Set
    End Property
    
	Public Property c3() As Integer
        Get
            Return Me.mc3
        End Get
        Set(ByVal Value As Integer)
            Me.mc3 = Value
        End Set
    End Property
    
	Public Property c4() As Integer
        Get
            Return Me.mc4
        End Get
        Set(ByVal Value As Integer)
            Me.mc4 = Value
        End Set
    End Property
    
	Public Property uso() As Integer
        Get
            Return Me.muso
        End Get
        Set(ByVal Value As Integer)
            Me.muso = Value
        End Set
    End Property
    
	Public Property alturapapel() As Decimal
        Get
            Return Me.malturapapel
        End Get
        Set(ByVal Value As Decimal)
            Me.malturapapel = Value
        End Set
    End Property
    
	Public Property largurapapel() As Decimal
        Get
            Return Me.mlargurapapel
        End Get
        Set(ByVal Value As Decimal)
            Me.mlargurapapel = Value
        End Set
    End Property
    
	Public Property c5() As Integer
        Get
            Return Me.mc5
        End Get
        Set(ByVal Value As Integer)
            Me.mc5 = Value
        End Set
    End Property
    
	Public Property c6() As Integer
        Get
            Return Me.mc6
        End Get
        Set(ByVal Value As Integer)
            Me.mc6 = Value
        End Set
    End Property
    
	Public Property nf1() As String
        Get
            Return Me.mnf1
        End Get
        Set(ByVal Value As String)
            Me.mnf1 = Value
        End Set
    End Property
    
	Public Property nf2() As String
        Get
            Return Me.mnf2
        End Get
        Set(ByVal Value As String)
            Me.mnf2 = Value
        End Set
    End Property
    
	Public Property nf3() As String
        Get
            Return Me.mnf3
        End Get
        Set(ByVal Value As String)
            Me.mnf3 = Value
        End Set
    End Property
    
	Public Property nf4() As String
        Get
            Return Me.mnf4
        End Get
        Set(ByVal Value As String)
            Me.mnf4 = Value
        End Set
    End Property
    
	Public Property nf5() As String
        Get
            Return Me.mnf5
        End Get
        Set(ByVal Value As String)
            Me.mnf5 = Value
        End Set
    End Property
    
	Public Property nf6() As String
        Get
            Return Me.mnf6
        End Get
        Set(ByVal Value As String)
            Me.mnf6 = Value
        End Set
    End Property
    
	Public Property tf1() As Decimal
        Get
            Return Me.mtf1
        End Get
        Set(ByVal Value As Decimal)
            Me.mtf1 = Value
        End Set
    End Property
    
	Public Property tf2() As Decimal
        Get
            Return Me.mtf2
        End Get
        Set(ByVal Value As Decimal)
            Me.mtf2 = Value
        End Set
    End Property
    
	Public Property tf3() As Decimal
        Get
            Return Me.mtf3
        End Get
        Set(ByVal Value As Decimal)
            Me.mtf3 = Value
        End Set
    End Property
    
	Public Property tf4() As Decimal
        Get
            Return Me.mtf4
        End Get
        Set(ByVal Value As Decimal)
            Me.mtf4 = Value
        End Set
    End Property
    
	Public Property tf5() As Decimal
        Get
            Return Me.mtf5
        End Get
        Set(ByVal Value As Decimal)
            Me.mtf5 = Value
        End Set
    End Property
    
	Public Property tf6() As Decimal
        Get
            Return Me.mtf6
        End Get
        Set(ByVal Value As Decimal)
            Me.mtf6 = Value
        End Set
    End Property
    
	Public Property bf1() As Integer
        Get
            Return Me.mbf1
        End Get
        Set(ByVal Value As Integer)
            Me.mbf1 = Value
        End Set
    End Property
    
	Public Property bf2() As Integer
        Get
            Return Me.mbf2
        End Get
        Set(ByVal Value As Integer)
            Me.mbf2 = Value
        End Set
    End Property
    
	Public Property bf3() As Integer
        Get
            Return Me.mbf3
        End Get
        Set(ByVal Value As Integer)
            Me.mbf3 = Value
        End Set
    End Property
    
	Public Property bf4() As Integer
        Get
            Return Me.mbf4
        End Get
        Set(ByVal Value As Integer)
            Me.mbf4 = Value
        End Set
    End Property
    
	Public Property bf5() As Integer
        Get
            Return Me.mbf5
        End Get
        Set(ByVal Value As Integer)
            Me.mbf5 = Value
        End Set
    End Property
    
	Public Property bf6() As Integer
        Get
            Return Me.mbf6
        End Get
        Set(ByVal Value As Integer)
            Me.mbf6 = Value
        End Set
    End Property
    
    ''' <summary>
    ''' Keeps its previous value until Buscar or Buscar2 runs, and becomes 0 after a search that
    ''' matched no rows.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(ByVal Value As Double)
            Me.mNumRegistros = Value
        End Set
    End Property
#End Region


  
    ''' <summary>
    ''' Returns the largest idetiqueta currently stored, by ordering the ids descending and taking
    ''' one row. The result is that existing maximum itself, not a value beyond it. For example,
    ''' stored ids 2, 5 and 9 give 9.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim strSQL As String
        Dim mId As Integer
        Dim objdados As New clsDados
        strSQL = "Select idetiqueta From " & vNomeEsquemaWeb & ".tbetiquetas2 order by idetiqueta desc limit 1"
        mId = objdados.RetornarIdNumerico(strSQL)
        ' A 0 from RetornarIdNumerico is mapped to 1, so this function never returns 0.
        If (mId = 0) Then
            mId = 1
        End If
        Return mId
    End Function
	
    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar into this instance's properties. Campo
    ''' is spliced in as a column name verbatim, so it must name a real column of tbetiquetas2.
    ''' ValorAProcurar must not be Nothing, because GetType is called on it first and would throw
    ''' NullReferenceException.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim strSQL As String
        Dim objdados As New clsDados
        Dim dbst As DataSet
        Dim tipo As Type = ValorAProcurar.GetType
        ' The full type name decides the literal form. String and Char values are run through
        ' EscapaTextoSQL and wrapped in single quotes, so Campo "descricao" yields where
        ' descricao='…' with the escaped text inside the quotes.
        If tipo.ToString() = "System.String" Or tipo.ToString() = "System.Char" Then
            strSQL = "Select * From " & vNomeEsquemaWeb & ".tbetiquetas2 Where " & Campo & "='" & EscapaTextoSQL(CStr(ValorAProcurar)) & "'"
        Else
            ' Any other type is concatenated unquoted through VB's & conversion. For example,
            ' Campo "idetiqueta" with the Integer 7 produces where idetiqueta=7.
            strSQL = "Select * From " & vNomeEsquemaWeb & ".tbetiquetas2 Where " & Campo & "=" & ValorAProcurar & ""
        End If
        ' Rows are read from Tables(0) of the DataSet that RetornarDataSet returns.
        dbst = objdados.RetornarDataSet(strSQL)
        ' The count is stored before the check so that callers can read NumRegistros to tell a hit
        ' from a miss. On zero rows, every property keeps whatever value it already had and
        ' nothing is reset.
        NumRegistros = dbst.Tables(0).Rows.Count
		
        If Not NumRegistros <= 0 Then
            ' Only row 0 is read, even when several rows match, and a DBNull column is skipped,
            ' leaving that property unchanged. Each assignment relies on implicit conversion from
            ' Object, so a value that cannot convert to the property's type throws
            ' InvalidCastException.
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("idetiqueta")) Then idetiqueta = dbst.Tables(0).Rows(0).Item("idetiqueta")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("descricao")) Then descricao = dbst.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("margemsuperior")) Then margemsuperior = dbst.Tables(0).Rows(0).Item("margemsuperior")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("margemlateral")) Then margemlateral = dbst.Tables(0).Rows(0).Item("margemlateral")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("distanciavertical")) Then distanciavertical = dbst.Tables(0).Rows(0).Item("distanciavertical")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("distanciahorizontal")) Then distanciahorizontal = dbst.Tables(0).Rows(0).Item("distanciahorizontal")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("alturadaetiqueta")) Then alturadaetiqueta = dbst.Tables(0).Rows(0).Item("alturadaetiqueta")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("larguradaetiqueta")) Then larguradaetiqueta = dbst.Tables(0).Rows(0).Item("larguradaetiqueta")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("alturacb")) Then alturacb = dbst.Tables(0).Rows(0).Item("alturacb")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("larguracb")) Then larguracb = dbst.Tables(0).Rows(0).Item("larguracb")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("etiquetaporlinha")) Then etiquetaporlinha = dbst.Tables(0).Rows(0).Item("etiquetaporlinha")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("linhasporpagina")) Then linhasporpagina = dbst.Tables(0).Rows(0).Item("linhasporpagina")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c1")) Then c1 = dbst.Tables(0).Rows(0).Item("c1")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c2")) Then c2 = dbst.Tables(0).Rows(0).Item("c2")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c3")) Then c3 = dbst.Tables(0).Rows(0).Item("c3")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c4")) Then c4 = dbst.Tables(0).Rows(0).Item("c4")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("uso")) Then uso = dbst.Tables(0).Rows(0).Item("uso")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("alturapapel")) Then alturapapel = dbst.Tables(0).Rows(0).Item("alturapapel")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("largurapapel")) Then largurapapel = dbst.Tables(0).Rows(0).Item("largurapapel")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c5")) Then c5 = dbst.Tables(0).Rows(0).Item("c5")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c6")) Then c6 = dbst.Tables(0).Rows(0).Item("c6")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf1")) Then nf1 = dbst.Tables(0).Rows(0).Item("nf1")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf2")) Then nf2 = dbst.Tables(0).Rows(0).Item("nf2")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf3")) Then nf3 = dbst.Tables(0).Rows(0).Item("nf3")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf4")) Then nf4 = dbst.Tables(0).Rows(0).Item("nf4")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf5")) Then nf5 = dbst.Tables(0).Rows(0).Item("nf5")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf6")) Then nf6 = dbst.Tables(0).Rows(0).Item("nf6")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf1")) Then tf1 = dbst.Tables(0).Rows(0).Item("tf1")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf2")) Then tf2 = dbst.Tables(0).Rows(0).Item("tf2")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf3")) Then tf3 = dbst.Tables(0).Rows(0).Item("tf3")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf4")) Then tf4 = dbst.Tables(0).Rows(0).Item("tf4")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf5")) Then tf5 = dbst.Tables(0).Rows(0).Item("tf5")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf6")) Then tf6 = dbst.Tables(0).Rows(0).Item("tf6")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf1")) Then bf1 = dbst.Tables(0).Rows(0).Item("bf1")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf2")) Then bf2 = dbst.Tables(0).Rows(0).Item("bf2")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf3")) Then bf3 = dbst.Tables(0).Rows(0).Item("bf3")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf4")) Then bf4 = dbst.Tables(0).Rows(0).Item("bf4")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf5")) Then bf5 = dbst.Tables(0).Rows(0).Item("bf5")
            ' DataRow.Item with a column name that is absent from the result throws
            ' ArgumentException, so every name read in this block must exist in tbetiquetas2.
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf6")) Then bf6 = dbst.Tables(0).Rows(0).Item("bf6")
        End If
    End Sub
	
    ''' <summary>
    ''' Same lookup as Buscar, with the extra condition idetiqueta = pIdPk, so a row loads only when
    ''' both Campo and the key match. pIdPk is appended unquoted, so it must be numeric text. For
    ''' example, Campo "descricao", value "A4" and pIdPk "12" give where descricao='…' and
    ''' idetiqueta = 12.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, pIdPk As String)
        Dim strSQL As String
        Dim objdados As New clsDados
        Dim dbst As DataSet
        Dim tipo As Type = ValorAProcurar.GetType
        If tipo.ToString() = "System.String" Or tipo.ToString() = "System.Char" Then
            strSQL = "Select * From " & vNomeEsquemaWeb & ".tbetiquetas2 Where " & Campo & "='" & EscapaTextoSQL(CStr(ValorAProcurar)) & "' and idetiqueta = " & pIdPk & " "
        Else
            ' The non-string branch concatenates ValorAProcurar without quotes, exactly as in
            ' Buscar. The extra spaces before "and" and at the end are ignored by the database.
            strSQL = "Select * From " & vNomeEsquemaWeb & ".tbetiquetas2 Where " & Campo & "=" & ValorAProcurar & "  and idetiqueta = " & pIdPk & " "
        End If
        dbst = objdados.RetornarDataSet(strSQL)
        ' As in Buscar, a miss changes only NumRegistros, to 0, and leaves every property as it
        ' was.
        NumRegistros = dbst.Tables(0).Rows.Count
		
        If Not NumRegistros <= 0 Then
            ' This copy block repeats Buscar's column list line for line. A column added to one
            ' method must be added to the other for the two loads to stay equivalent.
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("idetiqueta")) Then idetiqueta = dbst.Tables(0).Rows(0).Item("idetiqueta")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("descricao")) Then descricao = dbst.Tables(0).Rows(0).Item("descricao")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("margemsuperior")) Then margemsuperior = dbst.Tables(0).Rows(0).Item("margemsuperior")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("margemlateral")) Then margemlateral = dbst.Tables(0).Rows(0).Item("margemlateral")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("distanciavertical")) Then distanciavertical = dbst.Tables(0).Rows(0).Item("distanciavertical")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("distanciahorizontal")) Then distanciahorizontal = dbst.Tables(0).Rows(0).Item("distanciahorizontal")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("alturadaetiqueta")) Then alturadaetiqueta = dbst.Tables(0).Rows(0).Item("alturadaetiqueta")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("larguradaetiqueta")) Then larguradaetiqueta = dbst.Tables(0).Rows(0).Item("larguradaetiqueta")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("alturacb")) Then alturacb = dbst.Tables(0).Rows(0).Item("alturacb")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("larguracb")) Then larguracb = dbst.Tables(0).Rows(0).Item("larguracb")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("etiquetaporlinha")) Then etiquetaporlinha = dbst.Tables(0).Rows(0).Item("etiquetaporlinha")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("linhasporpagina")) Then linhasporpagina = dbst.Tables(0).Rows(0).Item("linhasporpagina")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c1")) Then c1 = dbst.Tables(0).Rows(0).Item("c1")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c2")) Then c2 = dbst.Tables(0).Rows(0).Item("c2")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c3")) Then c3 = dbst.Tables(0).Rows(0).Item("c3")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c4")) Then c4 = dbst.Tables(0).Rows(0).Item("c4")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("uso")) Then uso = dbst.Tables(0).Rows(0).Item("uso")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("alturapapel")) Then alturapapel = dbst.Tables(0).Rows(0).Item("alturapapel")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("largurapapel")) Then largurapapel = dbst.Tables(0).Rows(0).Item("largurapapel")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c5")) Then c5 = dbst.Tables(0).Rows(0).Item("c5")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("c6")) Then c6 = dbst.Tables(0).Rows(0).Item("c6")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf1")) Then nf1 = dbst.Tables(0).Rows(0).Item("nf1")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf2")) Then nf2 = dbst.Tables(0).Rows(0).Item("nf2")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf3")) Then nf3 = dbst.Tables(0).Rows(0).Item("nf3")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf4")) Then nf4 = dbst.Tables(0).Rows(0).Item("nf4")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf5")) Then nf5 = dbst.Tables(0).Rows(0).Item("nf5")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("nf6")) Then nf6 = dbst.Tables(0).Rows(0).Item("nf6")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf1")) Then tf1 = dbst.Tables(0).Rows(0).Item("tf1")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf2")) Then tf2 = dbst.Tables(0).Rows(0).Item("tf2")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf3")) Then tf3 = dbst.Tables(0).Rows(0).Item("tf3")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf4")) Then tf4 = dbst.Tables(0).Rows(0).Item("tf4")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf5")) Then tf5 = dbst.Tables(0).Rows(0).Item("tf5")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("tf6")) Then tf6 = dbst.Tables(0).Rows(0).Item("tf6")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf1")) Then bf1 = dbst.Tables(0).Rows(0).Item("bf1")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf2")) Then bf2 = dbst.Tables(0).Rows(0).Item("bf2")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf3")) Then bf3 = dbst.Tables(0).Rows(0).Item("bf3")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf4")) Then bf4 = dbst.Tables(0).Rows(0).Item("bf4")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf5")) Then bf5 = dbst.Tables(0).Rows(0).Item("bf5")
            If Not IsDBNull(dbst.Tables(0).Rows(0).Item("bf6")) Then bf6 = dbst.Tables(0).Rows(0).Item("bf6")
        End If
    End Sub
	
    ''' <summary>
    ''' Inserts the current field values as a new row. It then returns the first cell of table 0
    ''' from a SELECT last_insert_id() issued right afterwards. The column list and the VALUES list
    ''' are built in the same order, 39 entries each, and must stay aligned one to one.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim strSQL As System.Text.StringBuilder
        Dim ObjDados As clsDados
        Dim dstid As DataSet
        Dim retorno As Integer
        strSQL = New System.Text.StringBuilder
        strSQL.Append("insert into " & vNomeEsquemaWeb & ".tbetiquetas2 ")
        strSQL.Append(" (")
        ' The order of these column names fixes the order that the values below must follow. A new
        ' column needs its value added at the matching position in VALUES.
        strSQL.Append("idetiqueta")
        strSQL.Append(", ")
        strSQL.Append("descricao")
        strSQL.Append(", ")
        strSQL.Append("margemsuperior")
        strSQL.Append(", ")
        strSQL.Append("margemlateral")
        strSQL.Append(", ")
        strSQL.Append("distanciavertical")
        strSQL.Append(", ")
        strSQL.Append("distanciahorizontal")
        strSQL.Append(", ")
        strSQL.Append("alturadaetiqueta")
        strSQL.Append(", ")
        strSQL.Append("larguradaetiqueta")
        strSQL.Append(", ")
        strSQL.Append("alturacb")
        strSQL.Append(", ")
        strSQL.Append("larguracb")
        strSQL.Append(", ")
        strSQL.Append("etiquetaporlinha")
        strSQL.Append(", ")
        strSQL.Append("linhasporpagina")
        strSQL.Append(", ")
        strSQL.Append("c1")
        strSQL.Append(", ")
        strSQL.Append("c2")
        strSQL.Append(", ")
        strSQL.Append("c3")
        strSQL.Append(", ")
        strSQL.Append("c4")
        strSQL.Append(", ")
        strSQL.Append("uso")
        strSQL.Append(", ")
        strSQL.Append("alturapapel")
        strSQL.Append(", ")
        strSQL.Append("largurapapel")
        strSQL.Append(", ")
        strSQL.Append("c5")
        strSQL.Append(", ")
        strSQL.Append("c6")
        strSQL.Append(", ")
        strSQL.Append("nf1")
        strSQL.Append(", ")
        strSQL.Append("nf2")
        strSQL.Append(", ")
        strSQL.Append("nf3")
        strSQL.Append(", ")
        strSQL.Append("nf4")
        strSQL.Append(", ")
        strSQL.Append("nf5")
        strSQL.Append(", ")
        strSQL.Append("nf6")
        strSQL.Append(", ")
        strSQL.Append("tf1")
        strSQL.Append(", ")
        strSQL.Append("tf2")
        strSQL.Append(", ")
        strSQL.Append("tf3")
        strSQL.Append(", ")
        strSQL.Append("tf4")
        strSQL.Append(", ")
        strSQL.Append("tf5")
        strSQL.Append(", ")
        strSQL.Append("tf6")
        strSQL.Append(", ")
        strSQL.Append("bf1")
        strSQL.Append(", ")
        strSQL.Append("bf2")
        strSQL.Append(", ")
        strSQL.Append("bf3")
        strSQL.Append(", ")
        strSQL.Append("bf4")
        strSQL.Append(", ")
        strSQL.Append("bf5")
        strSQL.Append(", ")
        strSQL.Append("bf6")
        strSQL.Append(") ")
        strSQL.Append(" VALUES (")
        ' The key is taken from the field rather than generated here, so a new instance that was
        ' never assigned an id writes 0.
        strSQL.Append(midetiqueta)
        strSQL.Append(", ")
        ' Backslashes are doubled first, then apostrophes are deleted before quoting. For example,
        ' it's\x becomes 'its\\x'.
        strSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        Dim mp0 As String
        ' ToString output follows the current culture. The text is then passed through
        ' FormatoDecimalSql and appended without quotes, and each Decimal below follows the same
        ' three steps.
        mp0 = Me.mmargemsuperior.ToString
        mp0 = FormatoDecimalSql(mp0)
        strSQL.Append("" & mp0 & "")
        strSQL.Append(", ")
        Dim mp1 As String
        mp1 = Me.mmargemlateral.ToString
        mp1 = FormatoDecimalSql(mp1)
        strSQL.Append("" & mp1 & "")
        strSQL.Append(", ")
        Dim mp2 As String
        mp2 = Me.mdistanciavertical.ToString
        mp2 = FormatoDecimalSql(mp2)
        strSQL.Append("" & mp2 & "")
        strSQL.Append(", ")
        Dim mp3 As String
        mp3 = Me.mdistanciahorizontal.ToString
        mp3 = FormatoDecimalSql(mp3)
        strSQL.Append("" & mp3 & "")
        strSQL.Append(", ")
        Dim mp8 As String
        mp8 = Me.malturadaetiqueta.ToString
        mp8 = FormatoDecimalSql(mp8)
        strSQL.Append("" & mp8 & "")
        strSQL.Append(", ")
        Dim mp9 As String
        mp9 = Me.mlarguradaetiqueta.ToString
        mp9 = FormatoDecimalSql(mp9)
        strSQL.Append("" & mp9 & "")
        strSQL.Append(", ")
        Dim mp10 As String
        mp10 = Me.malturacb.ToString
        mp10 = FormatoDecimalSql(mp10)
        strSQL.Append("" & mp10 & "")
        strSQL.Append(", ")
        Dim mp11 As String
        mp11 = Me.mlarguracb.ToString
        mp11 = FormatoDecimalSql(mp11)
        strSQL.Append("" & mp11 & "")
        strSQL.Append(", ")
        ' Integer values are appended straight through &, so etiquetaporlinha = 3 contributes the
        ' text 3.
        strSQL.Append("" & metiquetaporlinha & "")
        strSQL.Append(", ")
        strSQL.Append("" & mlinhasporpagina & "")
        strSQL.Append(", ")
        strSQL.Append("" & mc1 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mc2 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mc3 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mc4 & "")
        strSQL.Append(", ")
        strSQL.Append("" & muso & "")
        strSQL.Append(", ")
        Dim mp16 As String
        mp16 = Me.malturapapel.ToString
        mp16 = FormatoDecimalSql(mp16)
        strSQL.Append("" & mp16 & "")
        strSQL.Append(", ")
        Dim mp17 As String
        mp17 = Me.mlargurapapel.ToString
        mp17 = FormatoDecimalSql(mp17)
        strSQL.Append("" & mp17 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mc5 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mc6 & "")
        strSQL.Append(", ")
        ' nf1 to nf6 get the same doubling of backslashes, removal of apostrophes and quoting as
        ' descricao.
        strSQL.Append("'" & Replace(Replace(mnf1, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(mnf2, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(mnf3, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(mnf4, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(mnf5, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("'" & Replace(Replace(mnf6, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        Dim mp18 As String
        mp18 = Me.mtf1.ToString
        mp18 = FormatoDecimalSql(mp18)
        strSQL.Append("" & mp18 & "")
        strSQL.Append(", ")
        Dim mp19 As String
        mp19 = Me.mtf2.ToString
        mp19 = FormatoDecimalSql(mp19)
        strSQL.Append("" & mp19 & "")
        strSQL.Append(", ")
        Dim mp20 As String
        mp20 = Me.mtf3.ToString
        mp20 = FormatoDecimalSql(mp20)
        strSQL.Append("" & mp20 & "")
        strSQL.Append(", ")
        Dim mp21 As String
        mp21 = Me.mtf4.ToString
        mp21 = FormatoDecimalSql(mp21)
        strSQL.Append("" & mp21 & "")
        strSQL.Append(", ")
        Dim mp22 As String
        mp22 = Me.mtf5.ToString
        mp22 = FormatoDecimalSql(mp22)
        strSQL.Append("" & mp22 & "")
        strSQL.Append(", ")
        Dim mp23 As String
        mp23 = Me.mtf6.ToString
        mp23 = FormatoDecimalSql(mp23)
        strSQL.Append("" & mp23 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mbf1 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mbf2 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mbf3 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mbf4 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mbf5 & "")
        strSQL.Append(", ")
        strSQL.Append("" & mbf6 & "")
        ' The VALUES list closes with a parenthesis and a semicolon before the whole text goes to
        ' ExecutarComando.
        strSQL.Append(");")
        ObjDados = New clsDados
        ObjDados.ExecutarComando(strSQL.ToString())
        ' The id is read with a separate query on the same clsDados object. Assigning the cell to
        ' an Integer relies on implicit conversion from the Object that the cell holds.
        dstid = ObjDados.RetornarDataSet("Select last_insert_id()")
        retorno = dstid.Tables(0).Rows(0)(0)
        dstid = Nothing
        Return retorno
    End Function
    ''' <summary>
    ''' Overwrites every column except idetiqueta in the row whose idetiqueta equals the field,
    ''' formatting values the same way Gravar does. All 38 other columns are always set, so
    ''' properties never loaded or assigned are written as their current values. Loading with Buscar
    ''' first and then changing only the wanted properties keeps the rest of the row as stored.
    ''' </summary>
    Public Sub Editar()
        Dim strSQL As System.Text.StringBuilder
        Dim ObjDados As clsDados
        strSQL = New System.Text.StringBuilder
        strSQL.Append("Update " & vNomeEsquemaWeb & ".tbetiquetas2 ")
        strSQL.Append("set ")
        strSQL.Append("descricao=")
        ' Each name=value pair is followed by ", " except the last. bf6 runs directly into the
        ' WHERE clause, so adding or reordering pairs must keep that separator pattern.
        strSQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        Dim mp0 As String
        mp0 = Me.mmargemsuperior.ToString
        mp0 = FormatoDecimalSql(mp0)
        ' Decimals use the same ToString and FormatoDecimalSql steps as in Gravar, then follow
        ' their column name with no quotes.
        strSQL.Append("margemsuperior=")
        strSQL.Append("" & mp0 & "")
        strSQL.Append(", ")
        Dim mp1 As String
        mp1 = Me.mmargemlateral.ToString
        mp1 = FormatoDecimalSql(mp1)
        strSQL.Append("margemlateral=")
        strSQL.Append("" & mp1 & "")
        strSQL.Append(", ")
        Dim mp2 As String
        mp2 = Me.mdistanciavertical.ToString
        mp2 = FormatoDecimalSql(mp2)
        strSQL.Append("distanciavertical=")
        strSQL.Append("" & mp2 & "")
        strSQL.Append(", ")
        Dim mp3 As String
        mp3 = Me.mdistanciahorizontal.ToString
        mp3 = FormatoDecimalSql(mp3)
        strSQL.Append("distanciahorizontal=")
        strSQL.Append("" & mp3 & "")
        strSQL.Append(", ")
        Dim mp8 As String
        mp8 = Me.malturadaetiqueta.ToString
        mp8 = FormatoDecimalSql(mp8)
        strSQL.Append("alturadaetiqueta=")
        strSQL.Append("" & mp8 & "")
        strSQL.Append(", ")
        Dim mp9 As String
        mp9 = Me.mlarguradaetiqueta.ToString
        mp9 = FormatoDecimalSql(mp9)
        strSQL.Append("larguradaetiqueta=")
        strSQL.Append("" & mp9 & "")
        strSQL.Append(", ")
        Dim mp10 As String
        mp10 = Me.malturacb.ToString
        mp10 = FormatoDecimalSql(mp10)
        strSQL.Append("alturacb=")
        strSQL.Append("" & mp10 & "")
        strSQL.Append(", ")
        Dim mp11 As String
        mp11 = Me.mlarguracb.ToString
        mp11 = FormatoDecimalSql(mp11)
        strSQL.Append("larguracb=")
        strSQL.Append("" & mp11 & "")
        strSQL.Append(", ")
        strSQL.Append("etiquetaporlinha=")
        strSQL.Append("" & metiquetaporlinha & "")
        strSQL.Append(", ")
        strSQL.Append("linhasporpagina=")
        strSQL.Append("" & mlinhasporpagina & "")
        strSQL.Append(", ")
        strSQL.Append("c1=")
        strSQL.Append("" & mc1 & "")
        strSQL.Append(", ")
        strSQL.Append("c2=")
        strSQL.Append("" & mc2 & "")
        strSQL.Append(", ")
        strSQL.Append("c3=")
        strSQL.Append("" & mc3 & "")
        strSQL.Append(", ")
        strSQL.Append("c4=")
        strSQL.Append("" & mc4 & "")
        strSQL.Append(", ")
        strSQL.Append("uso=")
        strSQL.Append("" & muso & "")
        strSQL.Append(", ")
        Dim mp16 As String
        mp16 = Me.malturapapel.ToString
        mp16 = FormatoDecimalSql(mp16)
        strSQL.Append("alturapapel=")
        strSQL.Append("" & mp16 & "")
        strSQL.Append(", ")
        Dim mp17 As String
        mp17 = Me.mlargurapapel.ToString
        mp17 = FormatoDecimalSql(mp17)
        strSQL.Append("largurapapel=")
        strSQL.Append("" & mp17 & "")
        strSQL.Append(", ")
        strSQL.Append("c5=")
        strSQL.Append("" & mc5 & "")
        strSQL.Append(", ")
        strSQL.Append("c6=")
        strSQL.Append("" & mc6 & "")
        strSQL.Append(", ")
        strSQL.Append("nf1=")
        ' The nf columns are escaped and quoted exactly like descricao, so apostrophes are lost
        ' here too.
        strSQL.Append("'" & Replace(Replace(mnf1, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("nf2=")
        strSQL.Append("'" & Replace(Replace(mnf2, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("nf3=")
        strSQL.Append("'" & Replace(Replace(mnf3, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("nf4=")
        strSQL.Append("'" & Replace(Replace(mnf4, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("nf5=")
        strSQL.Append("'" & Replace(Replace(mnf5, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        strSQL.Append("nf6=")
        strSQL.Append("'" & Replace(Replace(mnf6, "\", "\\"), "'", "") & "'")
        strSQL.Append(", ")
        Dim mp18 As String
        mp18 = Me.mtf1.ToString
        mp18 = FormatoDecimalSql(mp18)
        strSQL.Append("tf1=")
        strSQL.Append("" & mp18 & "")
        strSQL.Append(", ")
        Dim mp19 As String
        mp19 = Me.mtf2.ToString
        mp19 = FormatoDecimalSql(mp19)
        strSQL.Append("tf2=")
        strSQL.Append("" & mp19 & "")
        strSQL.Append(", ")
        Dim mp20 As String
        mp20 = Me.mtf3.ToString
        mp20 = FormatoDecimalSql(mp20)
        strSQL.Append("tf3=")
        strSQL.Append("" & mp20 & "")
        strSQL.Append(", ")
        Dim mp21 As String
        mp21 = Me.mtf4.ToString
        mp21 = FormatoDecimalSql(mp21)
        strSQL.Append("tf4=")
        strSQL.Append("" & mp21 & "")
        strSQL.Append(", ")
        Dim mp22 As String
        mp22 = Me.mtf5.ToString
        mp22 = FormatoDecimalSql(mp22)
        strSQL.Append("tf5=")
        strSQL.Append("" & mp22 & "")
        strSQL.Append(", ")
        Dim mp23 As String
        mp23 = Me.mtf6.ToString
        mp23 = FormatoDecimalSql(mp23)
        strSQL.Append("tf6=")
        strSQL.Append("" & mp23 & "")
        strSQL.Append(", ")
        strSQL.Append("bf1=")
        strSQL.Append("" & mbf1 & "")
        strSQL.Append(", ")
        strSQL.Append("bf2=")
        strSQL.Append("" & mbf2 & "")
        strSQL.Append(", ")
        strSQL.Append("bf3=")
        strSQL.Append("" & mbf3 & "")
        strSQL.Append(", ")
        strSQL.Append("bf4=")
        strSQL.Append("" & mbf4 & "")
        strSQL.Append(", ")
        strSQL.Append("bf5=")
        strSQL.Append("" & mbf5 & "")
        strSQL.Append(", ")
        strSQL.Append("bf6=")
        strSQL.Append("" & mbf6 & "")
        ' The row is chosen only by idetiqueta. On an instance whose key is still 0, the update
        ' targets idetiqueta=0, and it changes nothing if no row has that id.
        strSQL.Append(" where idetiqueta=")
        strSQL.Append("" & midetiqueta & ";")
        ObjDados = New clsDados
        ObjDados.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Deletes the rows whose idetiqueta equals the current field, so the key must be loaded or
    ''' assigned first because a new instance holds 0. The instance's fields keep their values after
    ''' the delete.
    ''' </summary>
    Public Sub Excluir()
        Dim strSQL As System.Text.StringBuilder
        Dim ObjDados As clsDados
        strSQL = New System.Text.StringBuilder
        strSQL.Append("Delete From " & vNomeEsquemaWeb & ".tbetiquetas2 ")
        strSQL.Append(" where idetiqueta=")
        strSQL.Append("" & midetiqueta & ";")
        ObjDados = New clsDados
        ObjDados.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Returns every row matching a condition built by joining Campo, Parametro and Valor with
    ''' spaces, none of them quoted or escaped. The caller therefore supplies a complete SQL
    ''' fragment. For example, "descricao", "like" and "'%A4%'" give where descricao like '%A4%'.
    ''' The instance's properties are not touched.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, tipo As String) As DataSet
        Dim strSQL As System.Text.StringBuilder
        Dim objdados As clsDados
        Dim dbst As DataSet
        strSQL = New System.Text.StringBuilder
        strSQL.Append("Select * From " & vNomeEsquemaWeb & ".tbetiquetas2 ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append("" & Parametro & " ")
        strSQL.Append("" & Valor & "")
        Dim strS = strSQL.ToString
        objdados = New clsDados
        ' The DataSet from RetornarDataSet is returned unchanged, with the matching rows in its
        ' first table.
        dbst = objdados.RetornarDataSet(strS)
        Return dbst
    End Function

    ''' <summary>
    ''' Builds the same condition as Pesquisar and appends a limit to cap the number of rows. For
    ''' example, Campo "uso", Parametro "=", Valor "1" and pLinhas 10 give where uso = 1 limit 10.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, tipo As String, pLinhas As Integer) As DataSet
        Dim strSQL As System.Text.StringBuilder
        Dim objdados As clsDados
        Dim dbst As DataSet
        strSQL = New System.Text.StringBuilder
        strSQL.Append("Select * From " & vNomeEsquemaWeb & ".tbetiquetas2 ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append("" & Parametro & " ")
        strSQL.Append("" & Valor)
        ' Valor is appended above without a trailing space, so the leading space in " limit" is
        ' what separates it from the keyword.
        strSQL.Append(" limit " & pLinhas & " ")
        Dim strS = strSQL.ToString
        objdados = New clsDados
        dbst = objdados.RetornarDataSet(strS)
        Return dbst
    End Function

End Class
