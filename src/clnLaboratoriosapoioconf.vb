Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Imports System.Text
Public Class clnLaboratoriosapoioconf
    ''' <summary>
    ''' Primary key of one key/value entry; Editar and Excluir target the row with this id.
    ''' </summary>
    Private midlaboratorioapoioconf As Integer
    ''' <summary>
    ''' Id of the support laboratory that owns this entry; Gravar stores it and Buscar2 filters on
    ''' it.
    ''' </summary>
    Private midlaboratorioapoio As Integer
    Private mchave As String
    Private mvalor As String

    ''' <summary>
    ''' Row count from the last Buscar or Buscar2 call.
    ''' </summary>
    Private mNumRegistros As Double
    Public Property idlaboratorioapoioconf() As Integer
        Get
            Return midlaboratorioapoioconf
        End Get
        Set(value As Integer)
            midlaboratorioapoioconf = value
        End Set
    End Property

    Public Property idlaboratorioapoio() As Integer
        Get
            Return midlaboratorioapoio
        End Get
        Set(value As Integer)
            midlaboratorioapoio = value
        End Set
    End Property

    Public Property chave() As String
        Get
            Return mchave
        End Get
        Set(value As String)
            mchave = value
        End Set
    End Property

    Public Property valor() As String
        Get
            Return mvalor
        End Get
        Set(value As String)
            mvalor = value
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
    ''' Returns the highest idlaboratorioapoioconf, or 1 when RetornarIdNumerico yields 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim ssql As String
        ssql = "Select idlaboratorioapoioconf From jalnenex.tblaboratoriosapoioconf order by idlaboratorioapoioconf desc limit 1"
        Dim retorno As Integer
        Dim objDados As New clsDados
        retorno = objDados.RetornarIdNumerico(ssql)
        If retorno = 0 Then retorno = 1
        Return retorno
    End Function
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim tipo As System.Type
        Dim ssql As String
        tipo = ValorAProcurar.GetType
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            ssql = "Select * From jalnenex.tblaboratoriosapoioconf Where " & Campo & "=@valor"
        Else
            ssql = "Select * From jalnenex.tblaboratoriosapoioconf Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(ssql, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count
        ' When no row matches, NumRegistros becomes 0 and all properties keep their earlier
        ' values.
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("idlaboratorioapoioconf")) Then idlaboratorioapoioconf = ds.Tables(0).Rows(0)("idlaboratorioapoioconf")
            If Not IsDBNull(ds.Tables(0).Rows(0)("idlaboratorioapoio")) Then idlaboratorioapoio = ds.Tables(0).Rows(0)("idlaboratorioapoio")
            If Not IsDBNull(ds.Tables(0).Rows(0)("chave")) Then chave = ds.Tables(0).Rows(0)("chave")
            If Not IsDBNull(ds.Tables(0).Rows(0)("valor")) Then valor = ds.Tables(0).Rows(0)("valor")
        End If
    End Sub
    ''' <summary>
    ''' The extra filter is on idlaboratorioapoio, the owning laboratory, not on this table's own
    ''' key. For example, Buscar2("chave", "url", "4") finds the "url" entry of laboratory 4.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, ByVal pIdPk As String)
        Dim tipo As System.Type
        Dim ssql As String
        tipo = ValorAProcurar.GetType
        If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
            ssql = "Select * From jalnenex.tblaboratoriosapoioconf Where " & Campo & "=@valor and idlaboratorioapoio = " & pIdPk & " "
        Else
            ssql = "Select * From jalnenex.tblaboratoriosapoioconf Where " & Campo & "=" & ValorAProcurar & "  and idlaboratorioapoio = " & pIdPk & " "
        End If
        Dim ds As DataSet
        Dim objDados As New clsDados
        ds = objDados.RetornarDataSet(ssql, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = ds.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)("idlaboratorioapoioconf")) Then idlaboratorioapoioconf = ds.Tables(0).Rows(0)("idlaboratorioapoioconf")
            If Not IsDBNull(ds.Tables(0).Rows(0)("idlaboratorioapoio")) Then idlaboratorioapoio = ds.Tables(0).Rows(0)("idlaboratorioapoio")
            If Not IsDBNull(ds.Tables(0).Rows(0)("chave")) Then chave = ds.Tables(0).Rows(0)("chave")
            If Not IsDBNull(ds.Tables(0).Rows(0)("valor")) Then valor = ds.Tables(0).Rows(0)("valor")
        End If
    End Sub
    ''' <summary>
    ''' Inserts idlaboratorioapoio, chave and valor and returns the generated
    ''' idlaboratorioapoioconf. The returned id is not stored back into midlaboratorioapoioconf.
    ''' </summary>
    Public Function Gravar() As Integer
        Dim sql As New StringBuilder
        sql.Append("insert into jalnenex.tblaboratoriosapoioconf ")
        sql.Append(" (")
        sql.Append("idlaboratorioapoio")
        sql.Append(", ")
        sql.Append("chave")
        sql.Append(", ")
        sql.Append("valor")
        sql.Append(") ")
        sql.Append(" VALUES (")
        sql.Append("" & midlaboratorioapoio & "")
        sql.Append(", ")
        ' Backslashes are doubled and single quotes are removed, so a chave or valor that contains
        ' a quote is stored without it.
        sql.Append("'" & Replace(Replace(mchave, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("'" & Replace(Replace(mvalor, "\", "\\"), "'", "") & "'")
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
    ''' Rewrites the owner id, chave and valor of the row with id midlaboratorioapoioconf; changing
    ''' idlaboratorioapoio moves the entry to another laboratory.
    ''' </summary>
    Public Sub Editar()
        Dim sql As New StringBuilder
        sql.Append("Update jalnenex.tblaboratoriosapoioconf ")
        sql.Append("set ")
        sql.Append("idlaboratorioapoio=")
        sql.Append("" & midlaboratorioapoio & "")
        sql.Append(", ")
        sql.Append("chave=")
        sql.Append("'" & Replace(Replace(mchave, "\", "\\"), "'", "") & "'")
        sql.Append(", ")
        sql.Append("valor=")
        sql.Append("'" & Replace(Replace(mvalor, "\", "\\"), "'", "") & "'")
        sql.Append(" where idlaboratorioapoioconf=")
        sql.Append(midlaboratorioapoioconf & ";")
        Dim objDados As New clsDados
        objDados.ExecutarComando(sql.ToString)
    End Sub
    ''' <summary>
    ''' Deletes only the single entry with id midlaboratorioapoioconf; the other entries of the same
    ''' laboratory are left untouched.
    ''' </summary>
    Public Sub Excluir()
        Dim sql As New StringBuilder
        sql.Append("Delete From jalnenex.tblaboratoriosapoioconf ")
        sql.Append(" where idlaboratorioapoioconf=")
        sql.Append(midlaboratorioapoioconf & ";")
        Dim objDados As New clsDados
        objDados.ExecutarComando(sql.ToString)
    End Sub
    ''' <summary>
    ''' Joins Campo, Parametro and Valor into the where clause. String values must arrive already
    ''' quoted, e.g. ("idlaboratorioapoio", "=", "4") returns every entry of laboratory 4.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As System.Data.DataSet
        Dim sql As New StringBuilder
        sql.Append("Select * From jalnenex.tblaboratoriosapoioconf ")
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
    ''' Adds " limit pLinhas" to the Pesquisar query, so at most pLinhas rows are returned.
    ''' </summary>
    Public Function PesquisarLinhas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String, ByVal pLinhas As Integer) As System.Data.DataSet
        Dim sql As New StringBuilder
        sql.Append("Select * From jalnenex.tblaboratoriosapoioconf ")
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
