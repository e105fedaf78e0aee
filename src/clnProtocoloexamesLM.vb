Imports System.Text
''' <summary>
''' Holds one row of jalnenexmonitor.tbprotocoloexames in private fields and moves it to and from
''' the database through clsDados. Buscar and Buscar2 load a row into the fields. Gravar inserts the
''' fields as a new row. Editar and Excluir act on the row identified by idprotocoloexame and
''' idempresa. Pesquisar and PesquisarLinhas return result sets without touching the fields. Every
''' query is built as literal SQL text, and every lookup and change is also filtered by idempresa.
''' </summary>
Public Class clnProtocoloexamesLM

    ''' <summary>
    ''' Primary key of the row. Gravar leaves it out of the INSERT and returns the assigned key
    ''' instead of storing it here, so callers must set this field before Editar or Excluir.
    ''' </summary>
    Dim midprotocoloexame As Integer
    Dim midprotocolo As Integer
    Dim midexame As Integer
    Dim midstatus As Integer
    Dim midstatusamostra As Integer
    Dim mparc24 As String
    Dim mparc48 As String
    Dim mparc72 As String
    Dim mparc96 As String
    Dim mparcfinal As String
    Dim mgram As String
    Dim mmicroorganismo As String
    Dim midmicrorganismo As Integer
    Dim mobservacoes As String
    Dim midempresa As Integer
    Dim menderecoarquivo As String
    Dim mresponsavelcoleta As String
    ''' <summary>
    ''' Holds DateTime.MinValue until it is set or loaded. Gravar and Editar always write it through
    ''' FormatoDataSql, even when it was never set.
    ''' </summary>
    Dim mdatacoleta As DateTime
    Dim mhorariocoleta As String
    Dim mresultado As String
    ''' <summary>
    ''' Row count of the last Buscar or Buscar2 result. A value of 0 means no row matched and every
    ''' other field was left as it was.
    ''' </summary>
    Dim mNumRegistros As Double

    Public Property idprotocoloexame() As Integer
        Get
            Return midprotocoloexame
        End Get
        Set(value As Integer)
            midprotocoloexame = value
        End Set
    End Property

    Public Property idprotocolo() As Integer
        Get
            Return midprotocolo
        End Get
        Set(value As Integer)
            midprotocolo = value
        End Set
    End Property

    Public Property idexame() As Integer
        Get
            Return midexame
        End Get
        Set(value As Integer)
            midexame = value
        End Set
    End Property

    Public Property idstatus() As Integer
        Get
            Return midstatus
        End Get
        Set(value As Integer)
            midstatus = value
        End Set
    End Property

    Public Property idstatusamostra() As Integer
        Get
            Return midstatusamostra
        End Get
        Set(value As Integer)
            midstatusamostra = value
        End Set
    End Property

    Public Property parc24() As String
        Get
            Return mparc24
        End Get
        Set(value As String)
            mparc24 = value
        End Set
    End Property

    Public Property parc48() As String
        Get
            Return mparc48
        End Get
        Set(value As String)
            mparc48 = value
        End Set
    End Property

    Public Property parc72() As String
        Get
            Return mparc72
        End Get
        Set(value As String)
            mparc72 = value
        End Set
    End Property

    Public Property parc96() As String
        Get
            Return mparc96
        End Get
        Set(value As String)
            mparc96 = value
        End Set
    End Property

    Public Property parcfinal() As String
        Get
            Return mparcfinal
        End Get
        Set(value As String)
            mparcfinal = value
        End Set
    End Property

    Public Property gram() As String
        Get
            Return mgram
        End Get
        Set(value As String)
            mgram = value
        End Set
    End Property

    Public Property microorganismo() As String
        Get
            Return mmicroorganismo
        End Get
        Set(value As String)
            mmicroorganismo = value
        End Set
    End Property

    Public Property idmicrorganismo() As Integer
        Get
            Return midmicrorganismo
        End Get
        Set(value As Integer)
            midmicrorganismo = value
        End Set
    End Property

    Public Property observacoes() As String
        Get
            Return mobservacoes
        End Get
        Set(value As String)
            mobservacoes = value
        End Set
    End Property

    ''' <summary>
    ''' Company key. Buscar, Buscar2, Pesquisar and PesquisarLinhas take the company as a parameter,
    ''' while Editar and Excluir read this field for their WHERE clause; Editar never changes it.
    ''' </summary>
    Public Property idempresa() As Integer
        Get
            Return midempresa
        End Get
        Set(value As Integer)
            midempresa = value
        End Set
    End Property

    Public Property enderecoarquivo() As String
        Get
            Return menderecoarquivo
        End Get
        Set(value As String)
            menderecoarquivo = value
        End Set
    End Property

    Public Property responsavelcoleta() As String
        Get
            Return mresponsavelcoleta
        End Get
        Set(value As String)
            mresponsavelcoleta = value
        End Set
    End Property

    Public Property datacoleta() As DateTime
        Get
            Return mdatacoleta
        End Get
        Set(value As DateTime)
            mdatacoleta = value
        End Set
    End Property

    Public Property horariocoleta() As String
        Get
            Return mhorariocoleta
        End Get
        Set(value As String)
            mhorariocoleta = value
        End Set
    End Property

    Public Property resultado() As String
        Get
            Return mresultado
        End Get
        Set(value As String)
            mresultado = value
        End Set
    End Property

    Public Property NumRegistros As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the largest idprotocoloexame by sorting descending with limit 1 and passing the query
    ''' to clsDados.RetornarIdNumerico. That existing key is returned without any increment. A 0
    ''' from the helper is turned into 1, so this function never returns 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        'Busca o valor do campo primary key para auto increment

        Dim SQL As String
        Dim codigo As Integer

        'SQL padrão
        SQL = "Select idprotocoloexame From jalnenexmonitor.tbprotocoloexames order by idprotocoloexame desc limit 1"

        Dim objDados As New clsDados
        codigo = objDados.RetornarIdNumerico(SQL)

        If codigo = 0 Then
            codigo = 1
        End If
        Return codigo
    End Function

    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar within company vIdempresa into this
    ''' object's properties. Campo is inserted into the SQL text as written, so it must be a column
    ''' name of tbprotocoloexames. ValorAProcurar must not be Nothing, because GetType is called on
    ''' it.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal vIdempresa As Integer)
        Dim SQL As String
        Dim rst As DataSet
        Dim Type As Type
        ' The runtime type decides the quoting. String and Char values are wrapped in single
        ' quotes after every single quote inside them is removed, so ab'c becomes 'abc'. Any other
        ' value is appended through VB's & conversion with no quotes, so it must render as a valid
        ' SQL number or literal.
        Type = ValorAProcurar.GetType
        'Se o tipo de dado for string ou char então monta um SQL com apostrofe.
        If Type.ToString = "System.String" Or Type.ToString = "System.Char" Then
            SQL = "Select * From jalnenexmonitor.tbprotocoloexames Where " & Campo & "='" & Replace(ValorAProcurar.ToString(), "'", "") & "'"
        Else
            SQL = "Select * From jalnenexmonitor.tbprotocoloexames Where " & Campo & "=" & ValorAProcurar & ""
        End If
        ' This is appended after either branch, so the company filter applies to both forms. For
        ' example, Campo "idprotocolo", value 7 and company 2 give "... Where idprotocolo=7 And
        ' idempresa = 2;".
        SQL = SQL & " And idempresa = " & vIdempresa.ToString() & ";"
        Dim objDados As New clsDados
        rst = objDados.RetornarDataSet(SQL)
        ' Assumes RetornarDataSet returns a DataSet with at least one table. Only row 0 is used
        ' and further matches are ignored. With no match, every property keeps its previous value.
        NumRegistros = rst.Tables(0).Rows.Count
        If NumRegistros > 0 Then

            ' Each column is copied only when it is not DBNull, so a NULL column leaves the
            ' property as it was. Reusing one instance for several lookups can therefore mix
            ' values from different rows. Values are assigned from Object by implicit conversion,
            ' which throws if a column holds something the property type cannot take.
            If IsDBNull(rst.Tables(0).Rows(0).Item("idprotocoloexame")) = False Then
                idprotocoloexame = rst.Tables(0).Rows(0).Item("idprotocoloexame")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idprotocolo")) = False Then
                idprotocolo = rst.Tables(0).Rows(0).Item("idprotocolo")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idexame")) = False Then
                idexame = rst.Tables(0).Rows(0).Item("idexame")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idstatus")) = False Then
                idstatus = rst.Tables(0).Rows(0).Item("idstatus")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idstatusamostra")) = False Then
                idstatusamostra = rst.Tables(0).Rows(0).Item("idstatusamostra")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("parc24")) = False Then
                parc24 = rst.Tables(0).Rows(0).Item("parc24")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("parc48")) = False Then
                parc48 = rst.Tables(0).Rows(0).Item("parc48")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("parc72")) = False Then
                parc72 = rst.Tables(0).Rows(0).Item("parc72")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("parc96")) = False Then
                parc96 = rst.Tables(0).Rows(0).Item("parc96")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("parcfinal")) = False Then
                parcfinal = rst.Tables(0).Rows(0).Item("parcfinal")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("gram")) = False Then
                gram = rst.Tables(0).Rows(0).Item("gram")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("microorganismo")) = False Then
                microorganismo = rst.Tables(0).Rows(0).Item("microorganismo")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idmicrorganismo")) = False Then
                idmicrorganismo = rst.Tables(0).Rows(0).Item("idmicrorganismo")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("observacoes")) = False Then
                observacoes = rst.Tables(0).Rows(0).Item("observacoes")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idempresa")) = False Then
                idempresa = rst.Tables(0).Rows(0).Item("idempresa")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("enderecoarquivo")) = False Then
                enderecoarquivo = rst.Tables(0).Rows(0).Item("enderecoarquivo")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("responsavelcoleta")) = False Then
                responsavelcoleta = rst.Tables(0).Rows(0).Item("responsavelcoleta")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("datacoleta")) = False Then
                ' The value is checked as text with IsDate and then assigned from that same text,
                ' so VB's String-to-Date conversion parses it again. Text that IsDate rejects
                ' leaves datacoleta unchanged.
                If IsDate(rst.Tables(0).Rows(0).Item("datacoleta").ToString()) = True Then datacoleta = rst.Tables(0).Rows(0).Item("datacoleta").ToString()
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("horariocoleta")) = False Then
                horariocoleta = rst.Tables(0).Rows(0).Item("horariocoleta")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("resultado")) = False Then
                resultado = rst.Tables(0).Rows(0).Item("resultado")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Works like Buscar but adds "and idexame = pIdexame" to the filter, selecting one exam within
    ''' the matched rows. pIdexame is inserted without quotes, so it must be numeric text. For
    ''' example, Campo "idprotocolo", value 7, pIdexame "3" and company 2 give "Where idprotocolo=7
    ''' and idexame = 3  And idempresa = 2;".
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdexame As String, ByVal vIdempresa As Integer)
        Dim SQL As String
        Dim rst As DataSet
        Dim Type As Type
        Type = ValorAProcurar.GetType
        'Se o tipo de dado for string ou char então monta um SQL com apostrofe.
        If Type.ToString = "System.String" Or Type.ToString = "System.Char" Then
            SQL = "Select * From jalnenexmonitor.tbprotocoloexames Where " & Campo & "='" & Replace(ValorAProcurar.ToString(), "'", "") & "' and idexame = " & pIdexame & " "
        Else
            SQL = "Select * From jalnenexmonitor.tbprotocoloexames Where " & Campo & "=" & ValorAProcurar & "  and idexame = " & pIdexame & " "
        End If
        SQL = SQL & " And idempresa = " & vIdempresa.ToString & ";"
        Dim objDados As New clsDados
        rst = objDados.RetornarDataSet(SQL)
        NumRegistros = rst.Tables(0).Rows.Count
        If NumRegistros > 0 Then

            ' Field copying mirrors Buscar column for column, so any column added to the table
            ' must be read in both methods.
            If IsDBNull(rst.Tables(0).Rows(0).Item("idprotocoloexame")) = False Then
                idprotocoloexame = rst.Tables(0).Rows(0).Item("idprotocoloexame")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idprotocolo")) = False Then
                idprotocolo = rst.Tables(0).Rows(0).Item("idprotocolo")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idexame")) = False Then
                idexame = rst.Tables(0).Rows(0).Item("idexame")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idstatus")) = False Then
                idstatus = rst.Tables(0).Rows(0).Item("idstatus")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idstatusamostra")) = False Then
                idstatusamostra = rst.Tables(0).Rows(0).Item("idstatusamostra")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("parc24")) = False Then
                parc24 = rst.Tables(0).Rows(0).Item("parc24")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("parc48")) = False Then
                parc48 = rst.Tables(0).Rows(0).Item("parc48")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("parc72")) = False Then
                parc72 = rst.Tables(0).Rows(0).Item("parc72")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("parc96")) = False Then
                parc96 = rst.Tables(0).Rows(0).Item("parc96")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("parcfinal")) = False Then
                parcfinal = rst.Tables(0).Rows(0).Item("parcfinal")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("gram")) = False Then
                gram = rst.Tables(0).Rows(0).Item("gram")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("microorganismo")) = False Then
                microorganismo = rst.Tables(0).Rows(0).Item("microorganismo")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idmicrorganismo")) = False Then
                idmicrorganismo = rst.Tables(0).Rows(0).Item("idmicrorganismo")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("observacoes")) = False Then
                observacoes = rst.Tables(0).Rows(0).Item("observacoes")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("idempresa")) = False Then
                idempresa = rst.Tables(0).Rows(0).Item("idempresa")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("enderecoarquivo")) = False Then
                enderecoarquivo = rst.Tables(0).Rows(0).Item("enderecoarquivo")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("responsavelcoleta")) = False Then
                responsavelcoleta = rst.Tables(0).Rows(0).Item("responsavelcoleta")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("datacoleta")) = False Then
                If IsDate(rst.Tables(0).Rows(0).Item("datacoleta").ToString()) = True Then datacoleta = rst.Tables(0).Rows(0).Item("datacoleta").ToString()
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("horariocoleta")) = False Then
                horariocoleta = rst.Tables(0).Rows(0).Item("horariocoleta")
            End If


            If IsDBNull(rst.Tables(0).Rows(0).Item("resultado")) = False Then
                resultado = rst.Tables(0).Rows(0).Item("resultado")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Inserts the current field values as a new row and returns the key the database assigned. The
    ''' column list and the VALUES list are built in the same order, 19 entries each, and must stay
    ''' paired. idprotocoloexame is left out so the database supplies it, and last_insert_id then
    ''' reports it.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim SQL As StringBuilder = New StringBuilder
        SQL.Append("insert into jalnenexmonitor.tbprotocoloexames ")
        SQL.Append(" (")
        SQL.Append("idprotocolo")
        SQL.Append(", ")
        SQL.Append("idexame")
        SQL.Append(", ")
        SQL.Append("idstatus")
        SQL.Append(", ")
        SQL.Append("idstatusamostra")
        SQL.Append(", ")
        SQL.Append("parc24")
        SQL.Append(", ")
        SQL.Append("parc48")
        SQL.Append(", ")
        SQL.Append("parc72")
        SQL.Append(", ")
        SQL.Append("parc96")
        SQL.Append(", ")
        SQL.Append("parcfinal")
        SQL.Append(", ")
        SQL.Append("gram")
        SQL.Append(", ")
        SQL.Append("microorganismo")
        SQL.Append(", ")
        SQL.Append("idmicrorganismo")
        SQL.Append(", ")
        SQL.Append("observacoes")
        SQL.Append(", ")
        SQL.Append("idempresa")
        SQL.Append(", ")
        SQL.Append("enderecoarquivo")
        SQL.Append(", ")
        SQL.Append("responsavelcoleta")
        SQL.Append(", ")
        SQL.Append("datacoleta")
        SQL.Append(", ")
        SQL.Append("horariocoleta")
        SQL.Append(", ")
        SQL.Append("resultado")
        SQL.Append(") ")
        SQL.Append(" VALUES (")
        SQL.Append("" & midprotocolo & "")
        SQL.Append(", ")
        SQL.Append("" & midexame & "")
        SQL.Append(", ")
        SQL.Append("" & midstatus & "")
        SQL.Append(", ")
        SQL.Append("" & midstatusamostra & "")
        SQL.Append(", ")
        ' Each text value first has its backslashes doubled, so MySQL reads them literally, and
        ' then has its single quotes removed, so the value cannot end the literal early. For
        ' example, C:\x's is stored as C:\xs. The same treatment is applied to every text column
        ' here and in Editar.
        SQL.Append("'" & Replace(Replace(mparc24, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mparc48, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mparc72, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mparc96, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mparcfinal, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mgram, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mmicroorganismo, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("" & midmicrorganismo & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mobservacoes, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("" & midempresa & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(menderecoarquivo, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mresponsavelcoleta, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        ' No quotes are added around FormatoDataSql's output, so that helper must return a
        ' complete SQL date literal or expression.
        SQL.Append("" & modJalnenex.FormatoDataSql(mdatacoleta) & "")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mhorariocoleta, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("'" & Replace(Replace(mresultado, "\", "\\"), "'", "") & "'")
        SQL.Append(");")

        Dim objDados As New clsDados
        ' The insert and last_insert_id() run between START TRANSACTION and COMMIT. MySQL tracks
        ' last_insert_id() per connection, so it returns this insert's key only if clsDados sends
        ' all four statements over the same connection.
        objDados.ExecutarComando("START TRANSACTION;")
        objDados.ExecutarComando(SQL.ToString())
        Dim Rst As DataSet
        Rst = objDados.RetornarDataSet("Select last_insert_id()")
        objDados.ExecutarComando("COMMIT;")
        ' The key is read after COMMIT from row 0, column 0 of the saved result and converted
        ' implicitly to Integer.
        Dim NewID As Integer = Rst.Tables(0).Rows(0).Item(0)
        Rst = Nothing
        Return NewID
    End Function

    ''' <summary>
    ''' Updates the row matching midprotocoloexame and midempresa with the current field values;
    ''' neither key column is changed. When pAtualizarParciais is False, the columns from parc24
    ''' through idmicrorganismo are skipped and keep their stored values, while the remaining
    ''' columns are overwritten.
    ''' </summary>
    Public Sub Editar(Optional ByVal pAtualizarParciais As Boolean = True)
        Dim SQL As StringBuilder = New StringBuilder
        SQL.Append("Update jalnenexmonitor.tbprotocoloexames ")
        SQL.Append("set ")
        SQL.Append("idprotocolo=" & midprotocolo & "")
        SQL.Append(", ")
        SQL.Append("idexame=" & midexame & "")
        SQL.Append(", ")
        SQL.Append("idstatus=" & midstatus & "")
        SQL.Append(", ")
        SQL.Append("idstatusamostra=" & midstatusamostra & "")
        ' Each piece in this block starts with its own ", ". The comma appended after the block
        ' then follows either idstatusamostra or idmicrorganismo, so the SET list stays well
        ' formed whether or not the block runs.
        If pAtualizarParciais = True Then
            SQL.Append(", ")
            SQL.Append("parc24=" & "'" & Replace(Replace(mparc24, "\", "\\"), "'", "") & "'")
            SQL.Append(", ")
            SQL.Append("parc48=" & "'" & Replace(Replace(mparc48, "\", "\\"), "'", "") & "'")
            SQL.Append(", ")
            SQL.Append("parc72=" & "'" & Replace(Replace(mparc72, "\", "\\"), "'", "") & "'")
            SQL.Append(", ")
            SQL.Append("parc96=" & "'" & Replace(Replace(mparc96, "\", "\\"), "'", "") & "'")
            SQL.Append(", ")
            SQL.Append("parcfinal=" & "'" & Replace(Replace(mparcfinal, "\", "\\"), "'", "") & "'")
            SQL.Append(", ")
            SQL.Append("gram=" & "'" & Replace(Replace(mgram, "\", "\\"), "'", "") & "'")
            SQL.Append(", ")
            SQL.Append("microorganismo=" & "'" & Replace(Replace(mmicroorganismo, "\", "\\"), "'", "") & "'")
            SQL.Append(", ")
            SQL.Append("idmicrorganismo=" & midmicrorganismo & "")
        End If
        SQL.Append(", ")
        SQL.Append("observacoes=" & "'" & Replace(Replace(mobservacoes, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("enderecoarquivo=" & "'" & Replace(Replace(menderecoarquivo, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("responsavelcoleta=" & "'" & Replace(Replace(mresponsavelcoleta, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("datacoleta=" & FormatoDataSql(mdatacoleta))
        SQL.Append(", ")
        SQL.Append("horariocoleta=" & "'" & Replace(Replace(mhorariocoleta, "\", "\\"), "'", "") & "'")
        SQL.Append(", ")
        SQL.Append("resultado=" & "'" & Replace(Replace(mresultado, "\", "\\"), "'", "") & "'")
        ' If no row matches both keys, the UPDATE changes nothing.
        SQL.Append(" where idprotocoloexame = " & midprotocoloexame & " And ")
        SQL.Append("idempresa = " & midempresa & "")
        Dim objDados As New clsDados
        objDados.ExecutarComando(SQL.ToString())
    End Sub

    ''' <summary>
    ''' Deletes the row whose idprotocoloexame and idempresa equal this object's fields, so both
    ''' must be loaded first, for example by Buscar.
    ''' </summary>
    Public Sub Excluir()
        Dim SQL As StringBuilder = New StringBuilder
        SQL.Append("Delete From jalnenexmonitor.tbprotocoloexames ")
        SQL.Append(" where idprotocoloexame =" & midprotocoloexame & " And ")
        SQL.Append("idempresa = " & midempresa & "")
        Dim objDados As New clsDados
        objDados.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Returns every row where "Campo Parametro Valor" holds within company Idempresa, without
    ''' changing this object's fields. The three strings are joined into the SQL text verbatim, so
    ''' Parametro must be an operator and Valor must carry its own quotes when it is text. For
    ''' example, ("idexame", "=", "5", 2) gives "where idexame = 5 and idempresa = 2 ", and ("gram",
    ''' "like", "'%x%'", 2) searches text.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal Idempresa As Integer) As DataSet
        Dim SQL As StringBuilder = New StringBuilder
        Dim Rst As DataSet

        SQL.Append("Select * From jalnenexmonitor.tbprotocoloexames ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        SQL.Append(" and idempresa = " & Idempresa & " ")

        Dim tSQL = SQL.ToString
        Dim objDados As New clsDados
        Rst = objDados.RetornarDataSet(tSQL)
        Return Rst

    End Function
    ''' <summary>
    ''' Uses the same filter as Pesquisar and appends "limit pLinhas", so at most pLinhas rows come
    ''' back. In MySQL a limit of 0 returns an empty result.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pLinhas As Integer, ByVal Idempresa As Integer) As DataSet
        Dim SQL As StringBuilder = New StringBuilder
        Dim Rst As DataSet

        SQL.Append("Select * From jalnenexmonitor.tbprotocoloexames ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        SQL.Append(" and idempresa = " & Idempresa & " ")
        SQL.Append(" limit " & pLinhas & " ")

        Dim tSQL = SQL.ToString
        Dim objDados As New clsDados
        Rst = objDados.RetornarDataSet(tSQL)
        Return Rst

    End Function
End Class
