Imports System.Text
''' <summary>
''' Holds one row of jalnenex.tbramoatuacao, an id plus a description, using the same
''' load-then-write pattern as clnRacas: Buscar fills the properties, and Editar and Excluir act on
''' idramoatuacao.
''' </summary>
Public Class clnRamoatuacao
    Private midramoatuacao As Integer

    Public Property idramoatuacao() As Integer
        Get
            Return midramoatuacao
        End Get
        Set(ByVal Value As Integer)
            midramoatuacao = Value
        End Set
    End Property
    Private mdescricao As String

    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(ByVal Value As String)
            mdescricao = Value
        End Set
    End Property
    Private mNumRegistros As Double
    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal Value As Double)
            mNumRegistros = Value
        End Set
    End Property


    ''' <summary>
    ''' The table is named without the jalnenex prefix, so it resolves in the connection's default
    ''' schema. Returns the largest id, or 1 when the lookup gives 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim Cr As String = "select idramoatuacao from tbramoatuacao " & _
                            "order by idramoatuacao desc " & _
                            "limit 1"
        Dim Retorna As Integer = 0
        Dim objBanco As New clsDados
        Retorna = objBanco.RetornarIdNumerico(Cr)
        If Retorna = 0 Then
            Retorna = 1
        End If
        Return Retorna
    End Function


    Public Sub Buscar(Campo As String, ValorAProcurar As Object)
      Dim SQL As String
      Dim tipo As Type = ValorAProcurar.GetType()
      If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
         SQL = "Select * From jalnenex.tbramoatuacao Where " & Campo & "=@valor"
      Else
         SQL = "Select * From jalnenex.tbramoatuacao Where " & Campo & "=" & ValorAProcurar & ""
      End If
      Dim DTS As DataSet
      Dim objBanco As New clsDados()
      DTS = objBanco.RetornarDataSet(SQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
      NumRegistros = DTS.Tables(0).Rows.Count
      If NumRegistros > 0 Then
         If (IsDBNull(DTS.Tables(0).Rows(0).Item("idramoatuacao")) <> True) Then
            idramoatuacao = DTS.Tables(0).Rows(0).Item("idramoatuacao")
         End If
         If (IsDBNull(DTS.Tables(0).Rows(0).Item("descricao")) <> True) Then
            descricao = DTS.Tables(0).Rows(0).Item("descricao")
         End If
      End If
   End Sub

   ''' <summary>
   ''' Inserts only descricao and returns nothing. A caller needing the new id must query for it,
   ''' for example with BuscarCod, which reads the largest id.
   ''' </summary>
   Sub Gravar()
      Dim SQL As New StringBuilder
      SQL.Append("insert into jalnenex.tbramoatuacao ")
      SQL.Append(" (")
      SQL.Append("descricao")
      SQL.Append(") ")
      SQL.Append(" VALUES (")
      ' Backslashes are doubled and single quotes removed, as in Editar, so D'Agua is stored as
      ' DAgua.
      SQL.Append(("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'"))
      SQL.Append(");")
      Dim objBanco As New clsDados
      objBanco.ExecutarComando(SQL.ToString)
   End Sub

   ''' <summary>
   ''' Updates the row keyed on the current idramoatuacao. An unset value of 0 targets id 0.
   ''' </summary>
   Public Sub Editar()
      Dim SQL As New StringBuilder
      SQL.Append("Update jalnenex.tbramoatuacao ")
      SQL.Append("set ")
      SQL.Append("descricao=")
      SQL.Append(("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'"))
      SQL.Append(" where idramoatuacao=")
      SQL.Append((midramoatuacao & ";"))
      Dim objBanco As New clsDados
      objBanco.ExecutarComando(SQL.ToString)
   End Sub

   ''' <summary>
   ''' Deletes by the current idramoatuacao without clearing the properties.
   ''' </summary>
   Public Sub Excluir()
      Dim SQL As New StringBuilder
      SQL.Append("Delete From jalnenex.tbramoatuacao ")
      SQL.Append(" where idramoatuacao=")
      SQL.Append((midramoatuacao & ";"))
      Dim objBanco As New clsDados
      objBanco.ExecutarComando(SQL.ToString)
    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are joined verbatim, so Valor must carry its own quotes when it
    ''' is text, e.g. "'%loja%'" after "like".
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim SQL As New System.Text.StringBuilder
        SQL.Append("Select * From jalnenex.tbramoatuacao ")
        SQL.Append("where " & Campo & " ")
        SQL.Append(Parametro & " ")
        SQL.Append(Valor)
        Dim Cr As String
        Cr = SQL.ToString
        Dim DTS As DataSet
        Dim objBanco As New clsDados
        DTS = objBanco.RetornarDataSet(SQL.ToString)
        Return DTS
    End Function



End Class
