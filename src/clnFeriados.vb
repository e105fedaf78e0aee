''' <summary>
''' Holds one row of jalnenex.tbferiados in private fields exposed as properties, and moves it to
''' and from the database by building SQL text and handing it to clsDados. Buscar and BuscarFeriado
''' fill the properties from the first matching row and set NumRegistros to the match count. Gravar,
''' Editar and Excluir read the current field values back out, and Editar and Excluir target the row
''' whose idferiado is in midferiado, so a caller loads it with Buscar or sets idferiado first.
''' Pesquisar and PesquisarImpressaoTabela return a whole DataSet and leave the fields alone.
''' </summary>
Public Class clnFeriados

    Private midferiado As Integer
    Private mdescricao As String
    Private mdatafixa As Integer
    Private mdia As Integer
    Private mmes As Integer
    Private mabrangencia As Integer


    ''' <summary>
    ''' Row count from the last Buscar or BuscarFeriado call; zero means nothing matched and every
    ''' other field kept its earlier value.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idferiado() As Integer
        Get
            Return midferiado
        End Get
        Set(value As Integer)
            midferiado = value
        End Set
    End Property
    Public Property descricao() As String
        Get
            Return mdescricao
        End Get
        Set(value As String)
            mdescricao = value
        End Set
    End Property

    Public Property datafixa() As Integer
        Get
            Return mdatafixa
        End Get
        Set(value As Integer)
            mdatafixa = value
        End Set
    End Property

    Public Property dia() As Integer
        Get
            Return mdia
        End Get
        Set(value As Integer)
            mdia = value
        End Set
    End Property
    Public Property mes() As Integer
        Get
            Return mmes
        End Get
        Set(value As Integer)
            mmes = value
        End Set
    End Property
    Public Property abrangencia() As Integer
        Get
            Return mabrangencia
        End Get
        Set(value As Integer)
            mabrangencia = value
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
    ''' Returns the highest idferiado already stored, not a new one, by sorting descending and
    ''' taking one row; a result of 0 from RetornarIdNumerico is turned into 1, so callers never
    ''' receive 0.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim Sql As String
        Sql = "select idferiado from tbferiados order by idferiado desc limit 1"
        Dim Resultado As Integer
        Dim Dados As New clsDados
        Resultado = Dados.RetornarIdNumerico(Sql)
        If Resultado = 0 Then Resultado = 1
        Return Resultado
    End Function

    ''' <summary>
    ''' Loads the first row where Campo equals ValorAProcurar. Campo is placed into the SQL as
    ''' written, so it must be a real column name, and ValorAProcurar cannot be Nothing because
    ''' GetType is called on it first.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Sql As String
        Dim t As Type = ValorAProcurar.GetType

        ' Strings and Chars are quoted with backslashes and single quotes doubled, so O'Brien
        ' becomes 'O''Brien'; any other type is concatenated bare, so the Integer 5 gives
        ' idferiado=5.
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            Sql = "Select * From jalnenex.tbferiados Where " & Campo & "='" & Replace(Replace(CStr(ValorAProcurar), "\", "\\"), "'", "''") & "'"
        Else
            Sql = "Select * From jalnenex.tbferiados Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim Result As DataSet
        Dim Dados As New clsDados
        Result = Dados.RetornarDataSet(Sql)
        NumRegistros = Result.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            ' Only row 0 is copied even when several rows match. A DBNull column leaves its
            ' property at the earlier value, so data from a previous load can survive into this
            ' one.
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("idferiado")) Then
                idferiado = CInt(Result.Tables(0).Rows(0).Item("idferiado"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("descricao")) Then
                descricao = CStr(Result.Tables(0).Rows(0).Item("descricao"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("datafixa")) Then
                datafixa = CInt(Result.Tables(0).Rows(0).Item("datafixa"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("dia")) Then
                dia = CInt(Result.Tables(0).Rows(0).Item("dia"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("mes")) Then
                mes = CInt(Result.Tables(0).Rows(0).Item("mes"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("abrangencia")) Then
                abrangencia = CInt(Result.Tables(0).Rows(0).Item("abrangencia"))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Finds a holiday by day and month only, ignoring the year: 25/12/2024 queries dia = 25 and
    ''' mes = 12. As in Buscar, only the first match is copied and the count goes to NumRegistros.
    ''' </summary>
    Public Sub BuscarFeriado(ByVal pData As Date)
        Dim Sql As String
        Dim idia As Integer = pData.Day
        Dim imes As Integer = pData.Month
        Sql = "Select * From jalnenex.tbferiados Where dia = " & idia & " and mes = " & imes & ""

        Dim Result As DataSet
        Dim Dados As New clsDados
        Result = Dados.RetornarDataSet(Sql)
        NumRegistros = Result.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("idferiado")) Then
                idferiado = CInt(Result.Tables(0).Rows(0).Item("idferiado"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("descricao")) Then
                descricao = CStr(Result.Tables(0).Rows(0).Item("descricao"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("datafixa")) Then
                datafixa = CInt(Result.Tables(0).Rows(0).Item("datafixa"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("dia")) Then
                dia = CInt(Result.Tables(0).Rows(0).Item("dia"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("mes")) Then
                mes = CInt(Result.Tables(0).Rows(0).Item("mes"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("abrangencia")) Then
                abrangencia = CInt(Result.Tables(0).Rows(0).Item("abrangencia"))
            End If

        End If
    End Sub


    ''' <summary>
    ''' Inserts the current field values as a new row; idferiado is left out of the column list, so
    ''' the database supplies it rather than midferiado. The description has backslashes doubled and
    ''' single quotes removed, not doubled, so Dia d'Ajuda is stored as Dia dAjuda.
    ''' </summary>
    Public Sub Gravar()
        Dim Sql As New Text.StringBuilder
        Sql.Append("insert into jalnenex.tbferiados ")
        Sql.Append(" (")
        Sql.Append("descricao")
        Sql.Append(", ")
        Sql.Append("datafixa")
        Sql.Append(", ")
        Sql.Append("dia")
        Sql.Append(", ")
        Sql.Append("mes")
        Sql.Append(", ")
        Sql.Append("abrangencia")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("" & mdatafixa & "")
        Sql.Append(", ")
        Sql.Append("" & mdia & "")
        Sql.Append(", ")
        Sql.Append("" & mmes & "")
        Sql.Append(", ")
        Sql.Append("" & mabrangencia & "")
        Sql.Append(");")
        Dim Dados As New clsDados

        Dados.ExecutarComando(Sql.ToString)

    End Sub

    ''' <summary>
    ''' Overwrites every data column of the row whose idferiado equals midferiado, with the same
    ''' quote removal as Gravar; if midferiado was never set, the statement targets idferiado=0.
    ''' </summary>
    Public Sub Editar()
        Dim Sql As New Text.StringBuilder
        Sql.Append("Update jalnenex.tbferiados ")
        Sql.Append("set ")
        Sql.Append("descricao=")
        Sql.Append("'" & Replace(Replace(mdescricao, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("datafixa=")
        Sql.Append("" & mdatafixa & "")
        Sql.Append(", ")
        Sql.Append("dia=")
        Sql.Append("" & mdia & "")
        Sql.Append(", ")
        Sql.Append("mes=")
        Sql.Append("" & mmes & "")
        Sql.Append(", ")
        Sql.Append("abrangencia=")
        Sql.Append("" & mabrangencia & "")
        Sql.Append(" where idferiado=")
        Sql.Append("" & midferiado & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Deletes the row whose idferiado equals midferiado; no other field affects which row is
    ''' removed.
    ''' </summary>
    Public Sub Excluir()
        Dim Sql As New Text.StringBuilder
        Sql.Append("Delete From jalnenex.tbferiados ")
        Sql.Append(" where idferiado=")
        Sql.Append("" & midferiado & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Campo, Parametro and Valor are joined with spaces and appended verbatim, so the caller
    ''' supplies operator and quoting: descricao, like, '%Natal%' gives where descricao like
    ''' '%Natal%'.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New Text.StringBuilder
        Dim result As DataSet
        Sql.Append("Select * From jalnenex.tbferiados ")
        Sql.Append("where " & Campo & " ")
        Sql.Append("" & Parametro & " ")
        Sql.Append("" & Valor)
        Dim sqlstr As String = Sql.ToString()

        Dim Dados As New clsDados
        result = Dados.RetornarDataSet(Sql.ToString())
        Return result
    End Function

    ''' <summary>
    ''' Returns the filtered rows for printing, with datafixa and abrangencia turned into text and
    ''' ordered by descricao. The table is aliased to its own name, so Campo may be written
    ''' qualified, as in tbferiados.dia.
    ''' </summary>
    Public Function PesquisarImpressaoTabela(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New Text.StringBuilder
        Dim result As DataSet
        Sql.Append("Select tbferiados.idferiado, tbferiados.descricao, tbferiados.dia, tbferiados.mes, ")
        ' datafixa 0 reads NÃO and -1 reads SIM, -1 being what CInt(True) gives in Visual Basic;
        ' any other value, NULL included, reads NI.
        Sql.Append("    case")
        Sql.Append("      when tbferiados.datafixa = 0 then ")
        Sql.Append("           'NÃO'")
        Sql.Append("      when tbferiados.datafixa = -1 then ")
        Sql.Append(" 	        'SIM' ")
        Sql.Append("      else")
        Sql.Append("           'NI'")
        Sql.Append("    end")
        Sql.Append("    as datafixastr,")
        ' abrangencia 0, 1 and 2 map to NACIONAL, ESTADUAL and MUNICIPAL; anything else, NULL
        ' included, gives NI.
        Sql.Append("    case")
        Sql.Append("      when tbferiados.abrangencia = 0 then ")
        Sql.Append("           'NACIONAL'")
        Sql.Append("      when tbferiados.abrangencia = 1 then ")
        Sql.Append(" 	        'ESTADUAL' ")
        Sql.Append("      when tbferiados.abrangencia = 2 then ")
        Sql.Append(" 	        'MUNICIPAL' ")
        Sql.Append("      else")
        Sql.Append("           'NI'")
        Sql.Append("    end")
        Sql.Append("    as abrangenciastr ")
        Sql.Append(" From jalnenex.tbferiados tbferiados")
        Sql.Append(" Where " & Campo & " ")
        Sql.Append("" & Parametro & " ")
        Sql.Append("" & Valor)
        Sql.Append(" order by tbferiados.descricao; ")
        Dim sqlstr As String = Sql.ToString()

        Dim Dados As New clsDados
        result = Dados.RetornarDataSet(Sql.ToString())
        Return result
    End Function

End Class
