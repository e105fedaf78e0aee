''' <summary>
''' Maps one row of the tbexameslaudos table to private fields with matching properties, and moves
''' that row to and from a MySQL database through clsDados. Buscar and TemLeiautesDisponivel read
''' rows and store the row count in NumRegistros. Gravar, Editar and Excluir build SQL text from the
''' current field values and execute it. The insert does not generate Idexamelaudo, so that value
''' must be set before Gravar runs. Editar and Excluir act on the row whose key matches
''' mIdexamelaudo, and each method creates its own clsDados instance.
''' </summary>
Public Class clnExameslaudosWeb

    ''' <summary>
    ''' Row key: Gravar writes it explicitly, and Editar and Excluir use it as their only
    ''' where-clause filter.
    ''' </summary>
    Private mIdexamelaudo As Integer
    Private midmetodologia As Integer
    Private midmaterial As Integer
    Private mmodelo As Integer
    Private mdescricao As String
    Private mtipoleiaute As Integer
    Private mnotaderodape As String
    Private mobservacaocoleta As String
    Private magrupar As Integer
    ''' <summary>
    ''' Stored as an integer, but TemLeiautesDisponivel's 'and ativo' condition tests it directly as
    ''' a truth value, so MySQL treats any nonzero value as active.
    ''' </summary>
    Private mativo As Integer
    Private mnaoincrementarlinharef As Integer
    Private midexame As Integer
    Private mvolumelaboratorial As String
    Private marmazenamento As String
    Private minterferentes As String

    ''' <summary>
    ''' Row count from the most recent Buscar or TemLeiautesDisponivel call; Pesquisar leaves it
    ''' unchanged.
    ''' </summary>
    Private mNumRegistros As Double

    Property Idexamelaudo() As Integer
        Get
            Return mIdexamelaudo
        End Get
        Set(ByVal Value As Integer)
            mIdexamelaudo = Value
        End Set
    End Property

    Property idmetodologia() As Integer
        Get
            Return midmetodologia
        End Get
        Set(ByVal Value As Integer)
            midmetodologia = Value
        End Set
    End Property

    Property idmaterial() As Integer
        Get
            Return midmaterial
        End Get
        Set(ByVal Value As Integer)
            midmaterial = Value
        End Set
    End Property

    Property modelo() As Integer
        Get
            Return mmodelo
        End Get
        Set(ByVal Value As Integer)
            mmodelo = Value
        End Set
    End Property

    Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal Value As String)
            mdescricao = Value
        End Set
    End Property

    Property tipoleiaute() As Integer
        Get
            Return mtipoleiaute
        End Get
        Set(ByVal Value As Integer)
            mtipoleiaute = Value
        End Set
    End Property

    Property notaderodape() As String
        Get
            Return mnotaderodape
        End Get
        Set(ByVal Value As String)
            mnotaderodape = Value
        End Set
    End Property

    Property observacaocoleta() As String
        Get
            Return mobservacaocoleta
        End Get
        Set(ByVal Value As String)
            mobservacaocoleta = Value
        End Set
    End Property

    Property agrupar() As Integer
        Get
            Return magrupar
        End Get
        Set(ByVal Value As Integer)
            magrupar = Value
        End Set
    End Property

    Property ativo() As Integer
        Get
            Return mativo
        End Get
        Set(ByVal Value As Integer)
            mativo = Value
        End Set
    End Property

    Property naoincrementarlinharef() As Integer
        Get
            Return mnaoincrementarlinharef
        End Get
        Set(ByVal Value As Integer)
            mnaoincrementarlinharef = Value
        End Set
    End Property

    Property volumelaboratorial() As String
        Get
            Return mvolumelaboratorial
        End Get
        Set(ByVal Value As String)
            mvolumelaboratorial = Value
        End Set
    End Property

    Property armazenamento() As String
        Get
            Return marmazenamento
        End Get
        Set(ByVal Value As String)
            marmazenamento = Value
        End Set
    End Property

    Property interferentes() As String
        Get
            Return minterferentes
        End Get
        Set(ByVal Value As String)
            minterferentes = Value
        End Set
    End Property

    Property idexame() As Integer
        Get
            Return midexame
        End Get
        Set(ByVal Value As Integer)
            midexame = Value
        End Set
    End Property

    Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the largest Idexamelaudo by sorting in descending order and taking one row. The table
    ''' name has no vNomeEsquemaWeb prefix, so it resolves against the connection's default schema.
    ''' The value is returned as found, not incremented: with a highest key of 57 the result is 57.
    ''' </summary>
    Function BuscarCod() As Integer
        Dim cmd As String
        Dim x As Integer

        cmd = "select Idexamelaudo from tbexameslaudos order by Idexamelaudo desc limit 1"

        Dim clsBD As New clsDados
        x = clsBD.RetornarIdNumerico(cmd)

        ' Comparing an Integer to Nothing compares it with 0, so a result of 0 becomes 1.
        If x = Nothing Then
            x = 1
        End If

        Return x
    End Function

    ''' <summary>
    ''' Loads the first row whose column Campo equals ValorAProcurar into the properties. Campo is
    ''' placed into the SQL as raw text, so it must be a real column name of tbexameslaudos.
    ''' </summary>
    Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)

        Dim cmd As String
        Dim rs As DataSet

        'concatenando strings (ou caracteres)
        Dim TipodoValor As Type
        ' GetType is called on the value, so a Nothing value raises a NullReferenceException
        ' before any query runs.
        TipodoValor = ValorAProcurar.GetType()

        ' Strings and chars go through the @valor parameter, so the provider handles quoting.
        ' Other types are written straight into the text: an Integer 12 gives Where Campo=12,
        ' while the parameter is still passed but not referenced.
        If TipodoValor.ToString = "System.String" Or TipodoValor.ToString = "System.Char" Then
            cmd = "Select * From " & vNomeEsquemaWeb & ".tbexameslaudos Where " & Campo & "=@valor"
        Else
            cmd = "Select * From " & vNomeEsquemaWeb & ".tbexameslaudos Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim clsBD As New clsDados
        rs = clsBD.RetornarDataSet(cmd, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        ' Only the count is kept; when several rows match, every row after the first is ignored.
        NumRegistros = rs.Tables(0).Rows.Count

        ' With no match, no property is touched, so the instance keeps whatever values it held
        ' before.
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not DBNull. A null column leaves the earlier
            ' property value in place, so reusing an instance can mix values from two rows. The
            ' Object-to-Integer and Object-to-String assignments rely on implicit conversion.
            If Not IsDBNull(rs.Tables(0).Rows(0).Item("Idexamelaudo")) Then
                Idexamelaudo = rs.Tables(0).Rows(0).Item("Idexamelaudo")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idmetodologia")) Then
                idmetodologia = rs.Tables(0).Rows(0).Item("idmetodologia")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idmaterial")) Then
                idmaterial = rs.Tables(0).Rows(0).Item("idmaterial")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("modelo")) Then
                modelo = rs.Tables(0).Rows(0).Item("modelo")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("descricao")) Then
                descricao = rs.Tables(0).Rows(0).Item("descricao")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("tipoleiaute")) Then
                tipoleiaute = rs.Tables(0).Rows(0).Item("tipoleiaute")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("notaderodape")) Then
                notaderodape = rs.Tables(0).Rows(0).Item("notaderodape")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("observacaocoleta")) Then
                observacaocoleta = rs.Tables(0).Rows(0).Item("observacaocoleta")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("agrupar")) Then
                agrupar = rs.Tables(0).Rows(0).Item("agrupar")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("ativo")) Then
                ativo = rs.Tables(0).Rows(0).Item("ativo")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("naoincrementarlinharef")) Then
                naoincrementarlinharef = rs.Tables(0).Rows(0).Item("naoincrementarlinharef")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("idexame")) Then
                idexame = rs.Tables(0).Rows(0).Item("idexame")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("volumelaboratorial")) Then
                volumelaboratorial = rs.Tables(0).Rows(0).Item("volumelaboratorial")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("armazenamento")) Then
                armazenamento = rs.Tables(0).Rows(0).Item("armazenamento")
            End If

            If Not IsDBNull(rs.Tables(0).Rows(0).Item("interferentes")) Then
                interferentes = rs.Tables(0).Rows(0).Item("interferentes")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reports whether at least one active row exists for the exam, optionally narrowed to one
    ''' material. As a side effect it overwrites NumRegistros with the count.
    ''' </summary>
    Function TemLeiautesDisponivel(ByVal pIdexame As Integer, ByVal pIdMaterial As String) As Boolean
        Dim cmd As String
        Dim rs As DataSet

        ' An empty pIdMaterial drops the material filter. Otherwise the material is compared as a
        ' quoted string with each single quote doubled, so 3'A becomes '3''A'.
        If pIdMaterial <> "" Then
            cmd = "Select * From " & vNomeEsquemaWeb & ".tbexameslaudos Where idexame = " & pIdexame & " and idmaterial = '" & Replace(pIdMaterial, "'", "''") & "' and ativo"
        Else
            cmd = "Select * From " & vNomeEsquemaWeb & ".tbexameslaudos Where idexame = " & pIdexame & " and ativo"
        End If

        Dim clsBD As New clsDados
        rs = clsBD.RetornarDataSet(cmd)
        NumRegistros = rs.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            ' Both branches release the same objects before returning; the result only says
            ' whether the count is above zero.
            clsBD = Nothing
            rs.Dispose()
            Return True
        Else
            clsBD = Nothing
            rs.Dispose()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Inserts the current field values as a new row, including the explicit Idexamelaudo, so the
    ''' key must be set beforehand. The column list here must stay in the same order as the values
    ''' appended below.
    ''' </summary>
    Sub Gravar()
        Dim cmd As New System.Text.StringBuilder

        cmd.Append("insert into " & vNomeEsquemaWeb & ".tbexameslaudos ")
        cmd.Append(" (")
        cmd.Append("Idexamelaudo")
        cmd.Append(", ")
        cmd.Append("idmetodologia")
        cmd.Append(", ")
        cmd.Append("idmaterial")
        cmd.Append(", ")
        cmd.Append("modelo")
        cmd.Append(", ")
        cmd.Append("descricao")
        cmd.Append(", ")
        cmd.Append("tipoleiaute")
        cmd.Append(", ")
        cmd.Append("notaderodape")
        cmd.Append(", ")
        cmd.Append("observacaocoleta")
        cmd.Append(", ")
        cmd.Append("agrupar")
        cmd.Append(", ")
        cmd.Append("ativo")
        cmd.Append(", ")
        cmd.Append("volumelaboratorial")
        cmd.Append(", ")
        cmd.Append("armazenamento")
        cmd.Append(", ")
        cmd.Append("idexame")
        cmd.Append(", ")
        cmd.Append("naoincrementarlinharef")
        cmd.Append(", ")
        cmd.Append("interferentes")
        cmd.Append(") ")
        cmd.Append(" VALUES (")
        cmd.Append(mIdexamelaudo)

        cmd.Append(", ")
        cmd.Append(midmetodologia)

        cmd.Append(", ")
        cmd.Append(midmaterial)

        cmd.Append(", ")
        cmd.Append(mmodelo)

        cmd.Append(", ")
        ' Text values are quoted after a fixed cleanup: Nothing becomes an empty string, trailing
        ' spaces are trimmed, backslashes are doubled and single quotes are removed rather than
        ' escaped. For example, a description of a'b\c followed by two spaces is written as
        ' 'ab\\c'.
        cmd.Append("'" & Replace(Replace(If(mdescricao, "").TrimEnd, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        cmd.Append(mtipoleiaute)

        cmd.Append(", ")
        cmd.Append("'" & Replace(Replace(If(mnotaderodape, "").TrimEnd, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        cmd.Append("'" & Replace(Replace(If(mobservacaocoleta, "").TrimEnd, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        cmd.Append(magrupar)

        cmd.Append(", ")
        cmd.Append(mativo)

        cmd.Append(", ")
        ' volumelaboratorial, like interferentes below, gets no Nothing coalescing or TrimEnd,
        ' unlike descricao, notaderodape, observacaocoleta and armazenamento. Trailing spaces in
        ' these two are therefore stored as given.
        cmd.Append("'" & Replace(Replace(mvolumelaboratorial, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        cmd.Append("'" & Replace(Replace(If(marmazenamento, "").TrimEnd, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        ' idexame is appended as its ToString text; the other integers are appended directly,
        ' which yields the same digits.
        cmd.Append(midexame.ToString)

        cmd.Append(", ")
        cmd.Append(mnaoincrementarlinharef)

        cmd.Append(", ")
        cmd.Append("'" & Replace(Replace(minterferentes, "\", "\\"), "'", "") & "'")

        cmd.Append(");")

        Dim clsDb As New clsDados
        clsDb.ExecutarComando(cmd.ToString)
    End Sub

    ''' <summary>
    ''' Rewrites every column except the key on the row whose Idexamelaudo equals mIdexamelaudo; if
    ''' no row has that key, nothing changes. The whole row is overwritten, so load it with Buscar
    ''' first when only some properties are meant to change.
    ''' </summary>
    Sub Editar()
        Dim cmd As New System.Text.StringBuilder

        cmd.Append("Update " & vNomeEsquemaWeb & ".tbexameslaudos ")
        cmd.Append("set ")

        cmd.Append("idmetodologia=")
        cmd.Append(midmetodologia)

        cmd.Append(", ")
        cmd.Append("idmaterial=")
        cmd.Append(midmaterial)

        cmd.Append(", ")
        cmd.Append("modelo=")
        cmd.Append(mmodelo)

        cmd.Append(", ")
        cmd.Append("descricao=")
        ' Text values get the same backslash doubling and quote removal as in Gravar, but no
        ' Nothing coalescing or TrimEnd. The same input can therefore be stored differently by
        ' Gravar and by Editar.
        cmd.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        cmd.Append("tipoleiaute=")
        cmd.Append(mtipoleiaute)

        cmd.Append(", ")
        cmd.Append("notaderodape=")
        cmd.Append("'" & Replace(Replace(mnotaderodape, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        cmd.Append("observacaocoleta=")
        cmd.Append("'" & Replace(Replace(mobservacaocoleta, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        cmd.Append("agrupar=")
        cmd.Append(magrupar)

        cmd.Append(", ")
        cmd.Append("ativo=")
        cmd.Append(mativo)

        cmd.Append(", ")
        cmd.Append("naoincrementarlinharef=")
        cmd.Append(mnaoincrementarlinharef)

        cmd.Append(", ")
        cmd.Append("volumelaboratorial=")
        cmd.Append("'" & Replace(Replace(mvolumelaboratorial, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        cmd.Append("armazenamento=")
        cmd.Append("'" & Replace(Replace(marmazenamento, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        cmd.Append("interferentes=")
        cmd.Append("'" & Replace(Replace(minterferentes, "\", "\\"), "'", "") & "'")

        cmd.Append(", ")
        cmd.Append("idexame=")
        cmd.Append(midexame)

        ' The key is appended last and is the only filter.
        cmd.Append(" where Idexamelaudo=")
        cmd.Append(mIdexamelaudo & ";")

        Dim clsDB As New clsDados
        clsDB.ExecutarComando(cmd.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the row keyed by mIdexamelaudo; if the field is still at its default of 0, the
    ''' statement targets key 0.
    ''' </summary>
    Sub Excluir()
        Dim cmd As New System.Text.StringBuilder

        cmd.Append("Delete From " & vNomeEsquemaWeb & ".tbexameslaudos ")
        cmd.Append(" where Idexamelaudo=")
        cmd.Append(mIdexamelaudo & ";")

        Dim clsDB As New clsDados
        clsDB.ExecutarComando(cmd.ToString)
    End Sub

    ''' <summary>
    ''' Runs a free-form filter built from Campo, Parametro and Valor joined by spaces, with no
    ''' quoting added. Valor must already be a SQL literal: Campo descricao, Parametro like and
    ''' Valor '%urina%' give where descricao like '%urina%'. The DataSet is returned as is, and
    ''' NumRegistros is not updated.
    ''' </summary>
    Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, Optional ByVal tipo As String = Nothing) As DataSet
        Dim cmd As New System.Text.StringBuilder
        Dim rs As DataSet

        cmd.Append("Select * From " & vNomeEsquemaWeb & ".tbexameslaudos ")
        cmd.Append("where " & Campo & " ")
        cmd.Append(Parametro & " ")
        cmd.Append(Valor)

        Dim sCmd As String = cmd.ToString

        Dim clsBD As New clsDados
        rs = clsBD.RetornarDataSet(cmd.ToString)

        Return rs
    End Function
End Class
