Imports Jalnenex.ConectDB
Imports Jalnenex.clsDados

''' <summary>
''' Each instance holds one row of jalnenex.tblogregistro in its private fields; Buscar fills them
''' from the database, while Gravar, Editar and Excluir write them back with SQL text built by
''' concatenation and run through clsDados.
''' </summary>
Public Class clnLogregistro

    'objetos da classe
    Private midlogregistro As Integer
    ''' <summary>
    ''' idlog and idregistro go into the SQL as bare numbers, while tabela, propriedade and the two
    ''' value fields go inside single quotes.
    ''' </summary>
    Private midlog As Integer
    Private mtabela As String
    Private midregistro As Integer
    Private mpropriedade As String
    Private mvaloranterior As String
    Private mvaloratual As String

    ''' <summary>
    ''' Row count from the last Buscar; 0 means nothing matched and the other fields were left as
    ''' they were.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idlogregistro As Integer
        Get
            Return Me.midlogregistro
        End Get
        Set(ByVal value As Integer)
            midlogregistro = value
        End Set
    End Property

    Public Property idlog As Integer
        Get
            Return Me.midlog
        End Get
        Set(ByVal value As Integer)
            midlog = value
        End Set
    End Property

    Public Property tabela As String
        Get
            Return Me.mtabela
        End Get
        Set(ByVal value As String)
            mtabela = value
        End Set
    End Property

    Public Property idregistro As Integer
        Get
            Return Me.midregistro
        End Get
        Set(ByVal value As Integer)
            midregistro = value
        End Set
    End Property

    Public Property propriedade As String
        Get
            Return Me.mpropriedade
        End Get
        Set(ByVal value As String)
            mpropriedade = value
        End Set
    End Property

    Public Property valoranterior As String
        Get
            Return Me.mvaloranterior
        End Get
        Set(ByVal value As String)
            mvaloranterior = value
        End Set
    End Property

    Public Property valoratual As String
        Get
            Return Me.mvaloratual
        End Get
        Set(ByVal value As String)
            mvaloratual = value
        End Set
    End Property

    Public Property NumRegistros As Double
        Get
            Return Me.mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property

    Public Function BuscarCod() As Integer
        Dim sSQl As String
        Dim ds As DataSet
        Dim id As Integer
        Dim objDados As New clsDados
        ' The query reads the largest existing idlogregistro, so the result is the latest id, not
        ' the next free one.
        sSQl = "Select idlogregistro From jalnenex.tblogregistro order by idlogregistro desc limit 1"
        id = objDados.RetornarIdNumerico(sSQl)
        ' A result of 0 is turned into 1, so this function never returns 0.
        If id = 0 Then id = 1
        Return id
    End Function

    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim sSQl As String
        Dim ds As DataSet
        Dim objDados As New clsDados
        ' ValorAProcurar must not be Nothing, because GetType is called on it before any query is
        ' built.
        Dim t As System.Type = ValorAProcurar.GetType

        'verifica se vai como parâmetro (texto)
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            ' Text values are sent through the @valor parameter, so their quotes need no handling;
            ' Campo is still pasted in as a column name.
            sSQl = "Select * From jalnenex.tblogregistro Where " & Campo & "=@valor"
        Else
            ' Other types are concatenated in their string form: Campo "idlog" with 7 gives Where
            ' idlog=7. The @valor parameter is still passed below but only the text query uses it.
            sSQl = "Select * From jalnenex.tblogregistro Where " & Campo & "=" & ValorAProcurar & ""
        End If

        'carrega os dados
        ds = objDados.RetornarDataSet(sSQl, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))

        'se existirem linhas
        NumRegistros = ds.Tables(0).Rows.Count

        ' Only the first row is read, so any further matches are ignored.
        If NumRegistros > 0 Then
            ' A NULL column is skipped, and its property keeps whatever value it held before this
            ' call.
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idlogregistro")) Then
                idlogregistro = ds.Tables(0).Rows(0).Item("idlogregistro")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idlog")) Then
                idlog = ds.Tables(0).Rows(0).Item("idlog")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("tabela")) Then
                tabela = ds.Tables(0).Rows(0).Item("tabela")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idregistro")) Then
                idregistro = ds.Tables(0).Rows(0).Item("idregistro")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("propriedade")) Then
                propriedade = ds.Tables(0).Rows(0).Item("propriedade")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("valoranterior")) Then
                valoranterior = ds.Tables(0).Rows(0).Item("valoranterior")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("valoratual")) Then
                valoratual = ds.Tables(0).Rows(0).Item("valoratual")
            End If
        End If
    End Sub

    Public Sub Gravar()
        Dim sSQl As New Text.StringBuilder

        ' idlogregistro is not in the column list, so its value comes from the database and not
        ' from this object.
        sSQl.Append("insert into jalnenex.tblogregistro ")
        sSQl.Append(" (")
        sSQl.Append("idlog")
        sSQl.Append(", ")
        sSQl.Append("tabela")
        sSQl.Append(", ")
        sSQl.Append("idregistro")
        sSQl.Append(", ")
        sSQl.Append("propriedade")
        sSQl.Append(", ")
        sSQl.Append("valoranterior")
        sSQl.Append(", ")
        sSQl.Append("valoratual")
        sSQl.Append(") ")
        sSQl.Append(" VALUES (")

        sSQl.Append(midlog & "")
        sSQl.Append(", ")

        ' Backslashes are doubled and single quotes are deleted rather than escaped, so a tabela
        ' of O'Brien is stored as OBrien.
        sSQl.Append("'" & Replace(Replace(mtabela, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append(midregistro & "")
        sSQl.Append(", ")

        sSQl.Append("'" & Replace(Replace(mpropriedade, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        ' The before and after values are cut to their first 255 characters by Mid and lose single
        ' quotes; their backslashes are not doubled.
        sSQl.Append("'" & Replace(Mid(mvaloranterior, 1, 255), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append("'" & Replace(Mid(mvaloratual, 1, 255), "'", "") & "'")

        sSQl.Append(");")

        Dim objDados As New clsDados
        objDados.ExecutarComando(sSQl.ToString)
    End Sub

    Public Sub Editar()
        Dim sSQl As New Text.StringBuilder

        sSQl.Append("Update jalnenex.tblogregistro ")
        sSQl.Append("set ")

        ' Every column is rewritten, so a field that was never loaded or set overwrites the stored
        ' value with what the object holds.
        sSQl.Append("idlog=" & midlog & "")
        sSQl.Append(", ")

        sSQl.Append("tabela=" & "'" & Replace(Replace(mtabela, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append("idregistro=" & midregistro & "")
        sSQl.Append(", ")

        sSQl.Append("propriedade=" & "'" & Replace(Replace(mpropriedade, "\", "\\"), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append("valoranterior=" & "'" & Replace(Mid(mvaloranterior, 1, 255), "'", "") & "'")
        sSQl.Append(", ")

        sSQl.Append("valoratual=" & "'")
        sSQl.Append(Replace(Mid(mvaloratual, 1, 255), "'", "") & "'")

        ' idlogregistro picks the row and must already be set, for instance by Buscar; if no row
        ' matches, nothing changes.
        sSQl.Append(" where idlogregistro=")
        sSQl.Append(idlogregistro & ";")

        Dim objDados As New clsDados
        objDados.ExecutarComando(sSQl.ToString)
    End Sub

    Public Sub Excluir()
        Dim sSQl As New Text.StringBuilder

        sSQl.Append("Delete From jalnenex.tblogregistro ")
        ' Only idlogregistro is used here; the other fields play no part in the delete.
        sSQl.Append(" where idlogregistro=")
        sSQl.Append(idlogregistro & ";")

        Dim objDados As New clsDados
        objDados.ExecutarComando(sSQl.ToString)
    End Sub

    Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim sSQl As New Text.StringBuilder
        Dim ds As DataSet

        ' Columns come back under the aliases ID, codigo, campo, antes and depois, so callers must
        ' read those names rather than the table's.
        sSQl.Append("Select idlogregistro as ID, tabela, idregistro as codigo, propriedade as campo, valoranterior as antes, valoratual as depois From jalnenex.tblogregistro ")
        ' Campo, Parametro and Valor are joined with spaces exactly as given, so text must arrive
        ' already quoted: tabela, =, 'tbmateriais' gives where tabela = 'tbmateriais'.
        sSQl.Append("where " & Campo & " ")
        sSQl.Append(Parametro & " ")
        sSQl.Append(Valor)

        Dim tudo As String
        tudo = sSQl.ToString

        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(sSQl.ToString)

        Return ds

    End Function

End Class
