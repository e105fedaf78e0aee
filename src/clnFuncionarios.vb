''' <summary>
''' Loads, stores and lists employee rows of the tbfuncionarios table, with each column mirrored in
''' a private field and a public property. Buscar and Buscar2 run a SELECT through clsDados, record
''' the row count in NumRegistros and copy the first row into the properties. Along the way they
''' derive registrocompleto from a clnConselhos lookup and build image file paths from vPathImagens.
''' Gravar, Editar, EditarConfigAssinatura and Excluir write the current property values back as SQL
''' text built by concatenation. Editar and Excluir target the row whose key is held in
''' idfuncionario, so that property must be set first, usually by a prior Buscar. Pesquisar and
''' pesquisarGrid return whole DataSets for list screens without touching the object's fields.
''' </summary>
Public Class clnFuncionarios
    Private midfuncionario As Integer
    Private mnome As String
    Private mcpf As String
    Private mrg As String
    Private mctps As String
    Private mcns As String
    Private mdatanascimento As Date
    Private mtelefonefixo As String
    Private mtelefonecelular As String
    Private memail As String
    ''' <summary>
    ''' Derived text and not a table column: Buscar and Buscar2 build it from the council code and
    ''' the registration number, and no write method sends it to the database.
    ''' </summary>
    Private mregistrocompleto As String
    Private msexo As Integer
    Private mcep As String
    Private mbairro As String
    Private mlogradouro As String
    Private mnumero As String
    Private mcomplemento As String
    Private muf As String
    Private mcodmunibge As Integer
    Private mcargo As String
    Private mrt As Integer
    Private midconselho As Integer
    Private mnumregistro As String
    Private mbiomedicofarmaceutico As Integer
    Private mstatus As Integer
    Private midusuario As Integer
    Private midcbos As Integer
    ''' <summary>
    ''' Holds a file path built from vPathImagens and the row id when the foto column is not null,
    ''' and an empty string otherwise; no method here writes the image file or reads the column's
    ''' content.
    ''' </summary>
    Private marquivofoto As String
    Private marquivoassinatura As String

    ''' <summary>
    ''' These four signature layout values are filled by Buscar and Buscar2, but only
    ''' EditarConfigAssinatura writes them back; Gravar and Editar leave these columns untouched.
    ''' </summary>
    Private malturaass As Integer
    Private mlarguraass As Integer
    Private msomalinhaass As Integer
    Private msomacolunaass As Integer

    ''' <summary>
    ''' Row count from the last Buscar or Buscar2 call, stored as a Double; callers test it to learn
    ''' whether the other properties were refreshed, because on zero rows they keep their previous
    ''' values.
    ''' </summary>
    Private mNumRegistros As Double

    ''' <summary>
    ''' Primary key used in the WHERE clause of Editar and Excluir; Gravar leaves it out of the
    ''' insert column list, so setting it has no effect on a new row.
    ''' </summary>
    Public Property idfuncionario() As Integer
        Get
            Return midfuncionario
        End Get
        Set(ByVal value As Integer)
            midfuncionario = value
        End Set
    End Property
    Public Property nome() As String
        Get
            Return mnome
        End Get
        Set(ByVal value As String)
            mnome = value
        End Set
    End Property
    Public Property cpf() As String
        Get
            Return mcpf
        End Get
        Set(ByVal value As String)
            mcpf = value
        End Set
    End Property
    Public Property rg() As String
        Get
            Return mrg
        End Get
        Set(ByVal value As String)
            mrg = value
        End Set
    End Property
    Public Property ctps() As String
        Get
            Return mctps
        End Get
        Set(ByVal value As String)
            mctps = value
        End Set
    End Property
    Public Property cns() As String
        Get
            Return mcns
        End Get
        Set(ByVal value As String)
            mcns = value
        End Set
    End Property
    ''' <summary>
    ''' If never assigned, this holds the Date default, and that value is still passed to
    ''' FormatoDataSql by Gravar and Editar.
    ''' </summary>
    Public Property datanascimento() As Date
        Get
            Return mdatanascimento
        End Get
        Set(ByVal value As Date)
            mdatanascimento = value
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
    Public Property email() As String
        Get
            Return memail
        End Get
        Set(ByVal value As String)
            memail = value
        End Set
    End Property
    Public Property sexo() As Integer
        Get
            Return msexo
        End Get
        Set(ByVal value As Integer)
            msexo = value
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
    Public Property bairro() As String
        Get
            Return mbairro
        End Get
        Set(ByVal value As String)
            mbairro = value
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
    Public Property codmunibge() As Integer
        Get
            Return mcodmunibge
        End Get
        Set(ByVal value As Integer)
            mcodmunibge = value
        End Set
    End Property
    Public Property cargo() As String
        Get
            Return mcargo
        End Get
        Set(ByVal value As String)
            mcargo = value
        End Set
    End Property
    Public Property rt() As Integer
        Get
            Return mrt
        End Get
        Set(ByVal value As Integer)
            mrt = value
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
    ''' <summary>
    ''' Loaded by the searches and saved only through EditarConfigAssinatura, together with
    ''' larguraass, somalinhaass and somacolunaass.
    ''' </summary>
    Public Property alturaass() As Integer
        Get
            Return malturaass
        End Get
        Set(ByVal value As Integer)
            malturaass = value
        End Set
    End Property
    Public Property larguraass() As Integer
        Get
            Return mlarguraass
        End Get
        Set(ByVal value As Integer)
            mlarguraass = value
        End Set
    End Property
    Public Property somalinhaass() As Integer
        Get
            Return msomalinhaass
        End Get
        Set(ByVal value As Integer)
            msomalinhaass = value
        End Set
    End Property
    Public Property somacolunaass() As Integer
        Get
            Return msomacolunaass
        End Get
        Set(ByVal value As Integer)
            msomacolunaass = value
        End Set
    End Property
    Public Property numregistro() As String
        Get
            Return mnumregistro
        End Get
        Set(ByVal value As String)
            mnumregistro = value
        End Set
    End Property
    Public Property biomedicofarmaceutico() As Integer
        Get
            Return mbiomedicofarmaceutico
        End Get
        Set(ByVal value As Integer)
            mbiomedicofarmaceutico = value
        End Set
    End Property
    Public Property status() As Integer
        Get
            Return mstatus
        End Get
        Set(ByVal value As Integer)
            mstatus = value
        End Set
    End Property
    Public Property idusuario() As Integer
        Get
            Return midusuario
        End Get
        Set(ByVal value As Integer)
            midusuario = value
        End Set
    End Property
    Public Property idcbos() As Integer
        Get
            Return midcbos
        End Get
        Set(ByVal value As Integer)
            midcbos = value
        End Set
    End Property
    Public Property arquivofoto() As String
        Get
            Return marquivofoto
        End Get
        Set(ByVal value As String)
            marquivofoto = value
        End Set
    End Property
    Public Property arquivoassinatura() As String
        Get
            Return marquivoassinatura
        End Get
        Set(ByVal value As String)
            marquivoassinatura = value
        End Set
    End Property
    ''' <summary>
    ''' Recomputed on every successful search: an empty string when idconselho is null, otherwise
    ''' the council code and the registration number joined by a space.
    ''' </summary>
    Public Property registrocompleto() As String
        Get
            Return mregistrocompleto
        End Get
        Set(ByVal value As String)
            mregistrocompleto = value
        End Set
    End Property
    ''' <summary>
    ''' Set to the number of rows returned by the last search; only the first row is copied into the
    ''' properties even when this is greater than 1.
    ''' </summary>
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the highest idfuncionario in the table, not the next free one; for ids 3, 8 and 5
    ''' the result is 8. The query uses the bare table name, without the schema prefix used by the
    ''' other methods.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim strBusca As String
        strBusca = "select idfuncionario from tbfuncionarios order by idfuncionario desc limit 1"
        Dim varRetorno As Integer
        Dim objDados As New clsDados
        varRetorno = objDados.RetornarIdNumerico(strBusca)
        ' A lookup result of 0 is mapped to 1, so a caller cannot tell a table whose top id is 1
        ' from a lookup that yielded 0.
        If varRetorno = 0 Then
            varRetorno = 1
        End If
        Return varRetorno
    End Function
    ''' <summary>
    ''' Finds an employee by one column and copies the first matching row into this object. Campo is
    ''' inserted into the SQL as is, so it must be a real column name. ValorAProcurar must not be
    ''' Nothing, because GetType is called on it before anything else.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim sbBusca As String
        Dim t As Type
        t = ValorAProcurar.GetType
        ' String and Char values are quoted, with each backslash doubled and each single quote
        ' doubled; Buscar("nome", "a'b\c") produces the condition nome='a''b\\c'.
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            sbBusca = "Select * From jalnenex.tbfuncionarios Where " & Campo & "='" & Replace(Replace(CStr(ValorAProcurar), "\", "\\"), "'", "''") & "'"
        Else
            ' Any other type is concatenated through its default string form with no quotes, so
            ' Buscar("idfuncionario", 5) yields idfuncionario=5.
            sbBusca = "Select * From jalnenex.tbfuncionarios Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim dsFunc As DataSet
        Dim objBanco As New clsDados
        dsFunc = objBanco.RetornarDataSet(sbBusca)
        ' Reads Tables(0) directly, so the result returned by RetornarDataSet must contain at
        ' least one table even when no row matches.
        Me.NumRegistros = dsFunc.Tables(0).Rows.Count
        ' When no row matches, nothing below runs and every property keeps whatever value it had
        ' before the call.
        If Me.NumRegistros > 0 Then
            ' Each column is copied only when it is not DBNull; a null column leaves the property
            ' holding its previous value, so reusing one instance across searches can carry old
            ' data into fields that are null in the new row.
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("idfuncionario")) = False Then Me.idfuncionario = dsFunc.Tables(0).Rows(0).Item("idfuncionario")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("nome")) = False Then Me.nome = dsFunc.Tables(0).Rows(0).Item("nome")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("cpf")) = False Then Me.cpf = dsFunc.Tables(0).Rows(0).Item("cpf")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("rg")) = False Then Me.rg = dsFunc.Tables(0).Rows(0).Item("rg")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("ctps")) = False Then Me.ctps = dsFunc.Tables(0).Rows(0).Item("ctps")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("cns")) = False Then Me.cns = dsFunc.Tables(0).Rows(0).Item("cns")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("datanascimento")) = False Then Me.datanascimento = dsFunc.Tables(0).Rows(0).Item("datanascimento")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("telefonefixo")) = False Then Me.telefonefixo = dsFunc.Tables(0).Rows(0).Item("telefonefixo")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("telefonecelular")) = False Then Me.telefonecelular = dsFunc.Tables(0).Rows(0).Item("telefonecelular")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("email")) = False Then Me.email = dsFunc.Tables(0).Rows(0).Item("email")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("sexo")) = False Then Me.sexo = dsFunc.Tables(0).Rows(0).Item("sexo")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("cep")) = False Then Me.cep = dsFunc.Tables(0).Rows(0).Item("cep")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("bairro")) = False Then Me.bairro = dsFunc.Tables(0).Rows(0).Item("bairro")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("logradouro")) = False Then Me.logradouro = dsFunc.Tables(0).Rows(0).Item("logradouro")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("numero")) = False Then Me.numero = dsFunc.Tables(0).Rows(0).Item("numero")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("complemento")) = False Then Me.complemento = dsFunc.Tables(0).Rows(0).Item("complemento")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("uf")) = False Then Me.uf = dsFunc.Tables(0).Rows(0).Item("uf")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("codmunibge")) = False Then Me.codmunibge = dsFunc.Tables(0).Rows(0).Item("codmunibge")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("cargo")) = False Then Me.cargo = dsFunc.Tables(0).Rows(0).Item("cargo")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("rt")) = False Then Me.rt = dsFunc.Tables(0).Rows(0).Item("rt")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("alturaass")) = False Then Me.alturaass = dsFunc.Tables(0).Rows(0).Item("alturaass")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("larguraass")) = False Then Me.larguraass = dsFunc.Tables(0).Rows(0).Item("larguraass")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("somalinhaass")) = False Then Me.somalinhaass = dsFunc.Tables(0).Rows(0).Item("somalinhaass")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("somacolunaass")) = False Then Me.somacolunaass = dsFunc.Tables(0).Rows(0).Item("somacolunaass")
            ' Cleared unconditionally, unlike the other properties, so a row without a council
            ' never shows the previous row's registration text.
            Me.registrocompleto = ""
            ' numregistro is read only inside this branch, so a row with a null idconselho leaves
            ' numregistro unchanged even when the column holds a value.
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("idconselho")) = False Then
                Me.idconselho = dsFunc.Tables(0).Rows(0).Item("idconselho")
                Dim m As New Text.StringBuilder
                m.Append("")
                Dim objConselho As New clnConselhos
                objConselho.Buscar("idconselho", Me.idconselho)
                ' The council code is added only when the lookup finds exactly one row; with zero
                ' or several rows, only the registration number remains.
                If objConselho.NumRegistros = 1 Then
                    m.Append(objConselho.sigla & " ")
                End If
                ' With council code XYZ and number 1234, the builder holds "XYZ 1234"; with no
                ' number it holds "XYZ ", which the Trim below reduces to "XYZ".
                If IsDBNull(dsFunc.Tables(0).Rows(0).Item("numregistro")) = False Then
                    Me.numregistro = dsFunc.Tables(0).Rows(0).Item("numregistro")
                    m.Append(Me.numregistro)
                End If
                ' Trim also removes any leading or trailing spaces that are stored in numregistro
                ' itself.
                Me.registrocompleto = m.ToString.Trim
                objConselho = Nothing
            End If
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("biomedicofarmaceutico")) = False Then Me.biomedicofarmaceutico = dsFunc.Tables(0).Rows(0).Item("biomedicofarmaceutico")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("status")) = False Then Me.status = dsFunc.Tables(0).Rows(0).Item("status")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("idusuario")) = False Then Me.idusuario = dsFunc.Tables(0).Rows(0).Item("idusuario")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("idcbos")) = False Then Me.idcbos = dsFunc.Tables(0).Rows(0).Item("idcbos")
            ' Both paths are reset before checking the image columns, so a stale path from an
            ' earlier row cannot survive.
            Me.arquivofoto = ""
            Me.arquivoassinatura = ""
            ' Only the presence of data in the foto column is tested; for idfuncionario 7, the
            ' path becomes vPathImagens followed by \imgfunc7.jpg, whether or not that file
            ' exists.
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("foto")) = False Then
                Me.arquivofoto = vPathImagens & "\imgfunc" & dsFunc.Tables(0).Rows(0).Item("idfuncionario") & ".jpg"
            End If
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("imagemassinatura")) = False Then
                Me.arquivoassinatura = vPathImagens & "\imgassfunc" & dsFunc.Tables(0).Rows(0).Item("idfuncionario") & ".jpg"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same loading as Buscar, but the WHERE clause joins two conditions with AND, each made by
    ''' concatenating a column, an operator and a value that the caller must already format as SQL,
    ''' quotes included.
    ''' </summary>
    Public Sub Buscar2(ByVal pCampo1 As String, ByVal pParametro1 As String, ByVal pValorAProcurar1 As String, ByVal pCampo2 As String, ByVal pParametro2 As String, ByVal pValorAProcurar2 As String)
        Dim sbBusca As String
        sbBusca = "Select * From jalnenex.tbfuncionarios Where " & pCampo1 & pParametro1 & pValorAProcurar1 & " and " & pCampo2 & pParametro2 & pValorAProcurar2 & ""
        ' Every pair of consecutive single quotes in the whole statement collapses to one, so a
        ' value passed as ''X'' arrives as 'X'; a value meant to contain an escaped quote loses
        ' its escape.
        sbBusca = Replace(sbBusca, "''", "'")
        Dim dsFunc As DataSet
        Dim objBanco As New clsDados
        dsFunc = objBanco.RetornarDataSet(sbBusca)
        Me.NumRegistros = dsFunc.Tables(0).Rows.Count
        ' From here on the steps match Buscar line for line, including keeping old values for null
        ' columns and resetting registrocompleto and both image paths.
        If Me.NumRegistros > 0 Then
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("idfuncionario")) = False Then Me.idfuncionario = dsFunc.Tables(0).Rows(0).Item("idfuncionario")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("nome")) = False Then Me.nome = dsFunc.Tables(0).Rows(0).Item("nome")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("cpf")) = False Then Me.cpf = dsFunc.Tables(0).Rows(0).Item("cpf")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("rg")) = False Then Me.rg = dsFunc.Tables(0).Rows(0).Item("rg")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("ctps")) = False Then Me.ctps = dsFunc.Tables(0).Rows(0).Item("ctps")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("cns")) = False Then Me.cns = dsFunc.Tables(0).Rows(0).Item("cns")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("datanascimento")) = False Then Me.datanascimento = dsFunc.Tables(0).Rows(0).Item("datanascimento")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("telefonefixo")) = False Then Me.telefonefixo = dsFunc.Tables(0).Rows(0).Item("telefonefixo")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("telefonecelular")) = False Then Me.telefonecelular = dsFunc.Tables(0).Rows(0).Item("telefonecelular")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("email")) = False Then Me.email = dsFunc.Tables(0).Rows(0).Item("email")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("sexo")) = False Then Me.sexo = dsFunc.Tables(0).Rows(0).Item("sexo")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("cep")) = False Then Me.cep = dsFunc.Tables(0).Rows(0).Item("cep")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("bairro")) = False Then Me.bairro = dsFunc.Tables(0).Rows(0).Item("bairro")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("logradouro")) = False Then Me.logradouro = dsFunc.Tables(0).Rows(0).Item("logradouro")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("numero")) = False Then Me.numero = dsFunc.Tables(0).Rows(0).Item("numero")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("complemento")) = False Then Me.complemento = dsFunc.Tables(0).Rows(0).Item("complemento")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("uf")) = False Then Me.uf = dsFunc.Tables(0).Rows(0).Item("uf")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("codmunibge")) = False Then Me.codmunibge = dsFunc.Tables(0).Rows(0).Item("codmunibge")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("cargo")) = False Then Me.cargo = dsFunc.Tables(0).Rows(0).Item("cargo")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("rt")) = False Then Me.rt = dsFunc.Tables(0).Rows(0).Item("rt")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("alturaass")) = False Then Me.alturaass = dsFunc.Tables(0).Rows(0).Item("alturaass")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("larguraass")) = False Then Me.larguraass = dsFunc.Tables(0).Rows(0).Item("larguraass")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("somalinhaass")) = False Then Me.somalinhaass = dsFunc.Tables(0).Rows(0).Item("somalinhaass")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("somacolunaass")) = False Then Me.somacolunaass = dsFunc.Tables(0).Rows(0).Item("somacolunaass")
            Me.registrocompleto = ""
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("idconselho")) = False Then
                Me.idconselho = dsFunc.Tables(0).Rows(0).Item("idconselho")
                Dim m As New Text.StringBuilder
                m.Append("")
                Dim objConselho As New clnConselhos
                objConselho.Buscar("idconselho", Me.idconselho)
                If objConselho.NumRegistros = 1 Then
                    m.Append(objConselho.sigla & " ")
                End If
                If IsDBNull(dsFunc.Tables(0).Rows(0).Item("numregistro")) = False Then
                    Me.numregistro = dsFunc.Tables(0).Rows(0).Item("numregistro")
                    m.Append(Me.numregistro)
                End If
                Me.registrocompleto = m.ToString.Trim
                objConselho = Nothing
            End If
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("biomedicofarmaceutico")) = False Then Me.biomedicofarmaceutico = dsFunc.Tables(0).Rows(0).Item("biomedicofarmaceutico")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("status")) = False Then Me.status = dsFunc.Tables(0).Rows(0).Item("status")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("idusuario")) = False Then Me.idusuario = dsFunc.Tables(0).Rows(0).Item("idusuario")
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("idcbos")) = False Then Me.idcbos = dsFunc.Tables(0).Rows(0).Item("idcbos")
            Me.arquivofoto = ""
            Me.arquivoassinatura = ""
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("foto")) = False Then
                Me.arquivofoto = vPathImagens & "\imgfunc" & dsFunc.Tables(0).Rows(0).Item("idfuncionario") & ".jpg"
            End If
            If IsDBNull(dsFunc.Tables(0).Rows(0).Item("imagemassinatura")) = False Then
                Me.arquivoassinatura = vPathImagens & "\imgassfunc" & dsFunc.Tables(0).Rows(0).Item("idfuncionario") & ".jpg"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts the current property values as a new row. The column list and the VALUES list must
    ''' stay in the same order, 25 entries each, from nome through idcbos. idfuncionario, the four
    ''' signature layout columns and the two image columns are not written.
    ''' </summary>
    Public Sub Gravar()
        Dim strComando As New System.Text.StringBuilder
        strComando.Append("insert into jalnenex.tbfuncionarios ")
        strComando.Append(" (")
        strComando.Append("nome")
        strComando.Append(", ")
        strComando.Append("cpf")
        strComando.Append(", ")
        strComando.Append("rg")
        strComando.Append(", ")
        strComando.Append("ctps")
        strComando.Append(", ")
        strComando.Append("cns")
        strComando.Append(", ")
        strComando.Append("datanascimento")
        strComando.Append(", ")
        strComando.Append("telefonefixo")
        strComando.Append(", ")
        strComando.Append("telefonecelular")
        strComando.Append(", ")
        strComando.Append("email")
        strComando.Append(", ")
        strComando.Append("sexo")
        strComando.Append(", ")
        strComando.Append("cep")
        strComando.Append(", ")
        strComando.Append("bairro")
        strComando.Append(", ")
        strComando.Append("logradouro")
        strComando.Append(", ")
        strComando.Append("numero")
        strComando.Append(", ")
        strComando.Append("complemento")
        strComando.Append(", ")
        strComando.Append("uf")
        strComando.Append(", ")
        strComando.Append("codmunibge")
        strComando.Append(", ")
        strComando.Append("cargo")
        strComando.Append(", ")
        strComando.Append("rt")
        strComando.Append(", ")
        strComando.Append("idconselho")
        strComando.Append(", ")
        strComando.Append("numregistro")
        strComando.Append(", ")
        strComando.Append("biomedicofarmaceutico")
        strComando.Append(", ")
        strComando.Append("status")
        strComando.Append(", ")
        strComando.Append("idusuario")
        strComando.Append(", ")
        strComando.Append("idcbos")
        strComando.Append(") ")
        ' The VALUES part mirrors the column list above entry for entry; adding a column means
        ' adding it in both places at the same position.
        strComando.Append(" VALUES (")
        ' Text values have every single quote removed rather than escaped, so a stored value
        ' "d'água" becomes "dágua" in the database.
        strComando.Append("'" & Replace(Me.nome, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.cpf, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.rg, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.ctps, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.cns, "'", "") & "'")
        strComando.Append(", ")
        ' Whatever FormatoDataSql returns is placed without quotes of its own, so it must already
        ' be a complete SQL date expression.
        strComando.Append("" & FormatoDataSql(Me.datanascimento) & "")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.telefonefixo, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.telefonecelular, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.email, "'", "") & "'")
        strComando.Append(", ")
        ' Integer properties are written unquoted; any that were never set are written as 0.
        strComando.Append("" & Me.sexo & "")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.cep, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.bairro, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.logradouro, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.numero, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.complemento, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.uf, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("" & Me.codmunibge & "")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.cargo, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("" & Me.rt & "")
        strComando.Append(", ")
        ' A value of 0 is written as is, even for an employee without a council.
        strComando.Append("" & Me.idconselho & "")
        strComando.Append(", ")
        strComando.Append("'" & Replace(Me.numregistro, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("" & Me.biomedicofarmaceutico & "")
        strComando.Append(", ")
        strComando.Append("" & Me.status & "")
        strComando.Append(", ")
        strComando.Append("" & Me.idusuario & "")
        strComando.Append(", ")
        strComando.Append("" & Me.idcbos & "")
        strComando.Append(");")
        ' The local variable shares its name with the clsDados type; the command runs as a single
        ' statement, and nothing is returned to the caller.
        Dim clsDados As New clsDados
        clsDados.ExecutarComando(strComando.ToString)
    End Sub
    ''' <summary>
    ''' Overwrites the same 25 columns that Gravar inserts, on the row whose key equals
    ''' idfuncionario. It leaves the signature layout and image columns as they are, and text values
    ''' again have single quotes stripped.
    ''' </summary>
    Public Sub Editar()
        Dim strComando As New System.Text.StringBuilder
        strComando.Append("Update jalnenex.tbfuncionarios ")
        strComando.Append("set ")
        strComando.Append("nome=")
        strComando.Append("'" & Replace(Me.nome, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("cpf=")
        strComando.Append("'" & Replace(Me.cpf, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("rg=")
        strComando.Append("'" & Replace(Me.rg, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("ctps=")
        strComando.Append("'" & Replace(Me.ctps, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("cns=")
        strComando.Append("'" & Replace(Me.cns, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("datanascimento=")
        strComando.Append(FormatoDataSql(Me.datanascimento))
        strComando.Append(", ")
        strComando.Append("telefonefixo=")
        strComando.Append("'" & Replace(Me.telefonefixo, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("telefonecelular=")
        strComando.Append("'" & Replace(Me.telefonecelular, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("email=")
        strComando.Append("'" & Replace(Me.email, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("sexo=")
        strComando.Append("" & Me.sexo & "")
        strComando.Append(", ")
        strComando.Append("cep=")
        strComando.Append("'" & Replace(Me.cep, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("bairro=")
        strComando.Append("'" & Replace(Me.bairro, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("logradouro=")
        strComando.Append("'" & Replace(Me.logradouro, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("numero=")
        strComando.Append("'" & Replace(Me.numero, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("complemento=")
        strComando.Append("'" & Replace(Me.complemento, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("uf=")
        strComando.Append("'" & Replace(Me.uf, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("codmunibge=")
        strComando.Append("" & Me.codmunibge & "")
        strComando.Append(", ")
        strComando.Append("cargo=")
        strComando.Append("'" & Replace(Me.cargo, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("rt=")
        strComando.Append("" & Me.rt & "")
        strComando.Append(", ")
        strComando.Append("idconselho=")
        strComando.Append("" & Me.idconselho & "")
        strComando.Append(", ")
        strComando.Append("numregistro=")
        strComando.Append("'" & Replace(Me.numregistro, "'", "") & "'")
        strComando.Append(", ")
        strComando.Append("biomedicofarmaceutico=")
        strComando.Append("" & Me.biomedicofarmaceutico & "")
        strComando.Append(", ")
        strComando.Append("status=")
        strComando.Append("" & Me.status & "")
        strComando.Append(", ")
        strComando.Append("idusuario=")
        strComando.Append("" & Me.idusuario & "")
        strComando.Append(", ")
        strComando.Append("idcbos=")
        strComando.Append("" & Me.idcbos & "")
        ' If idfuncionario matches no row, the UPDATE changes nothing and no error is raised by
        ' this method.
        strComando.Append(" where idfuncionario=")
        strComando.Append("" & Me.idfuncionario & ";")
        Dim objDados As New clsDados
        objDados.ExecutarComando(strComando.ToString)

    End Sub
    ''' <summary>
    ''' Saves only the four signature layout values. The target row comes from the pidfuncionario
    ''' parameter rather than from Me.idfuncionario, so the two can differ.
    ''' </summary>
    Public Sub EditarConfigAssinatura(ByVal pidfuncionario As Integer)
        Dim strComando As New System.Text.StringBuilder
        strComando.Append("Update jalnenex.tbfuncionarios ")
        strComando.Append("set ")
        strComando.Append("alturaass=")
        strComando.Append("" & Me.alturaass & "")
        strComando.Append(", ")
        strComando.Append("larguraass=")
        strComando.Append("" & Me.larguraass & "")
        strComando.Append(", ")
        strComando.Append("somalinhaass=")
        strComando.Append("" & Me.somalinhaass & "")
        strComando.Append(", ")
        strComando.Append("somacolunaass=")
        strComando.Append("" & Me.somacolunaass & "")
        ' The key is taken from the parameter, so the layout values may be written to a row other
        ' than the one loaded into this object.
        strComando.Append(" where idfuncionario=")
        strComando.Append("" & pidfuncionario & ";")
        Dim objDados As New clsDados
        objDados.ExecutarComando(strComando.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the row whose key equals idfuncionario; with the Integer default of 0 it affects
    ''' only a row whose id is 0.
    ''' </summary>
    Public Sub Excluir()
        Dim strComando As New System.Text.StringBuilder
        strComando.Append("Delete From jalnenex.tbfuncionarios ")
        strComando.Append(" where idfuncionario=")
        strComando.Append("" & Me.idfuncionario & ";")
        Dim objDados As New clsDados
        objDados.ExecutarComando(strComando.ToString)
    End Sub
    ''' <summary>
    ''' Returns every column of the rows matching one condition, with no ordering. Campo, Parametro
    ''' and Valor are joined with spaces, so Valor must carry its own quotes: "cargo", "like",
    ''' "'%x%'" gives where cargo like '%x%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim consulta As New System.Text.StringBuilder
        consulta.Append("Select * From jalnenex.tbfuncionarios ")
        consulta.Append("where " & Campo & " ")
        consulta.Append(Parametro & " ")
        consulta.Append(Valor)
        Dim t As String
        t = consulta.ToString
        Dim dsProfissional As DataSet
        Dim objBanco As New clsDados
        ' The DataSet is returned as received from clsDados; this object's properties and
        ' NumRegistros are not changed.
        dsProfissional = objBanco.RetornarDataSet(consulta.ToString)
        Return dsProfissional
    End Function
    ''' <summary>
    ''' Returns six columns of employees for a grid, always sorted by nome. campo must not be
    ''' Nothing, because it is trimmed before the filter is added.
    ''' </summary>
    Public Function pesquisarGrid(ByVal campo As String, ByVal parametro As String, ByVal valor As String, ByVal tipo As String) As DataSet
        Dim consulta As New System.Text.StringBuilder
        ' vNomeEsquema is concatenated directly before tbfuncionarios, so it must end with
        ' whatever separator the qualified name needs; the other methods use the fixed jalnenex
        ' schema instead.
        consulta.Append("select idfuncionario, Nome, CPF, cargo, telefonefixo, telefonecelular from " & vNomeEsquema & "tbfuncionarios ")
        ' A blank or whitespace-only campo skips the filter entirely, so every row is returned.
        If campo.Trim <> "" Then
            consulta.Append("where " & campo & " ")
            consulta.Append(parametro & " ")
            consulta.Append(valor)
        End If
        ' The leading space keeps ORDER BY apart from the value text, which is appended with no
        ' trailing space.
        consulta.Append(" order by nome")
        Dim resConsulta As DataSet
        Dim objBanco As New clsDados
        resConsulta = objBanco.RetornarDataSet(consulta.ToString)
        Return resConsulta
    End Function

End Class
