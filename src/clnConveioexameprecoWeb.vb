Imports System.Text

Imports Jalnenex.modJalnenex

Public Class clnConveioexameprecoWeb
    ''' <summary>
    ''' Backing fields. necessitaautorizacao and naocobre are stored as integers, and Gravar, Editar
    ''' and EditarGrid write them into the SQL unquoted.
    ''' </summary>
    Dim midconveioexamepreco As Integer
    Dim midconvenio As Integer
    Dim midexamepreco As Integer
    Dim mcodigonoconvenio As String
    Dim mnecessitaautorizacao As Integer
    Dim mnaocobre As Integer
    ''' <summary>
    ''' Row count from the last Buscar or BuscarExame.
    ''' </summary>
    Dim mNumRegistros As Double


  Public Property idconveioexamepreco() As Integer
    Get
      Return midconveioexamepreco
    End Get
    Set(ByVal value As Integer)
      midconveioexamepreco = value
    End Set
   End Property


  Public Property idconvenio() As Integer
    Get
      Return midconvenio
    End Get
    Set(ByVal value As Integer)
      midconvenio = value
    End Set
   End Property


  Public Property idexamepreco() As Integer
    Get
      Return midexamepreco
    End Get
    Set(ByVal value As Integer)
      midexamepreco = value
    End Set
   End Property


  Public Property codigonoconvenio() As String
    Get
      Return mcodigonoconvenio
    End Get
    Set(ByVal value As String)
      mcodigonoconvenio = value
    End Set
   End Property


  Public Property necessitaautorizacao() As Integer
    Get
      Return mnecessitaautorizacao
    End Get
    Set(ByVal value As Integer)
      mnecessitaautorizacao = value
    End Set
   End Property


  Public Property naocobre() As Integer
    Get
      Return mnaocobre
    End Get
    Set(ByVal value As Integer)
      mnaocobre = value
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
   ''' Returns the largest idconveioexamepreco already stored. It uses only the LIMIT form, with no
   ''' vSGBD branch, and a 0 result becomes 1.
   ''' </summary>
   Function BuscarCod() As Integer
     Dim xRetorno As Integer
     Dim vSql As String
     vSql = "select idconveioexamepreco from " & vNomeEsquemaWeb & ".tbconveioexamepreco order by idconveioexamepreco desc limit 1"

     Dim objBanco As New clsDados
     xRetorno = objBanco.RetornarIdNumerico(vSql)

     If xRetorno = 0 Then xRetorno = 1    'O primeiro ID pode ser 0, mas na geração é 1

     Return xRetorno
   End Function


   ''' <summary>
   ''' Loads the first row where Campo equals ValorAProcurar. Strings and chars are quoted with
   ''' single quotes removed; other types are appended bare. A Nothing value fails at GetType.
   ''' </summary>
   Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
     Dim myQuery As String
     Dim tipo As Type = ValorAProcurar.GetType()

     If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
       myQuery = "Select * From " & vNomeEsquemaWeb & ".tbconveioexamepreco Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "") & "'"
     Else
       myQuery = "Select * From " & vNomeEsquemaWeb & ".tbconveioexamepreco Where " & Campo & "=" & ValorAProcurar & ""
     End If

     'Instanciando a Classe de Dados
     Dim objBanco As New clsDados
     Dim ds As DataSet
     ds = objBanco.RetornarDataSet(myQuery)

     ' Counts every match, but only row 0 is copied. An empty result or a NULL column leaves the
     ' matching fields unchanged from before.
     NumRegistros = ds.Tables(0).Rows.Count

     'Preenche o objeto com o resultado da consulta
     If NumRegistros > 0 Then
       If IsDBNull(ds.Tables(0).Rows(0).Item("idconveioexamepreco")) = False Then idconveioexamepreco = CType(ds.Tables(0).Rows(0).Item("idconveioexamepreco"), System.Int32)
       If IsDBNull(ds.Tables(0).Rows(0).Item("idconvenio")) = False Then idconvenio = CType(ds.Tables(0).Rows(0).Item("idconvenio"), System.Int32)
       If IsDBNull(ds.Tables(0).Rows(0).Item("idexamepreco")) = False Then idexamepreco = CType(ds.Tables(0).Rows(0).Item("idexamepreco"), System.Int32)
       If IsDBNull(ds.Tables(0).Rows(0).Item("codigonoconvenio")) = False Then codigonoconvenio = CType(ds.Tables(0).Rows(0).Item("codigonoconvenio"), System.String)
       If IsDBNull(ds.Tables(0).Rows(0).Item("necessitaautorizacao")) = False Then necessitaautorizacao = CType(ds.Tables(0).Rows(0).Item("necessitaautorizacao"), System.Int32)
       If IsDBNull(ds.Tables(0).Rows(0).Item("naocobre")) = False Then naocobre = CType(ds.Tables(0).Rows(0).Item("naocobre"), System.Int32)
     End If
   End Sub

   ''' <summary>
   ''' Works like Buscar but also adds "and IdExame = pIdExame", so the table must have an IdExame
   ''' column. With Campo "idconvenio", value 4 and pIdExame 12, the filter becomes idconvenio=4 and
   ''' IdExame = 12.
   ''' </summary>
   Public Sub BuscarExame(pIdExame As Integer, ByVal Campo As String, ByVal ValorAProcurar As Object)
     Dim myQuery As String
     Dim tipo As Type = ValorAProcurar.GetType()

     If tipo.ToString = "System.String" Or tipo.ToString = "System.Char" Then
       myQuery = "Select * From " & vNomeEsquemaWeb & ".tbconveioexamepreco Where " & Campo & "='" & Replace(CStr(ValorAProcurar), "'", "") & "' and IdExame = " & pIdExame & ""
     Else
       myQuery = "Select * From " & vNomeEsquemaWeb & ".tbconveioexamepreco Where " & Campo & "=" & ValorAProcurar & " and IdExame = " & pIdExame & ""
     End If

     'Instanciando a Classe de Dados
     Dim objBanco As New clsDados
     Dim ds As DataSet
     ds = objBanco.RetornarDataSet(myQuery)

     ' As in Buscar, the count covers all rows, and the fields below take only the first.
     NumRegistros = ds.Tables(0).Rows.Count

     'Preenche o objeto com o resultado da consulta
     If NumRegistros > 0 Then
       If IsDBNull(ds.Tables(0).Rows(0).Item("idconveioexamepreco")) = False Then idconveioexamepreco = CType(ds.Tables(0).Rows(0).Item("idconveioexamepreco"), System.Int32)
       If IsDBNull(ds.Tables(0).Rows(0).Item("idconvenio")) = False Then idconvenio = CType(ds.Tables(0).Rows(0).Item("idconvenio"), System.Int32)
       If IsDBNull(ds.Tables(0).Rows(0).Item("idexamepreco")) = False Then idexamepreco = CType(ds.Tables(0).Rows(0).Item("idexamepreco"), System.Int32)
       If IsDBNull(ds.Tables(0).Rows(0).Item("codigonoconvenio")) = False Then codigonoconvenio = CType(ds.Tables(0).Rows(0).Item("codigonoconvenio"), System.String)
       If IsDBNull(ds.Tables(0).Rows(0).Item("necessitaautorizacao")) = False Then necessitaautorizacao = CType(ds.Tables(0).Rows(0).Item("necessitaautorizacao"), System.Int32)
       If IsDBNull(ds.Tables(0).Rows(0).Item("naocobre")) = False Then naocobre = CType(ds.Tables(0).Rows(0).Item("naocobre"), System.Int32)
     End If
   End Sub
   ''' <summary>
   ''' Inserts all six fields, the key included, so midconveioexamepreco must be set first. The
   ''' integer fields are appended through string concatenation, unquoted.
   ''' </summary>
   Public Sub Gravar()
     'Instanciando a Classe de Dados
     Dim mySQL As New StringBuilder

     mySQL.Append("insert into " & vNomeEsquemaWeb & ".tbconveioexamepreco ")
     mySQL.Append(" (")
     mySQL.Append("idconveioexamepreco")
     mySQL.Append(", ")
     mySQL.Append("idconvenio")
     mySQL.Append(", ")
     mySQL.Append("idexamepreco")
     mySQL.Append(", ")
     mySQL.Append("codigonoconvenio")
     mySQL.Append(", ")
     mySQL.Append("necessitaautorizacao")
     mySQL.Append(", ")
     mySQL.Append("naocobre")
     mySQL.Append(") ")
     mySQL.Append(" VALUES (")
     mySQL.Append(midconveioexamepreco & "")
     mySQL.Append(", ")
     mySQL.Append(midconvenio & "")
     mySQL.Append(", ")
     mySQL.Append(midexamepreco & "")
     mySQL.Append(", ")
     ' In codigonoconvenio, backslashes are doubled and single quotes removed, so "X'1" becomes
     ' 'X1'. An unset code is written as ''.
     mySQL.Append("'" & Replace(Replace(mcodigonoconvenio, "\", "\\"), "'", "") & "'")
     mySQL.Append(", ")
     mySQL.Append(mnecessitaautorizacao & "")
     mySQL.Append(", ")
     mySQL.Append(mnaocobre & "")
     mySQL.Append(");")

     Dim objBanco As New clsDados
     objBanco.ExecutarComando(mySQL.ToString)
   End Sub

   ''' <summary>
   ''' Updates every column except the key, on the row matching midconveioexamepreco. All five
   ''' written values come from this object's fields.
   ''' </summary>
   Public Sub Editar()
     'Instanciando a Classe de Dados
     Dim mySQL As New StringBuilder
     mySQL.Append("Update " & vNomeEsquemaWeb & ".tbconveioexamepreco ")
     mySQL.Append("set ")
     mySQL.Append("idconvenio=")
     mySQL.Append(midconvenio & "")
     mySQL.Append(", ")
     mySQL.Append("idexamepreco=")
     mySQL.Append(midexamepreco & "")
     mySQL.Append(", ")
     mySQL.Append("codigonoconvenio=")
     mySQL.Append("'" & Replace(Replace(mcodigonoconvenio, "\", "\\"), "'", "") & "'")
     mySQL.Append(", ")
     mySQL.Append("necessitaautorizacao=")
     mySQL.Append(mnecessitaautorizacao & "")
     mySQL.Append(", ")
     mySQL.Append("naocobre=")
     mySQL.Append(mnaocobre & "")
     mySQL.Append(" where idconveioexamepreco=")
     mySQL.Append(midconveioexamepreco & ";")

     Dim objBanco As New clsDados
     objBanco.ExecutarComando(mySQL.ToString)
   End Sub
   ''' <summary>
   ''' Targets the row named by pidconveioexamepreco, not by midconveioexamepreco. The three written
   ''' values still come from this object's fields, so codigonoconvenio, necessitaautorizacao and
   ''' naocobre must be set or loaded first. pidconveioexamepreco is appended unquoted, so it must
   ''' be numeric text.
   ''' </summary>
   Public Sub EditarGrid(pidconveioexamepreco As String, pidpidexamepreco As String, pValorReal As Double, pQtdch As Double)
     'Instanciando a Classe de Dados
     Dim mySQL As New StringBuilder
     mySQL.Append("Update " & vNomeEsquemaWeb & ".tbconveioexamepreco ")
     mySQL.Append("set ")
     mySQL.Append("codigonoconvenio=")
     mySQL.Append("'" & Replace(Replace(mcodigonoconvenio, "\", "\\"), "'", "") & "'")
     mySQL.Append(", ")
     mySQL.Append("necessitaautorizacao=")
     mySQL.Append(mnecessitaautorizacao & "")
     mySQL.Append(", ")
     mySQL.Append("naocobre=")
     mySQL.Append(mnaocobre & "")
     mySQL.Append(" where idconveioexamepreco=")
     mySQL.Append(pidconveioexamepreco & ";")

     Dim objBanco As New clsDados
     objBanco.ExecutarComando(mySQL.ToString)

     ' A Double always passes IsNumeric, so this step in effect depends only on pidpidexamepreco
     ' being numeric. When it is not, only the first update has run.
     If IsNumeric(pidpidexamepreco) And IsNumeric(pValorReal) Then
       ' Reuses the same builder and clsDados for a second, separate command on tbexamepreco. The
       ' first update has already been executed by this point.
       mySQL.Clear()
       mySQL.Append("Update " & vNomeEsquemaWeb & ".tbexamepreco ")
       mySQL.Append("set ")
       Dim tValor As String
       ' valorreal and qtdch each go through ToString and then FormatoDecimalSql before being
       ' appended unquoted.
       tValor = pValorReal.ToString
       tValor = FormatoDecimalSql(tValor)
       mySQL.Append("valorreal=")
       mySQL.Append(tValor & "")
       mySQL.Append(", ")
       tValor = pQtdch.ToString
       tValor = FormatoDecimalSql(tValor)
       mySQL.Append("qtdch=")
       mySQL.Append(tValor & "")
       mySQL.Append(" where idexamepreco = ")
       ' The price row is chosen by pidpidexamepreco, not by midexamepreco, so the grid decides
       ' which price is changed.
       mySQL.Append(pidpidexamepreco & ";")
       objBanco.ExecutarComando(mySQL.ToString)
     End If
   End Sub
   ''' <summary>
   ''' Deletes only the row whose key equals the current midconveioexamepreco.
   ''' </summary>
   Public Sub Excluir()
     Dim mySQL As New StringBuilder

     mySQL.Append("Delete From " & vNomeEsquemaWeb & ".tbconveioexamepreco ")
     mySQL.Append(" where idconveioexamepreco=")
     mySQL.Append(midconveioexamepreco & ";")

     Dim objBanco As New clsDados
     objBanco.ExecutarComando(mySQL.ToString)
   End Sub


   ''' <summary>
   ''' Concatenates "where Campo Parametro Valor" as given, so Valor must include any quotes it
   ''' needs.
   ''' </summary>
   Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
     Dim mySQL As New StringBuilder

     mySQL.Append("Select * From " & vNomeEsquemaWeb & ".tbconveioexamepreco ")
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
   ''' Returns the grid rows for one price table. Each link row is joined to its exam price, its
   ''' exam and its convenio, then filtered by Campo Parametro Valor and by
   ''' tbexamepreco.idtabeladeprecos.
   ''' </summary>
   Public Function PesquisarGridPrecos(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String,
                                       pIdtabeladeprecos As String) As DataSet
     Dim mySQL As New StringBuilder

     mySQL.Append(" SELECT tbconveioexamepreco.idconveioexamepreco, tbconveioexamepreco.idconvenio, tbexamepreco.qtdch, ")
     mySQL.Append("        tbexamepreco.valorreal, tbconveioexamepreco.idexamepreco, tbexames.descricao as exame, tbexames.codamb, ")
     mySQL.Append("        tbconveioexamepreco.necessitaautorizacao, ")
     ' Computes acobrar. When tipovalor is 1 it is valordoch times qtdch, so 2.5 × 40 = 100. Any
     ' other tipovalor takes valorreal unchanged.
     mySQL.Append("        if (tbconvenios.tipovalor = 1,tbconvenios.valordoch * tbexamepreco.qtdch, tbexamepreco.valorreal) as acobrar,")
     mySQL.Append("        tbconvenios.tipovalor, tbconvenios.valordoch, ")
     mySQL.Append("        tbconveioexamepreco.codigonoconvenio, tbconveioexamepreco.naocobre ")
     mySQL.Append(" FROM   " & vNomeEsquemaWeb & ".tbconveioexamepreco tbconveioexamepreco ")
     ' The inner joins drop link rows whose exam price or convenio is missing. The left join keeps
     ' rows with no tbexames match, with exame and codamb NULL.
     mySQL.Append("        INNER JOIN " & vNomeEsquemaWeb & ".tbexamepreco tbexamepreco ON tbconveioexamepreco.idexamepreco=tbexamepreco.idexamepreco ")
     mySQL.Append("        LEFT OUTER JOIN " & vNomeEsquemaWeb & ".tbexames tbexames ON tbexamepreco.idexame=tbexames.idexame ")
     mySQL.Append("        INNER JOIN " & vNomeEsquemaWeb & ".tbconvenios tbconvenios ON tbconveioexamepreco.idconvenio=tbconvenios.idconvenio ")
     ' Campo is inserted unqualified, and idconvenio and idexamepreco exist in more than one
     ' joined table. Such names therefore need their table prefix, as in
     ' tbconveioexamepreco.idconvenio.
     mySQL.Append(" WHERE " & Campo & " ")
     mySQL.Append(Parametro & " ")
     mySQL.Append(Valor)
     ' pIdtabeladeprecos is appended unquoted, so it must be numeric text. Rows are sorted by exam
     ' description, and rows with no exam come first or last as the database orders NULLs.
     mySQL.Append(" AND tbexamepreco.idtabeladeprecos = " & pIdtabeladeprecos & " ORDER BY tbexames.descricao ")
     Dim clkSQL As String = mySQL.ToString
     'Instanciando a Classe de Dados
     Dim ds As DataSet
     Dim objBanco As New clsDados
     ds = objBanco.RetornarDataSet(mySQL.ToString)
     Return ds
   End Function
End Class
