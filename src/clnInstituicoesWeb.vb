Public Class clnInstituicoesWeb
    ''' <summary>
    ''' Each field backs the public property of the same name without the leading m, and the
    ''' properties only read and write it. Buscar fills these fields from one database row, and
    ''' Gravar and Editar read them back through the properties to build their SQL, so an object
    ''' usually travels Buscar, change properties, then Editar, or set properties, then Gravar.
    ''' </summary>
    Private midinstituicao As Integer
    Private mrazaosocial As String
    Private mcodigonaoperadora As String
    Private mcnes As String
    Private midconselho As Integer
    Private mnumeroconselho As String
    Private mufconselho As String
    Private mcep As String
    Private mcodmunibge As Integer
    Private mbairro As String
    Private mtipologra As String
    Private mlogradouro As String
    Private mnumero As String
    Private mcomplemento As String
    Private muf As String
    Private memail As String
    Private mtelefonefixo As String
    Private mtelefonecelular As String
    ''' <summary>
    ''' Like the other Integer fields, this starts at 0 until set. Gravar and Editar write that 0
    ''' into the column when the caller never assigns it.
    ''' </summary>
    Private midconvenio As Integer
    Private mnomecontato As String
    Private mcnpj As String
    Private msenhaweb As String
    ''' <summary>
    ''' Holds how many rows the last Buscar returned, not a value from the table. It is only updated
    ''' by Buscar, so on a fresh object it reads 0 until a search runs.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idinstituicao() As Integer
        Get
            Return midinstituicao
        End Get
        Set(ByVal value As Integer)
            midinstituicao = value
        End Set
    End Property
    Public Property razaosocial() As String
        Get
            Return mrazaosocial
        End Get
        Set(ByVal value As String)
            mrazaosocial = value
        End Set
    End Property
    Public Property codigonaoperadora() As String
        Get
            Return mcodigonaoperadora
        End Get
        Set(ByVal value As String)
            mcodigonaoperadora = value
        End Set
    End Property
    Public Property cnes() As String
        Get
            Return mcnes
        End Get
        Set(ByVal value As String)
            mcnes = value
        End Set
    End Property
    Public Property idconselho() As Integer
        Get
            Return midconselho
        End Get
        Set(ByVal value As Integer)
            midconselho = value
        End Set
    End Property
    Public Property numeroconselho() As String
        Get
            Return mnumeroconselho
        End Get
        Set(ByVal value As String)
            mnumeroconselho = value
        End Set
    End Property
    Public Property ufconselho() As String
        Get
            Return mufconselho
        End Get
        Set(ByVal value As String)
            mufconselho = value
        End Set
    End Property
    Public Property cep() As String
        Get
            Return mcep
        End Get
        Set(ByVal value As String)
            mcep = value
        End Set
    End Property
    Public Property codmunibge() As Integer
        Get
            Return mcodmunibge
        End Get
        Set(ByVal value As Integer)
            mcodmunibge = value
        End Set
    End Property
    Public Property bairro() As String
        Get
            Return mbairro
        End Get
        Set(ByVal value As String)
            mbairro = value
        End Set
    End Property
    Public Property tipologra() As String
        Get
            Return mtipologra
        End Get
        Set(ByVal value As String)
            mtipologra = value
        End Set
    End Property
    Public Property logradouro() As String
        Get
            Return mlogradouro
        End Get
        Set(ByVal value As String)
            mlogradouro = value
        End Set
    End Property
    Public Property numero() As String
        Get
            Return mnumero
        End Get
        Set(ByVal value As String)
            mnumero = value
        End Set
    End Property
    Public Property complemento() As String
        Get
            Return mcomplemento
        End Get
        Set(ByVal value As String)
            mcomplemento = value
        End Set
    End Property
    Public Property uf() As String
        Get
            Return muf
        End Get
        Set(ByVal value As String)
            muf = value
        End Set
    End Property
    Public Property email() As String
        Get
            Return memail
        End Get
        Set(ByVal value As String)
            memail = value
        End Set
    End Property
    Public Property telefonefixo() As String
        Get
            Return mtelefonefixo
        End Get
        Set(ByVal value As String)
            mtelefonefixo = value
        End Set
    End Property
    Public Property telefonecelular() As String
        Get
            Return mtelefonecelular
        End Get
        Set(ByVal value As String)
            mtelefonecelular = value
        End Set
    End Property
    Public Property idconvenio() As Integer
        Get
            Return midconvenio
        End Get
        Set(ByVal value As Integer)
            midconvenio = value
        End Set
    End Property
    Public Property nomecontato() As String
        Get
            Return mnomecontato
        End Get
        Set(ByVal value As String)
            mnomecontato = value
        End Set
    End Property
    Public Property cnpj() As String
        Get
            Return mcnpj
        End Get
        Set(ByVal value As String)
            mcnpj = value
        End Set
    End Property
    Public Property senhaweb() As String
        Get
            Return msenhaweb
        End Get
        Set(ByVal value As String)
            msenhaweb = value
        End Set
    End Property
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property
    ''' <summary>
    ''' Asks the database for the single highest idinstituicao by sorting descending and taking one
    ''' row, and returns that value itself without adding one: with ids 3 and 7 stored it returns 7.
    ''' When the lookup yields 0, the result becomes 1. This query names tbinstituicoes with no
    ''' vNomeEsquemaWeb prefix, unlike every other statement in the class.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim vSQL As String = "select idinstituicao from tbinstituicoes order by idinstituicao desc limit 1"
        Dim vCod As Integer
        Dim vBanco As New clsDados
        vCod = vBanco.RetornarIdNumerico(vSQL)
        If vCod = 0 Then vCod = 1
        Return vCod
    End Function

    ''' <summary>
    ''' Loads one institution into this object from the row whose column Campo equals
    ''' ValorAProcurar. Campo is pasted into the WHERE clause as written, so it must be a real
    ''' column name. ValorAProcurar must not be Nothing, because GetType is called on it and would
    ''' raise a NullReferenceException.
    ''' </summary>
    Public Sub Buscar(Campo As String, ValorAProcurar As Object)
        Dim vSQL As String
        Dim vTipo As Type = ValorAProcurar.GetType
        ' The type name chooses how the value enters the SQL. String and Char values are wrapped
        ' in quotes after every apostrophe is removed, so "it's" is matched as 'its'. Any other
        ' type is appended bare through VB string conversion: Buscar("cnpj", "123") gives Where
        ' cnpj='123', while Buscar("idinstituicao", 5) gives Where idinstituicao=5.
        If vTipo.ToString = "System.String" Or vTipo.ToString = "System.Char" Then
            vSQL = "Select * From " & vNomeEsquemaWeb & ".tbinstituicoes Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "") & "'"
        Else
            vSQL = "Select * From " & vNomeEsquemaWeb & ".tbinstituicoes Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim vRs As System.Data.DataSet
        Dim vBanco As New clsDados
        vRs = vBanco.RetornarDataSet(vSQL)
        ' The row count is stored before the copy so callers can test NumRegistros after the call.
        ' A value of 0 means nothing matched and every property keeps whatever it held before.
        Me.NumRegistros = vRs.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Only the first row is copied, even when Campo is not unique and several rows match.
            ' A column that is NULL is skipped rather than cleared, so the property keeps its
            ' earlier value. Reusing one object for two searches can therefore mix data from both
            ' rows.
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("idinstituicao")) Then Me.idinstituicao = CInt(vRs.Tables(0).Rows(0).Item("idinstituicao")) 'CInt
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("razaosocial")) Then Me.razaosocial = CStr(vRs.Tables(0).Rows(0).Item("razaosocial")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("codigonaoperadora")) Then Me.codigonaoperadora = CStr(vRs.Tables(0).Rows(0).Item("codigonaoperadora")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("cnes")) Then Me.cnes = CStr(vRs.Tables(0).Rows(0).Item("cnes")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("idconselho")) Then Me.idconselho = CInt(vRs.Tables(0).Rows(0).Item("idconselho")) 'CInt
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("numeroconselho")) Then Me.numeroconselho = CStr(vRs.Tables(0).Rows(0).Item("numeroconselho")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("ufconselho")) Then Me.ufconselho = CStr(vRs.Tables(0).Rows(0).Item("ufconselho")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("cep")) Then Me.cep = CStr(vRs.Tables(0).Rows(0).Item("cep")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("codmunibge")) Then Me.codmunibge = CInt(vRs.Tables(0).Rows(0).Item("codmunibge")) 'CInt
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("bairro")) Then Me.bairro = CStr(vRs.Tables(0).Rows(0).Item("bairro")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("tipologra")) Then Me.tipologra = CStr(vRs.Tables(0).Rows(0).Item("tipologra")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("logradouro")) Then Me.logradouro = CStr(vRs.Tables(0).Rows(0).Item("logradouro")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("numero")) Then Me.numero = CStr(vRs.Tables(0).Rows(0).Item("numero")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("complemento")) Then Me.complemento = CStr(vRs.Tables(0).Rows(0).Item("complemento")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("uf")) Then Me.uf = CStr(vRs.Tables(0).Rows(0).Item("uf")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("email")) Then Me.email = CStr(vRs.Tables(0).Rows(0).Item("email")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("telefonefixo")) Then Me.telefonefixo = CStr(vRs.Tables(0).Rows(0).Item("telefonefixo")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("telefonecelular")) Then Me.telefonecelular = CStr(vRs.Tables(0).Rows(0).Item("telefonecelular")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("idconvenio")) Then Me.idconvenio = CInt(vRs.Tables(0).Rows(0).Item("idconvenio")) 'CInt
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("nomecontato")) Then Me.nomecontato = CStr(vRs.Tables(0).Rows(0).Item("nomecontato")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("cnpj")) Then Me.cnpj = CStr(vRs.Tables(0).Rows(0).Item("cnpj")) 'CStr
            If Not IsDBNull(vRs.Tables(0).Rows(0).Item("senhaweb")) Then Me.senhaweb = CStr(vRs.Tables(0).Rows(0).Item("senhaweb")) 'CStr
        End If
    End Sub

    ''' <summary>
    ''' Inserts the current property values as a new row, including idinstituicao, which the caller
    ''' must set first because this method never looks it up. The column list and the VALUES list
    ''' are built in the same fixed order of 22 columns. Adding or moving a column means changing
    ''' both lists at the same position, or values land in the wrong columns.
    ''' </summary>
    Public Sub Gravar()

        Dim vSQL As New Text.StringBuilder
        vSQL.Append("insert into " & vNomeEsquemaWeb & ".tbinstituicoes ")
            vSQL.Append(" (")
            vSQL.Append("idinstituicao")
            vSQL.Append(", ")
            vSQL.Append("razaosocial")
            vSQL.Append(", ")
            vSQL.Append("codigonaoperadora")
            vSQL.Append(", ")
            vSQL.Append("cnes")
            vSQL.Append(", ")
            vSQL.Append("idconselho")
            vSQL.Append(", ")
            vSQL.Append("numeroconselho")
            vSQL.Append(", ")
            vSQL.Append("ufconselho")
            vSQL.Append(", ")
            vSQL.Append("cep")
            vSQL.Append(", ")
            vSQL.Append("codmunibge")
            vSQL.Append(", ")
            vSQL.Append("bairro")
            vSQL.Append(", ")
            vSQL.Append("tipologra")
            vSQL.Append(", ")
            vSQL.Append("logradouro")
            vSQL.Append(", ")
            vSQL.Append("numero")
            vSQL.Append(", ")
            vSQL.Append("complemento")
            vSQL.Append(", ")
            vSQL.Append("uf")
            vSQL.Append(", ")
            vSQL.Append("email")
            vSQL.Append(", ")
            vSQL.Append("telefonefixo")
            vSQL.Append(", ")
            vSQL.Append("telefonecelular")
            vSQL.Append(", ")
            vSQL.Append("idconvenio")
            vSQL.Append(", ")
            vSQL.Append("nomecontato")
            vSQL.Append(", ")
            vSQL.Append("cnpj")
            vSQL.Append(", ")
            vSQL.Append("senhaweb")
            vSQL.Append(") ")
            ' From here each value follows the matching column above. Integer properties
            ' (idinstituicao, idconselho, codmunibge, idconvenio) are written unquoted. Every
            ' String property is quoted with its apostrophes stripped, so the stored text can
            ' differ from what was assigned.
            vSQL.Append(" VALUES (")
            vSQL.Append("" & Me.idinstituicao & "")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.razaosocial, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.codigonaoperadora, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.cnes, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("" & Me.idconselho & "")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.numeroconselho, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.ufconselho, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.cep, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("" & Me.codmunibge & "")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.bairro, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.tipologra, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.logradouro, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.numero, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.complemento, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.uf, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.email, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.telefonefixo, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.telefonecelular, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("" & Me.idconvenio & "")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.nomecontato, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.cnpj, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("'" & Replace(Me.senhaweb, "'", "") & "'")
            ' The finished statement is passed as one string to clsDados.ExecutarComando. Any
            ' database error therefore surfaces from that call, not from the string building
            ' above.
            vSQL.Append(");")
            Dim vBanco As New clsDados
            vBanco.ExecutarComando(vSQL.ToString)
    End Sub

    ''' <summary>
    ''' Overwrites every column except idinstituicao on the row whose id equals this object's
    ''' idinstituicao. Properties left unset are written too: an Integer as 0 and a String as
    ''' whatever its quoting produces. The usual order is Buscar to load all fields, then change
    ''' some, then Editar.
    ''' </summary>
    Public Sub Editar()
        Dim vSQL As New Text.StringBuilder
        vSQL.Append("Update " & vNomeEsquemaWeb & ".tbinstituicoes ")
            vSQL.Append("set ")
            vSQL.Append("razaosocial=")
            vSQL.Append("'" & Replace(Me.razaosocial, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("codigonaoperadora=")
            vSQL.Append("'" & Replace(Me.codigonaoperadora, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("cnes=")
            vSQL.Append("'" & Replace(Me.cnes, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("idconselho=")
            vSQL.Append("" & Me.idconselho & "")
            vSQL.Append(", ")
            vSQL.Append("numeroconselho=")
            vSQL.Append("'" & Replace(Me.numeroconselho, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("ufconselho=")
            vSQL.Append("'" & Replace(Me.ufconselho, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("cep=")
            vSQL.Append("'" & Replace(Me.cep, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("codmunibge=")
            vSQL.Append("" & Me.codmunibge & "")
            vSQL.Append(", ")
            vSQL.Append("bairro=")
            vSQL.Append("'" & Replace(Me.bairro, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("tipologra=")
            vSQL.Append("'" & Replace(Me.tipologra, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("logradouro=")
            vSQL.Append("'" & Replace(Me.logradouro, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("numero=")
            vSQL.Append("'" & Replace(Me.numero, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("complemento=")
            vSQL.Append("'" & Replace(Me.complemento, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("uf=")
            vSQL.Append("'" & Replace(Me.uf, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("email=")
            vSQL.Append("'" & Replace(Me.email, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("telefonefixo=")
            vSQL.Append("'" & Replace(Me.telefonefixo, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("telefonecelular=")
            vSQL.Append("'" & Replace(Me.telefonecelular, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("idconvenio=")
            vSQL.Append("" & Me.idconvenio & "")
            vSQL.Append(", ")
            vSQL.Append("nomecontato=")
            vSQL.Append("'" & Replace(Me.nomecontato, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("cnpj=")
            vSQL.Append("'" & Replace(Me.cnpj, "'", "") & "'")
            vSQL.Append(", ")
            vSQL.Append("senhaweb=")
            vSQL.Append("'" & Replace(Me.senhaweb, "'", "") & "'")
            ' The WHERE clause uses idinstituicao unquoted. If it is still 0 because Buscar found
            ' nothing, only a row with id 0 would be changed.
            vSQL.Append(" where idinstituicao=")
            vSQL.Append("" & Me.idinstituicao & ";")
            Dim vBanco As New clsDados
            vBanco.ExecutarComando(vSQL.ToString)

    End Sub
    ''' <summary>
    ''' Deletes the row or rows whose id equals the current idinstituicao. No other property is
    ''' read, so setting only idinstituicao is enough. With the default 0, it targets id 0.
    ''' </summary>
    Public Sub Excluir()
        Dim vSQL As New Text.StringBuilder
        vSQL.Append("Delete From " & vNomeEsquemaWeb & ".tbinstituicoes ")
            vSQL.Append(" where idinstituicao=")
            vSQL.Append("" & Me.idinstituicao & ";")
            Dim vBanco As New clsDados
            vBanco.ExecutarComando(vSQL.ToString)

    End Sub
    ''' <summary>
    ''' Returns every matching row as a DataSet instead of loading this object, so it leaves
    ''' NumRegistros and the properties untouched. Campo, Parametro and Valor are joined with spaces
    ''' and appended with no quoting or apostrophe stripping. The caller supplies the operator and
    ''' any quotes: Pesquisar("razaosocial", "like", "'%ABC%'", ...) yields where razaosocial like
    ''' '%ABC%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim vSQL As New Text.StringBuilder
        vSQL.Append("Select * From " & vNomeEsquemaWeb & ".tbinstituicoes ")
        vSQL.Append("where " & Campo & " ")
        vSQL.Append(Parametro & " ")
        ' Valor is the last piece of the statement, so extra conditions such as "1 and uf='SP'"
        ' passed in it become part of the WHERE clause.
        vSQL.Append(Valor)
        Dim x = vSQL.ToString
        Dim vRs As System.Data.DataSet
        Dim vBanco As New clsDados
        vRs = vBanco.RetornarDataSet(vSQL.ToString)
        Return vRs
    End Function

End Class
