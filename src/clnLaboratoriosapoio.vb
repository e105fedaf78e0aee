Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Imports System.Text
Public Class clnLaboratoriosapoio
    ''' <summary>
    ''' Primary key of the row; Buscar and Buscar2 fill it from the first matching row, and Editar
    ''' and Excluir use it to pick which row to change or delete.
    ''' </summary>
    Private midlaboratorioapoio As Integer
    Private mnome As String
    Private mcnpj As String
    Private mtelefonesuporte As String
    Private memailsuporte As String
    Private mcontatosuporte As String
    Private mtipointegracao As Integer
    Private midempresa As Integer

    ''' <summary>
    ''' Holds the row count from the last Buscar or Buscar2 call; it stays at its old value until
    ''' one of them runs again.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property idlaboratorioapoio() As Integer
        Get
            Return midlaboratorioapoio
        End Get
        Set(value As Integer)
            midlaboratorioapoio = value
        End Set
    End Property

    Public Property nome() As String
        Get
            Return mnome
        End Get
        Set(value As String)
            mnome = value
        End Set
    End Property

    Public Property cnpj() As String
        Get
            Return mcnpj
        End Get
        Set(value As String)
            mcnpj = value
        End Set
    End Property

    Public Property telefonesuporte() As String
        Get
            Return mtelefonesuporte
        End Get
        Set(value As String)
            mtelefonesuporte = value
        End Set
    End Property

    Public Property emailsuporte() As String
        Get
            Return memailsuporte
        End Get
        Set(value As String)
            memailsuporte = value
        End Set
    End Property

    Public Property contatosuporte() As String
        Get
            Return mcontatosuporte
        End Get
        Set(value As String)
            mcontatosuporte = value
        End Set
    End Property

    Public Property tipointegracao() As Integer
        Get
            Return mtipointegracao
        End Get
        Set(value As Integer)
            mtipointegracao = value
        End Set
    End Property

    Public Property idempresa() As Integer
        Get
            Return midempresa
        End Get
        Set(value As Integer)
            midempresa = value
        End Set
    End Property

    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(value As Double)
            mNumRegistros = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the highest idlaboratorioapoio by sorting in descending order and keeping one row,
    ''' e.g. ids 3, 7 and 12 give 12.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim ssql As String
        ssql = "Select idlaboratorioapoio From jalnenex.tblaboratoriosapoio order by idlaboratorioapoio desc limit 1"
        Dim retorno As Integer
        Dim objDados As New clsDados
        retorno = objDados.RetornarIdNumerico(ssql)
        ' When RetornarIdNumerico yields 0, the method returns 1 instead, so callers never get 0
        ' from it.
        If retorno = 0 Then retorno = 1
        Return retorno
    End Function
    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar into the properties and sets
    ''' NumRegistros to the number of matching rows. ValorAProcurar must not be Nothing, because
    ''' GetType is called on it.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim tipo As System.Type
        Dim ssql As String
        tipo = ValorAProcurar.GetType
        ' A String or Char value is sent through the @valor parameter, e.g. Buscar("nome", "Lab
        ' A") gives "Where nome=@valor". Any other type is written into the text, e.g.
        ' Buscar("idlaboratorioapoio", 5) gives "Where idlaboratorioapoio=5".
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            ssql = "Select * From jalnenex.tblaboratoriosapoio Where " & Campo & "=@valor"
        Else
            ssql = "Select * From jalnenex.tblaboratoriosapoio Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim ds As DataSet
        Dim objDados As New clsDados
        ' The @valor parameter is passed on both branches, but only the String/Char query text
        ' refers to it.
        ds = objDados.RetornarDataSet(ssql, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count
        ' Only row 0 is read, even when NumRegistros is greater than 1. With no match, every
        ' property keeps its previous value.
        If NumRegistros > 0 Then
            ' Each column is copied only when it is not NULL, so a NULL column leaves the earlier
            ' value of that property in place.
            If Not IsDBNull(ds.Tables(0).Rows(0)("idlaboratorioapoio")) Then idlaboratorioapoio = ds.Tables(0).Rows(0)("idlaboratorioapoio")
            If Not IsDBNull(ds.Tables(0).Rows(0)("nome")) Then nome = ds.Tables(0).Rows(0)("nome")
            If Not IsDBNull(ds.Tables(0).Rows(0)("cnpj")) Then cnpj = ds.Tables(0).Rows(0)("cnpj")
            If Not IsDBNull(ds.Tables(0).Rows(0)("telefonesuporte")) Then telefonesuporte = ds.Tables(0).Rows(0)("telefonesuporte")
            If Not IsDBNull(ds.Tables(0).Rows(0)("emailsuporte")) Then emailsuporte = ds.Tables(0).Rows(0)("emailsuporte")
            If Not IsDBNull(ds.Tables(0).Rows(0)("contatosuporte")) Then contatosuporte = ds.Tables(0).Rows(0)("contatosuporte")
            If Not IsDBNull(ds.Tables(0).Rows(0)("tipointegracao")) Then tipointegracao = ds.Tables(0).Rows(0)("tipointegracao")
            If Not IsDBNull(ds.Tables(0).Rows(0)("idempresa")) Then idempresa = ds.Tables(0).Rows(0)("idempresa")
        End If
    End Sub
    ''' <summary>
    ''' Works like Buscar but adds "and idlaboratorioapoio = pIdPk" to the filter. pIdPk is inserted
    ''' as plain text, so it must be a valid numeric literal, e.g. "4".
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)
        Dim tipo As System.Type
        Dim ssql As String
        tipo = ValorAProcurar.GetType
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            ssql = "Select * From jalnenex.tblaboratoriosapoio Where " & Campo & "=@valor and idlaboratorioapoio = " & pIdPk & " "
        Else
            ssql = "Select * From jalnenex.tblaboratoriosapoio Where " & Campo & "=" & ValorAProcurar & "  and idlaboratorioapoio = " & pIdPk & " "
        End If
        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(ssql, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("idlaboratorioapoio")) Then idlaboratorioapoio = ds.Tables(0).Rows(0)("idlaboratorioapoio")
            If Not IsDBNull(ds.Tables(0).Rows(0)("nome")) Then nome = ds.Tables(0).Rows(0)("nome")
            If Not IsDBNull(ds.Tables(0).Rows(0)("cnpj")) Then cnpj = ds.Tables(0).Rows(0)("cnpj")
            If Not IsDBNull(ds.Tables(0).Rows(0)("telefonesuporte")) Then telefonesuporte = ds.Tables(0).Rows(0)("telefonesuporte")
            If Not IsDBNull(ds.Tables(0).Rows(0)("emailsuporte")) Then emailsuporte = ds.Tables(0).Rows(0)("emailsuporte")
            If Not IsDBNull(ds.Tables(0).Rows(0)("contatosuporte")) Then contatosuporte = ds.Tables(0).Rows(0)("contatosuporte")
            If Not IsDBNull(ds.Tables(0).Rows(0)("tipointegracao")) Then tipointegracao = ds.Tables(0).Rows(0)("tipointegracao")
            If Not IsDBNull(ds.Tables(0).Rows(0)("idempresa")) Then idempresa = ds.Tables(0).Rows(0)("idempresa")
        End If
    End Sub
    ''' <summary>
    ''' Inserts a new row from the current field values and returns the id that MySQL generated for
    ''' it; idlaboratorioapoio itself is not sent and not updated.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim sql As New StringBuilder
        sql.Append("insert into jalnenex.tblaboratoriosapoio ")
        sql.Append(" (")
        sql.Append("nome")
        sql.Append(", ")
        sql.Append("cnpj")
        sql.Append(", ")
        sql.Append("telefonesuporte")
        sql.Append(", ")
        sql.Append("emailsuporte")
        sql.Append(", ")
        sql.Append("contatosuporte")
        sql.Append(", ")
        sql.Append("tipointegracao")
        sql.Append(", ")
        sql.Append("idempresa")
        sql.Append(") ")
        sql.Append(" VALUES (")
        ' Each backslash is doubled so that MySQL reads it as a literal backslash, and single
        ' quotes are removed, e.g. O'Neil is stored as ONeil.
        sql.Append("'" & Replace(Replace(mnome, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mtelefonesuporte, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(memailsuporte, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mcontatosuporte, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        ' Numeric fields are written without quotes; a field that was never set is written as 0.
        sql.Append("" & mtipointegracao & "")
        sql.Append(", ")
        sql.Append("" & midempresa & "")
        sql.Append(");")
        Dim objDados As New clsDados
        objDados.ExecutarComando(sql.ToString)
        Dim ds As DataSet
        'retorna o id inserido
        ds = objDados.RetornarDataSet("Select last_insert_id()")
        Dim ult_id As Integer = ds.Tables(0).Rows(0).Item(0)
        ds = Nothing
        Return ult_id
    End Function
    ''' <summary>
    ''' Overwrites every column of the row whose id is midlaboratorioapoio with the current field
    ''' values, so load the row first with Buscar or set the id from Gravar's result. An id that
    ''' matches no row changes nothing.
    ''' </summary>
    Public Sub Editar()
        Dim sql As New StringBuilder
        sql.Append("Update jalnenex.tblaboratoriosapoio ")
        sql.Append("set ")
        sql.Append("nome=")
        ' The same cleanup as in Gravar is applied: backslashes are doubled and single quotes are
        ' removed before the text is written.
        sql.Append("'" & Replace(Replace(mnome, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("cnpj=")
        sql.Append("'" & Replace(Replace(mcnpj, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("telefonesuporte=")
        sql.Append("'" & Replace(Replace(mtelefonesuporte, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("emailsuporte=")
        sql.Append("'" & Replace(Replace(memailsuporte, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("contatosuporte=")
        sql.Append("'" & Replace(Replace(mcontatosuporte, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("tipointegracao=")
        sql.Append("" & mtipointegracao & "")
        sql.Append(", ")
        sql.Append("idempresa=")
        sql.Append("" & midempresa & "")
        sql.Append(" where idlaboratorioapoio=")
        sql.Append(midlaboratorioapoio & ";")
        Dim objDados As New clsDados
        objDados.ExecutarComando(sql.ToString)
    End Sub
    ''' <summary>
    ''' Deletes the row with the id in midlaboratorioapoio; the field values stay in the object
    ''' afterwards.
    ''' </summary>
    Public Sub Excluir()
        Dim sql As New StringBuilder
        sql.Append("Delete From jalnenex.tblaboratoriosapoio ")
        sql.Append(" where idlaboratorioapoio=")
        sql.Append(midlaboratorioapoio & ";")
        Dim objDados As New clsDados
        objDados.ExecutarComando(sql.ToString)
    End Sub
    ''' <summary>
    ''' Builds "where Campo Parametro Valor" by joining the three with spaces. Valor must already be
    ''' valid SQL text, e.g. Pesquisar("nome", "like", "'%lab%'", "") gives "where nome like
    ''' '%lab%'". All matching rows are returned, not loaded into the properties.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As System.Data.DataSet
        Dim sql As New StringBuilder
        sql.Append("Select * From jalnenex.tblaboratoriosapoio ")
        sql.Append("where " & Campo & " ")
        sql.Append("" & Parametro & " ")
        sql.Append("" & Valor)
        Dim _ssql As String = sql.ToString
        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(_ssql)
        Return ds
    End Function
    ''' <summary>
    ''' Same query as Pesquisar with " limit pLinhas" added, e.g. pLinhas = 10 returns at most 10
    ''' rows.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As System.Data.DataSet
        Dim sql As New StringBuilder
        sql.Append("Select * From jalnenex.tblaboratoriosapoio ")
        sql.Append("where " & Campo & " ")
        sql.Append("" & Parametro & " ")
        sql.Append("" & Valor)
        sql.Append(" limit " & pLinhas & " ")
        Dim _ssql As String = sql.ToString
        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(_ssql)
        Return ds
    End Function
End Class
