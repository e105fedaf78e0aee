Imports System.Text

Public Class clnConselhosWeb
    ''' <summary>
    ''' Backing fields for the properties. Gravar, Editar and Excluir read these fields directly,
    ''' not through the properties.
    ''' </summary>
    Dim midconselho As Integer
    Dim mdescricao As String
    Dim msigla As String
    ''' <summary>
    ''' Holds the row count from the last Buscar. Only whole counts are ever stored, even though the
    ''' type is Double.
    ''' </summary>
    Dim mNumRegistros As Double


  Public Property idconselho() As Integer
    Get
      Return midconselho
    End Get
    Set(ByVal value As Integer)
      midconselho = value
    End Set
   End Property


  Public Property descricao() As String
    Get
      Return mdescricao
    End Get
    Set(ByVal value As String)
      mdescricao = value
    End Set
   End Property


  Public Property sigla() As String
    Get
      Return msigla
    End Get
    Set(ByVal value As String)
      msigla = value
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
   ''' Returns the largest idconselho already stored, not a new one: with ids 3, 8 and 5 the result
   ''' is 8. A 0 from RetornarIdNumerico is turned into 1.
   ''' </summary>
   Function BuscarCod() As Integer
     Dim xRetorno As Integer
     Dim vSql As String
     ' Both branches pick the single highest idconselho. When vSGBD is 1 the query uses a trailing
     ' LIMIT 1; any other value uses the TOP 1 form.
     If vSGBD = 1 Then
       vSql = "select idconselho from " & vNomeEsquemaWeb & ".tbconselhos order by idconselho desc limit 1"
     Else
       vSql = "select top 1 (idconselho) from " & vNomeEsquemaWeb & ".tbconselhos order by idconselho desc"
     End If

     Dim objBanco As New clsDados
     xRetorno = objBanco.RetornarIdNumerico(vSql)

     If xRetorno = 0 Then xRetorno = 1    'O primeiro ID pode ser 0, mas na geração é 1

     Return xRetorno
   End Function


   ''' <summary>
   ''' Loads the first row whose Campo equals ValorAProcurar into this object. Campo goes into the
   ''' SQL exactly as given, so it must be a real column name. A Nothing value fails at GetType
   ''' before any query runs.
   ''' </summary>
   Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
     Dim myQuery As String
     Dim tipo As Type = ValorAProcurar.GetType()

     ' Strings and chars are quoted with their single quotes stripped, so Buscar("sigla", "C'R")
     ' searches for 'CR'. Any other type is appended unquoted, through its string form.
     If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
       myQuery = "Select * From " & vNomeEsquemaWeb & ".tbconselhos Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "") & "'"
     Else
       myQuery = "Select * From " & vNomeEsquemaWeb & ".tbconselhos Where " & Campo & "=" & ValorAProcurar & ""
     End If

     'Instanciando a Classe de Dados
     Dim objBanco As New clsDados
     Dim ds As DataSet
     ds = objBanco.RetornarDataSet(myQuery)

     ' Counts every matching row, although only the first row is copied into the fields.
     NumRegistros = ds.Tables(0).Rows.Count

     'Preenche o objeto com o resultado da consulta
     If NumRegistros > 0 Then
       If IsDBNull(ds.Tables(0).Rows(0).Item("idconselho")) = False Then idconselho = CType(ds.Tables(0).Rows(0).Item("idconselho"), System.Int32)
       If IsDBNull(ds.Tables(0).Rows(0).Item("descricao")) = False Then descricao = CType(ds.Tables(0).Rows(0).Item("descricao"), System.String)
       If IsDBNull(ds.Tables(0).Rows(0).Item("sigla")) = False Then sigla = CType(ds.Tables(0).Rows(0).Item("sigla"), System.String)
     End If
   End Sub

   ''' <summary>
   ''' Inserts a row from the current field values, midconselho included, so the id must be set
   ''' before calling.
   ''' </summary>
   Public Sub Gravar()
     'Instanciando a Classe de Dados
     Dim mySQL As New StringBuilder

     mySQL.Append("insert into " & vNomeEsquemaWeb & ".tbconselhos ")
     mySQL.Append(" (")
     mySQL.Append("idconselho")
     mySQL.Append(", ")
     mySQL.Append("descricao")
     mySQL.Append(", ")
     mySQL.Append("sigla")
     mySQL.Append(") ")
     mySQL.Append(" VALUES (")
     mySQL.Append(midconselho)
     mySQL.Append(", ")
     ' Backslashes are doubled and single quotes dropped, so "A\B'C" is written as 'A\\BC'. An
     ' unset description ends up as ''.
     mySQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
     mySQL.Append(", ")
     mySQL.Append("'" & Replace(Replace(msigla, "\", "\\"), "'", "") & "'")
     mySQL.Append(");")

     Dim objBanco As New clsDados
     objBanco.ExecutarComando(mySQL.ToString)
   End Sub

   ''' <summary>
   ''' Rewrites descricao and sigla, with the same escaping as Gravar, on the row matching
   ''' midconselho. The id itself is never changed here.
   ''' </summary>
   Public Sub Editar()
     'Instanciando a Classe de Dados
     Dim mySQL As New StringBuilder
     mySQL.Append("Update " & vNomeEsquemaWeb & ".tbconselhos ")
     mySQL.Append("set ")
     mySQL.Append("descricao=")
     mySQL.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
     mySQL.Append(", ")
     mySQL.Append("sigla=")
     mySQL.Append("'" & Replace(Replace(msigla, "\", "\\"), "'", "") & "'")
     mySQL.Append(" where idconselho=")
     mySQL.Append(midconselho & ";")

     Dim objBanco As New clsDados
     objBanco.ExecutarComando(mySQL.ToString)
   End Sub

   ''' <summary>
   ''' Deletes only the row whose idconselho equals the current midconselho.
   ''' </summary>
   Public Sub Excluir()
     Dim mySQL As New StringBuilder

     mySQL.Append("Delete From " & vNomeEsquemaWeb & ".tbconselhos ")
     mySQL.Append(" where idconselho=")
     mySQL.Append(midconselho & ";")

     Dim objBanco As New clsDados
     objBanco.ExecutarComando(mySQL.ToString)
   End Sub


   ''' <summary>
   ''' Builds "where Campo Parametro Valor" by plain concatenation, so Valor must carry its own
   ''' quotes. For example, ("sigla", "like", "'C%'") yields: where sigla like 'C%'.
   ''' </summary>
   Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
     Dim mySQL As New StringBuilder

     mySQL.Append("Select * From " & vNomeEsquemaWeb & ".tbconselhos ")
     mySQL.Append("where " & Campo & " ")
     mySQL.Append(Parametro & " ")
     mySQL.Append(Valor)
     Dim clkSQL As String = mySQL.ToString
     'Instanciando a Classe de Dados
     Dim ds As DataSet
     Dim objBanco As New clsDados
     ds = objBanco.RetornarDataSet(mySQL.ToString)
     Return ds
   End Function

   ''' <summary>
   ''' Applies the same filter as Pesquisar but sorts the rows by descricao. The sort clause follows
   ''' Valor directly, so Valor must not end with its own ORDER BY or semicolon.
   ''' </summary>
   Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
     Dim mySQL As New StringBuilder

     mySQL.Append("Select * From " & vNomeEsquemaWeb & ".tbconselhos ")
     mySQL.Append("where " & Campo & " ")
     mySQL.Append(Parametro & " ")
     mySQL.Append(Valor)
     mySQL.Append(" order by descricao; ")
     Dim clkSQL As String = mySQL.ToString
     'Instanciando a Classe de Dados
     Dim ds As DataSet
     Dim objBanco As New clsDados
     ds = objBanco.RetornarDataSet(mySQL.ToString)
     Return ds
   End Function

End Class
