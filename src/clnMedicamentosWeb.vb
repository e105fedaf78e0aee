''' <summary>
''' Maps one row of the tbmedicamentos table, in the schema named by vNomeEsquemaWeb, to a set of
''' fields, and builds SQL text for it that is handed to clsDados for running. Buscar loads the
''' fields from the first matching row and records how many rows matched. Gravar, Editar and Excluir
''' write, overwrite or delete the row whose key is in midmedicamento, so the key must be set, by
''' hand or through Buscar, before Editar or Excluir is called. The three search functions return a
''' DataSet from a caller-built where clause and leave the fields untouched.
''' </summary>
Public Class clnMedicamentosWeb
    ''' <summary>
    ''' Row key. Gravar inserts it as given, and Editar and Excluir use it as their only filter, so
    ''' a key of 0 targets whatever row has id 0.
    ''' </summary>
    Private midmedicamento As Integer
    Private mdescricao As String
    Private mlaboratorio As String
    Private mcodigotiss As String
    Private mapresentacao As String
    Private mcodaxmed As Integer
    Private mcodauxlab As Integer
    Private mcodauxapr As String
    Private mtipo As Integer
    Private minterferencia As String
    ''' <summary>
    ''' Set by Buscar to the number of rows the lookup returned, even when that is 0.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idmedicamento() As Integer
        Get
            Return midmedicamento
        End Get
        Set(ByVal Value As Integer)
            midmedicamento = Value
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
    Public Property laboratorio() As String
        Get
            Return mlaboratorio
        End Get
        Set(ByVal Value As String)
            mlaboratorio = Value
        End Set
    End Property
    Public Property codigotiss() As String
        Get
            Return mcodigotiss
        End Get
        Set(ByVal Value As String)
            mcodigotiss = Value
        End Set
    End Property
    Public Property apresentacao() As String
        Get
            Return mapresentacao
        End Get
        Set(ByVal Value As String)
            mapresentacao = Value
        End Set
    End Property
    Public Property codaxmed() As Integer
        Get
            Return mcodaxmed
        End Get
        Set(ByVal Value As Integer)
            mcodaxmed = Value
        End Set
    End Property
    Public Property codauxlab() As Integer
        Get
            Return mcodauxlab
        End Get
        Set(ByVal Value As Integer)
            mcodauxlab = Value
        End Set
    End Property
    Public Property codauxapr() As String
        Get
            Return mcodauxapr
        End Get
        Set(ByVal Value As String)
            mcodauxapr = Value
        End Set
    End Property
    Public Property tipo() As Integer
        Get
            Return mtipo
        End Get
        Set(ByVal Value As Integer)
            mtipo = Value
        End Set
    End Property
    Public Property interferencia() As String
        Get
            Return minterferencia
        End Get
        Set(ByVal Value As String)
            minterferencia = Value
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
    ''' Returns the highest idmedicamento the query finds, not the next free one. A result of 0 is
    ''' turned into 1, so callers never get 0 back.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim Cod As Integer = 0
        Dim Comandos As String = "select idmedicamento from " & vNomeEsquemaWeb & ".tbmedicamentos order by idmedicamento desc limit 1"
        Dim objConn As New clsDados
        Cod = objConn.RetornarIdNumerico(Comandos)

        If Cod = 0 Then
            Cod = 1
        End If
        Return Cod
    End Function
    ''' <summary>
    ''' Builds an equality filter on Campo, copies only the first returned row into the fields and
    ''' sets NumRegistros to the full row count. A Nothing value fails at GetType before any query
    ''' runs.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Comandos As String
        Dim tipoValor As Type = ValorAProcurar.GetType

        ' The type is chosen by its name. Strings and chars are quoted with their apostrophes
        ' removed, so Buscar("descricao", "d'agua") gives Where descricao='dagua'.
        If tipoValor.ToString = "System.String" Or tipoValor.ToString = "System.Char" Then
            Comandos = "Select * From " & modJalnenex.vNomeEsquemaWeb & ".tbmedicamentos Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "") & "'"
        Else
            ' Other values are joined unquoted, so Buscar("idmedicamento", 5) gives Where
            ' idmedicamento=5.
            Comandos = "Select * From " & modJalnenex.vNomeEsquemaWeb & ".tbmedicamentos Where " & Campo & "=" & ValorAProcurar & ""
        End If

        Dim ds As DataSet
        Dim objConn As New clsDados
        ds = objConn.RetornarDataSet(Comandos)

            NumRegistros = ds.Tables(0).Rows.Count

        ' With no rows, every field keeps the value it had before the call, so a failed lookup can
        ' leave stale data from an earlier one.
        If NumRegistros > 0 Then

            ' Each column is copied only when it is not DBNull. A null column leaves the matching
            ' field as it was instead of clearing it.
            If IsDBNull(ds.Tables(0).Rows(0).Item("idmedicamento")) = False Then
                idmedicamento = CInt(ds.Tables(0).Rows(0).Item("idmedicamento"))
            End If
            If IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) = False Then
                descricao = CStr(ds.Tables(0).Rows(0).Item("descricao"))
            End If
            If IsDBNull(ds.Tables(0).Rows(0).Item("laboratorio")) = False Then
                laboratorio = CStr(ds.Tables(0).Rows(0).Item("laboratorio"))
            End If
            If IsDBNull(ds.Tables(0).Rows(0).Item("codigotiss")) = False Then
                codigotiss = CStr(ds.Tables(0).Rows(0).Item("codigotiss"))
            End If
            If IsDBNull(ds.Tables(0).Rows(0).Item("apresentacao")) = False Then
                apresentacao = CStr(ds.Tables(0).Rows(0).Item("apresentacao"))
            End If
            If IsDBNull(ds.Tables(0).Rows(0).Item("codaxmed")) = False Then
                codaxmed = CInt(ds.Tables(0).Rows(0).Item("codaxmed"))
            End If
            If IsDBNull(ds.Tables(0).Rows(0).Item("codauxlab")) = False Then
                codauxlab = CInt(ds.Tables(0).Rows(0).Item("codauxlab"))
            End If
            If IsDBNull(ds.Tables(0).Rows(0).Item("codauxapr")) = False Then
                codauxapr = CStr(ds.Tables(0).Rows(0).Item("codauxapr"))
            End If
            If IsDBNull(ds.Tables(0).Rows(0).Item("tipo")) = False Then
                tipo = CInt(ds.Tables(0).Rows(0).Item("tipo"))
            End If
            If IsDBNull(ds.Tables(0).Rows(0).Item("interferencia")) = False Then
                interferencia = CStr(ds.Tables(0).Rows(0).Item("interferencia"))
            End If

        End If
    End Sub
    ''' <summary>
    ''' Inserts a new row from the current field values, including the caller-chosen idmedicamento.
    ''' The column list and the VALUES list must stay in the same order.
    ''' </summary>
    Public Sub Gravar()

        Dim Comandos As New System.Text.StringBuilder

        Comandos.Append("insert into " & modJalnenex.vNomeEsquemaWeb & ".tbmedicamentos ")
        Comandos.Append(" (")
        Comandos.Append("idmedicamento")
        Comandos.Append(", ")
        Comandos.Append("descricao")
        Comandos.Append(", ")
        Comandos.Append("laboratorio")
        Comandos.Append(", ")
        Comandos.Append("codigotiss")
        Comandos.Append(", ")
        Comandos.Append("apresentacao")
        Comandos.Append(", ")
        Comandos.Append("codaxmed")
        Comandos.Append(", ")
        Comandos.Append("codauxlab")
        Comandos.Append(", ")
        Comandos.Append("codauxapr")
        Comandos.Append(", ")
        Comandos.Append("tipo")
        Comandos.Append(", ")
        Comandos.Append("interferencia")
        Comandos.Append(") ")
        Comandos.Append(" VALUES (")
        ' Numeric fields go in as plain text with no quotes.
        Comandos.Append(CStr(midmedicamento))
        Comandos.Append(", ")
        ' Each text field has its backslashes doubled and its apostrophes dropped before quoting,
        ' so a\b'c is stored as 'a\\bc'. A field left as Nothing comes out as ''.
        Comandos.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Comandos.Append(", ")
        Comandos.Append("'" & Replace(Replace(mlaboratorio, "\", "\\"), "'", "") & "'")
        Comandos.Append(", ")
        Comandos.Append("'" & Replace(Replace(mcodigotiss, "\", "\\"), "'", "") & "'")
        Comandos.Append(", ")
        Comandos.Append("'" & Replace(Replace(mapresentacao, "\", "\\"), "'", "") & "'")
        Comandos.Append(", ")
        Comandos.Append(CStr(mcodaxmed))
        Comandos.Append(", ")
        Comandos.Append(CStr(mcodauxlab))
        Comandos.Append(", ")
        Comandos.Append("'" & Replace(Replace(mcodauxapr, "\", "\\"), "'", "") & "'")
        Comandos.Append(", ")
        Comandos.Append(CStr(mtipo))
        Comandos.Append(", ")
        Comandos.Append("'" & Replace(Replace(minterferencia, "\", "\\"), "'", "") & "'")
        Comandos.Append(");")

        Dim objConn As New clsDados
        objConn.ExecutarComando(Comandos.ToString())

    End Sub
    ''' <summary>
    ''' Overwrites every column except the key with the current field values. Any field not loaded
    ''' or set first is written as 0 or an empty string.
    ''' </summary>
    Public Sub Editar()

        Dim Comandos As New System.Text.StringBuilder

        Comandos.Append("Update " & modJalnenex.vNomeEsquemaWeb & ".tbmedicamentos ")
        Comandos.Append("set ")
        Comandos.Append("descricao=")
        Comandos.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Comandos.Append(", ")
        Comandos.Append("laboratorio=")
        Comandos.Append("'" & Replace(Replace(mlaboratorio, "\", "\\"), "'", "") & "'")
        Comandos.Append(", ")
        Comandos.Append("codigotiss=")
        Comandos.Append("'" & Replace(Replace(mcodigotiss, "\", "\\"), "'", "") & "'")
        Comandos.Append(", ")
        Comandos.Append("apresentacao=")
        Comandos.Append("'" & Replace(Replace(mapresentacao, "\", "\\"), "'", "") & "'")
        Comandos.Append(", ")
        Comandos.Append("codaxmed=")
        Comandos.Append(CStr(mcodaxmed))
        Comandos.Append(", ")
        Comandos.Append("codauxlab=")
        Comandos.Append(CStr(mcodauxlab))
        Comandos.Append(", ")
        Comandos.Append("codauxapr=")
        Comandos.Append("'" & Replace(Replace(mcodauxapr, "\", "\\"), "'", "") & "'")
        Comandos.Append(", ")
        Comandos.Append("tipo=")
        Comandos.Append(CStr(mtipo))
        Comandos.Append(", ")
        Comandos.Append("interferencia=")
        Comandos.Append("'" & Replace(Replace(minterferencia, "\", "\\"), "'", "") & "'")
        ' The key alone picks the row. If no row has this id, nothing changes.
        Comandos.Append(" where idmedicamento=")
        Comandos.Append(CStr(midmedicamento) & ";")

        Dim objConn As New clsDados
        objConn.ExecutarComando(Comandos.ToString())
    End Sub
    ''' <summary>
    ''' Deletes the row whose key is midmedicamento. No other field is read.
    ''' </summary>
    Public Sub Excluir()
        Dim Comandos As New System.Text.StringBuilder

        Comandos.Append("Delete From " & modJalnenex.vNomeEsquemaWeb & ".tbmedicamentos ")
        Comandos.Append(" where idmedicamento=")
        Comandos.Append(CStr(midmedicamento) & ";")


        Dim objConn As New clsDados
        objConn.ExecutarComando(Comandos.ToString())

    End Sub
    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from the three strings exactly as given. Valor must
    ''' carry its own quotes and wildcards, so ("descricao", "like", "'%dipirona%'") gives where
    ''' descricao like '%dipirona%'.
    ''' </summary>
    Public Function Pesquisar(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim Comandos As New System.Text.StringBuilder

        Comandos.Append("Select * From " & modJalnenex.vNomeEsquemaWeb & ".tbmedicamentos ")
        Comandos.Append("where " & Campo & " ")
        Comandos.Append(Parametro & " ")
        Comandos.Append(Valor)

        Dim Comando As String
        Comando = Comandos.ToString

        Dim ds As DataSet
        Dim objConn As New clsDados
        ds = objConn.RetornarDataSet(Comandos.ToString())

        Return ds
    End Function
    ''' <summary>
    ''' Uses the same where clause as Pesquisar but returns only the key, description and codigotiss
    ''' columns.
    ''' </summary>
    Public Function PesquisaResumida(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim Comandos As New System.Text.StringBuilder

        Comandos.Append("Select idmedicamento, descricao, codigotiss From " & modJalnenex.vNomeEsquemaWeb & ".tbmedicamentos ")
        Comandos.Append("where " & Campo & " ")
        Comandos.Append(Parametro & " ")
        Comandos.Append(Valor)

        Dim Comando As String
        Comando = Comandos.ToString

        Dim ds As DataSet
        Dim objConn As New clsDados
        ds = objConn.RetornarDataSet(Comandos.ToString())

        Return ds
    End Function
    ''' <summary>
    ''' Returns five columns for a printed table, sorted by description.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(Campo As String, Parametro As String, Valor As String, tipo As String) As DataSet
        Dim Comandos As New System.Text.StringBuilder

        Comandos.Append("Select idmedicamento, descricao, codigotiss, laboratorio, apresentacao From " & modJalnenex.vNomeEsquemaWeb & ".tbmedicamentos ")
        Comandos.Append("where " & Campo & " ")
        Comandos.Append(Parametro & " ")
        Comandos.Append(Valor)
        ' The ordering is added after Valor, so Valor must not end with a semicolon or carry its
        ' own order by.
        Comandos.Append(" order by descricao; ")

        Dim Comando As String
        Comando = Comandos.ToString

        Dim ds As DataSet
        Dim objConn As New clsDados
        ds = objConn.RetornarDataSet(Comandos.ToString())

        Return ds
    End Function


End Class
