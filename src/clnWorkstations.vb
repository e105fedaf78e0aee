Imports System.Text
''' <summary>
''' Maps rows of the jalnenex.tbworkstations table to this object by building SQL text and running
''' it through clsDados. Buscar copies the first matching row into the private fields, Gravar
''' inserts those fields as a new row, and Editar and Excluir act on the row whose idworkstation
''' equals the field, so the field must be set before either is called. Pesquisar returns matching
''' rows as a DataSet without touching the fields. BuscaUsuariosAtivos counts workstations accessed
''' on a date whose last movement lies within a given delay of the current time, and stores the
''' count in QtdUsuariosAtivos.
''' </summary>
Public Class clnWorkstations
    Private midworkstation As Integer
    Private mdescricao As String
    Private mipatual As String
    Private mdatacadastro As Date
    Private mdataultimoacesso As Date
    Private mhorarioultimoacesso As String
    Private mhorarioultimomovimento As String
    ''' <summary>
    ''' Row count of the last Buscar or BuscaUsuariosAtivos query, also used as that loop's bound.
    ''' </summary>
    Private mNumRegistros As Double
    Private mQtdUsuariosAtivos As Integer

    Public Property idworkstation() As Integer
        Get
            Return Me.midworkstation
        End Get
        Set(ByVal Value As Integer)
            midworkstation = Value
        End Set
    End Property
    Public Property QtdUsuariosAtivos() As Integer
        Get
            Return Me.mQtdUsuariosAtivos
        End Get
        Set(ByVal Value As Integer)
            mQtdUsuariosAtivos = Value
        End Set
    End Property
    Public Property descricao() As String
        Get
            Return Me.mdescricao
        End Get
        Set(ByVal Value As String)
            mdescricao = Value
        End Set
    End Property
    Public Property ipatual() As String
        Get
            Return Me.mipatual
        End Get
        Set(ByVal Value As String)
            mipatual = Value
        End Set
    End Property
    Public Property datacadastro() As Date
        Get
            Return Me.mdatacadastro
        End Get
        Set(ByVal Value As Date)
            mdatacadastro = Value
        End Set
    End Property
    Public Property dataultimoacesso() As Date
        Get
            Return Me.mdataultimoacesso
        End Get
        Set(ByVal Value As Date)
            mdataultimoacesso = Value
        End Set
    End Property
    Public Property horarioultimoacesso() As String
        Get
            Return Me.mhorarioultimoacesso
        End Get
        Set(ByVal Value As String)
            mhorarioultimoacesso = Value
        End Set
    End Property
    Public Property horarioultimomovimento() As String
        Get
            Return Me.mhorarioultimomovimento
        End Get
        Set(ByVal Value As String)
            mhorarioultimomovimento = Value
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
    ''' Reads the largest stored idworkstation by sorting descending and taking one row. This is the
    ''' current maximum, not the next free id. A result of 0 is turned into 1, so 0 is never
    ''' returned.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim strBusca As String
        Dim dadSql As clsDados
        Dim CodResultado As Integer

        strBusca = "Select idworkstation From jalnenex.tbworkstations order by idworkstation desc limit 1"
        dadSql = New clsDados
        CodResultado = dadSql.RetornarIdNumerico(strBusca)
        If CodResultado = 0 Then
            CodResultado = 1
        End If
        Return CodResultado
    End Function
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim dTSet As DataSet
        Dim dadSql As clsDados
        Dim strBusca As String
        Dim TipoVar As Type
        ' GetType is called on the argument, so ValorAProcurar must not be Nothing.
        TipoVar = ValorAProcurar.GetType

        ' Strings and chars are quoted after their single quotes are removed, so O'Neil is
        ' searched as 'ONeil'. Other types are concatenated unquoted. Campo is inserted verbatim
        ' and must be a column name.
        If TipoVar.ToString = "System.String" Or TipoVar.ToString = "System.Char" Then
            strBusca = "Select * From jalnenex.tbworkstations Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "") & "'"
        Else
            strBusca = "Select * From jalnenex.tbworkstations Where " & Campo & "=" & ValorAProcurar & ""
        End If
        dadSql = New clsDados
        dTSet = dadSql.RetornarDataSet(strBusca)
        ' The count is stored even when it is 0, and in that case every field keeps its previous
        ' value.
        NumRegistros = dTSet.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Only the first row is read. A NULL column leaves the matching field as it was, so
            ' reusing one object across searches can mix values from different rows.
            If Not IsDBNull(dTSet.Tables(0).Rows(0)("idworkstation")) Then
                idworkstation = dTSet.Tables(0).Rows(0)("idworkstation")
            End If
            If Not IsDBNull(dTSet.Tables(0).Rows(0)("descricao")) Then
                descricao = dTSet.Tables(0).Rows(0)("descricao")
            End If
            If Not IsDBNull(dTSet.Tables(0).Rows(0)("ipatual")) Then
                ipatual = dTSet.Tables(0).Rows(0)("ipatual")
            End If
            If Not IsDBNull(dTSet.Tables(0).Rows(0)("datacadastro")) Then
                datacadastro = dTSet.Tables(0).Rows(0)("datacadastro")
            End If
            If Not IsDBNull(dTSet.Tables(0).Rows(0)("dataultimoacesso")) Then
                dataultimoacesso = dTSet.Tables(0).Rows(0)("dataultimoacesso")
            End If
            If Not IsDBNull(dTSet.Tables(0).Rows(0)("horarioultimoacesso")) Then
                horarioultimoacesso = dTSet.Tables(0).Rows(0)("horarioultimoacesso")
            End If
            If Not IsDBNull(dTSet.Tables(0).Rows(0)("horarioultimomovimento")) Then
                horarioultimomovimento = dTSet.Tables(0).Rows(0)("horarioultimomovimento")
            End If

        End If
    End Sub
    ''' <summary>
    ''' idworkstation is not among the inserted columns, and the field is not updated after the
    ''' insert.
    ''' </summary>
    Public Sub Gravar()
        Dim strInsert As StringBuilder
        Dim cDados As clsDados

        strInsert = New StringBuilder
        strInsert.Append("insert into jalnenex.tbworkstations ")
        strInsert.Append(" (")
        strInsert.Append("descricao")
        strInsert.Append(", ")
        strInsert.Append("ipatual")
        strInsert.Append(", ")
        strInsert.Append("datacadastro")
        strInsert.Append(", ")
        strInsert.Append("dataultimoacesso")
        strInsert.Append(", ")
        strInsert.Append("horarioultimoacesso")
        strInsert.Append(", ")
        strInsert.Append("horarioultimomovimento")
        strInsert.Append(") ")
        strInsert.Append(" VALUES (")
        ' Text values have backslashes doubled and single quotes dropped before being quoted, so
        ' C:\PC'1 is written as 'C:\\PC1'.
        strInsert.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strInsert.Append(", ")
        strInsert.Append("'" & Replace(Replace(mipatual, "\", "\\"), "'", "") & "'")
        strInsert.Append(", ")
        ' Dates are appended with no quotes around them, so the text FormatoDataSql returns is the
        ' whole SQL literal.
        strInsert.Append("" & FormatoDataSql(mdatacadastro) & "")
        strInsert.Append(", ")
        strInsert.Append("" & FormatoDataSql(mdataultimoacesso) & "")
        strInsert.Append(", ")
        strInsert.Append("'" & Replace(Replace(mhorarioultimoacesso, "\", "\\"), "'", "") & "'")
        strInsert.Append(", ")
        strInsert.Append("'" & Replace(Replace(mhorarioultimomovimento, "\", "\\"), "'", "") & "'")
        strInsert.Append(");")
        cDados = New clsDados
        cDados.ExecutarComando(strInsert.ToString)
    End Sub
    ''' <summary>
    ''' Overwrites all six data columns with the current fields. The WHERE clause uses
    ''' midworkstation, so an object whose id was never set targets idworkstation 0.
    ''' </summary>
    Public Sub Editar()
        Dim strUpdate As StringBuilder
        Dim cDados As clsDados

        strUpdate = New StringBuilder
        strUpdate.Append("Update jalnenex.tbworkstations ")
        strUpdate.Append("set ")
        strUpdate.Append("descricao=")
        strUpdate.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        strUpdate.Append(", ")
        strUpdate.Append("ipatual=")
        strUpdate.Append("'" & Replace(Replace(mipatual, "\", "\\"), "'", "") & "'")
        strUpdate.Append(", ")
        strUpdate.Append("datacadastro=")
        strUpdate.Append(FormatoDataSql(mdatacadastro))
        strUpdate.Append(", ")
        strUpdate.Append("dataultimoacesso=")
        strUpdate.Append(FormatoDataSql(mdataultimoacesso))
        strUpdate.Append(", ")
        strUpdate.Append("horarioultimoacesso=")
        strUpdate.Append("'" & Replace(Replace(mhorarioultimoacesso, "\", "\\"), "'", "") & "'")
        strUpdate.Append(", ")
        strUpdate.Append("horarioultimomovimento=")
        strUpdate.Append("'" & Replace(Replace(mhorarioultimomovimento, "\", "\\"), "'", "") & "'")
        strUpdate.Append(" where idworkstation=")
        strUpdate.Append("" & midworkstation & ";")
        cDados = New clsDados
        cDados.ExecutarComando(strUpdate.ToString)
    End Sub
    ''' <summary>
    ''' Deletes only the row whose idworkstation equals the current field value.
    ''' </summary>
    Public Sub Excluir()
        Dim strDelete As StringBuilder
        Dim cDados As clsDados

        strDelete = New StringBuilder
        strDelete.Append("Delete From jalnenex.tbworkstations ")
        strDelete.Append(" where idworkstation=")
        strDelete.Append("" & midworkstation & ";")
        cDados = New clsDados
        cDados.ExecutarComando(strDelete.ToString)
    End Sub
    ''' <summary>
    ''' Joins Campo, Parametro and Valor verbatim into the WHERE clause, so Valor must carry its own
    ''' quotes. For example, descricao, like and '%lab%' give where descricao like '%lab%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim dTSet As DataSet
        Dim dadSql As clsDados
        Dim strConsulta As StringBuilder
        Dim strValorConsultado As String

        strConsulta = New StringBuilder
        strConsulta.Append("Select * From jalnenex.tbworkstations ")
        strConsulta.Append("where " & Campo & " ")
        strConsulta.Append(Parametro & " ")
        strConsulta.Append("" & Valor)
        strValorConsultado = strConsulta.ToString
        dadSql = New clsDados
        dTSet = dadSql.RetornarDataSet(strConsulta.ToString)
        Pesquisar = dTSet
    End Function

    ''' <summary>
    ''' pAData is formatted by FormatoDataSql and matched exactly against dataultimoacesso. Only
    ''' rows with a non-blank horarioultimomovimento are compared with the current time.
    ''' </summary>
    Public Sub BuscaUsuariosAtivos(ByVal pAData As String, ByVal pDelay As String)
        Dim dTSet As DataSet
        Dim dadSql As clsDados
        Dim strBusca As String
        Dim i As Integer
        Dim qtd As Integer = 0
        dadSql = New clsDados

        strBusca = "Select * From jalnenex.tbworkstations Where dataultimoacesso = " & FormatoDataSql(pAData) & ""
        dTSet = dadSql.RetornarDataSet(strBusca)
        NumRegistros = dTSet.Tables(0).Rows.Count
        ' With zero matching rows the loop body never runs, and the count stays 0.
        For i = 0 To NumRegistros - 1
            If Not IsDBNull(dTSet.Tables(0).Rows(i)("horarioultimomovimento")) Then
                If dTSet.Tables(0).Rows(i)("horarioultimomovimento").ToString.Trim <> "" Then
                    ' The current time is taken as the first eight characters of TimeOfDay, so
                    ' 14:30:05.1234567 becomes 14:30:05. A row counts when difTempo between its
                    ' last movement and that time is below pDelay.
                    If difTempo(dTSet.Tables(0).Rows(i)("horarioultimomovimento"), Mid(DateTime.Now.TimeOfDay.ToString, 1, 8)) < pDelay Then
                        qtd += 1
                    End If
                End If
            End If
        Next
        ' The count is stored in the property rather than returned, so callers read
        ' QtdUsuariosAtivos afterwards.
        QtdUsuariosAtivos = qtd
    End Sub


End Class
