Imports System.Text

''' <summary>
''' Mirrors one row of jalnenex.tbrelatorios: a description, a report name, a selection type, a
''' group, ten name/type parameter pairs and an active flag. Buscar or Buscar2 read the row, and
''' Gravar, Editar and Excluir write it, each by building SQL text for a new clsDados.
''' </summary>
Public Class clnRelatorios

    ''' <summary>
    ''' Key for Buscar, Editar and Excluir. Gravar omits it from the insert, and both Buscar methods
    ''' overwrite it from the row they read.
    ''' </summary>
    Private mid_relatorio As Int32
    Private mds_relatorio As String

    ''' <summary>
    ''' Written between quotes as it stands, without the backslash and quote filtering applied to
    ''' descriptions and parameter names.
    ''' </summary>
    Private mnm_rpt As String
    Private mtp_selecao As String
    Private mgp_relatorio As String
    ''' <summary>
    ''' The ten nm_paramNN/tp_paramNN pairs are handled the same way in every method, always in
    ''' order 01 to 10. Adding an eleventh pair means extending Buscar, Buscar2, Editar and Gravar
    ''' together.
    ''' </summary>
    Private mnm_param01 As String
    Private mtp_param01 As String
    Private mnm_param02 As String
    Private mtp_param02 As String
    Private mnm_param03 As String
    Private mtp_param03 As String
    Private mnm_param04 As String
    Private mtp_param04 As String
    Private mnm_param05 As String
    Private mtp_param05 As String
    Private mnm_param06 As String
    Private mtp_param06 As String
    Private mnm_param07 As String
    Private mtp_param07 As String
    Private mnm_param08 As String
    Private mtp_param08 As String
    Private mnm_param09 As String
    Private mtp_param09 As String
    Private mnm_param10 As String
    Private mtp_param10 As String
    ''' <summary>
    ''' Kept as a String and always written between quotes, unlike the numeric ativo field of
    ''' clnPostosdecoleta.
    ''' </summary>
    Private mbl_ativo As String
    ''' <summary>
    ''' Row count of the last Buscar or Buscar2. When it is 0, no property was changed by that call.
    ''' </summary>
    Private mQtdRegistros As Integer

    Public Sub New()

    End Sub

    Public Property id_relatorio As Int32
        Get
            Return mid_relatorio
        End Get
        Set(value As Int32)
            mid_relatorio = value
        End Set
    End Property

    Public Property ds_relatorio As String
        Get
            Return mds_relatorio
        End Get
        Set(value As String)
            mds_relatorio = value
        End Set
    End Property

    Public Property nm_rpt As String
        Get
            Return mnm_rpt
        End Get
        Set(value As String)
            mnm_rpt = value
        End Set
    End Property

    Public Property tp_selecao As String
        Get
            Return mtp_selecao
        End Get
        Set(value As String)
            mtp_selecao = value
        End Set
    End Property

    Public Property gp_relatorio As String
        Get
            Return mgp_relatorio
        End Get
        Set(value As String)
            mgp_relatorio = value
        End Set
    End Property

    Public Property nm_param01 As String
        Get
            Return mnm_param01
        End Get
        Set(value As String)
            mnm_param01 = value
        End Set
    End Property

    Public Property tp_param01 As String
        Get
            Return mtp_param01
        End Get
        Set(value As String)
            mtp_param01 = value
        End Set
    End Property

    Public Property nm_param02 As String
        Get
            Return mnm_param02
        End Get
        Set(value As String)
            mnm_param02 = value
        End Set
    End Property

    Public Property tp_param02 As String
        Get
            Return mtp_param02
        End Get
        Set(value As String)
            mtp_param02 = value
        End Set
    End Property

    Public Property nm_param03 As String
        Get
            Return mnm_param03
        End Get
        Set(value As String)
            mnm_param03 = value
        End Set
    End Property

    Public Property tp_param03 As String
        Get
            Return mtp_param03
        End Get
        Set(value As String)
            mtp_param03 = value
        End Set
    End Property

    Public Property nm_param04 As String
        Get
            Return mnm_param04
        End Get
        Set(value As String)
            mnm_param04 = value
        End Set
    End Property

    Public Property tp_param04 As String
        Get
            Return mtp_param04
        End Get
        Set(value As String)
            mtp_param04 = value
        End Set
    End Property

    Public Property nm_param05 As String
        Get
            Return mnm_param05
        End Get
        Set(value As String)
            mnm_param05 = value
        End Set
    End Property

    Public Property tp_param05 As String
        Get
            Return mtp_param05
        End Get
        Set(value As String)
            mtp_param05 = value
        End Set
    End Property

    Public Property nm_param06 As String
        Get
            Return mnm_param06
        End Get
        Set(value As String)
            mnm_param06 = value
        End Set
    End Property

    Public Property tp_param06 As String
        Get
            Return mtp_param06
        End Get
        Set(value As String)
            mtp_param06 = value
        End Set
    End Property

    Public Property nm_param07 As String
        Get
            Return mnm_param07
        End Get
        Set(value As String)
            mnm_param07 = value
        End Set
    End Property

    Public Property tp_param07 As String
        Get
            Return mtp_param07
        End Get
        Set(value As String)
            mtp_param07 = value
        End Set
    End Property

    Public Property nm_param08 As String
        Get
            Return mnm_param08
        End Get
        Set(value As String)
            mnm_param08 = value
        End Set
    End Property

    Public Property tp_param08 As String
        Get
            Return mtp_param08
        End Get
        Set(value As String)
            mtp_param08 = value
        End Set
    End Property

    Public Property nm_param09 As String
        Get
            Return mnm_param09
        End Get
        Set(value As String)
            mnm_param09 = value
        End Set
    End Property

    Public Property tp_param09 As String
        Get
            Return mtp_param09
        End Get
        Set(value As String)
            mtp_param09 = value
        End Set
    End Property

    Public Property nm_param10 As String
        Get
            Return mnm_param10
        End Get
        Set(value As String)
            mnm_param10 = value
        End Set
    End Property

    Public Property tp_param10 As String
        Get
            Return mtp_param10
        End Get
        Set(value As String)
            mtp_param10 = value
        End Set
    End Property

    Public Property bl_ativo As String
        Get
            Return mbl_ativo
        End Get
        Set(value As String)
            mbl_ativo = value
        End Set
    End Property

    Public Property QtdRegistros As Integer
        Get
            Return mQtdRegistros
        End Get
        Set(value As Integer)
            mQtdRegistros = value
        End Set
    End Property

    ''' <summary>
    ''' Looks up the row whose id equals mid_relatorio, so id_relatorio must be set before calling.
    ''' For example, id 7 gives "...Where id_relatorio=7".
    ''' </summary>
    Public Sub Buscar()
        Dim dbDados As New clsDados
        Dim ds As DataSet
        Dim strSQL As String
        ' The id is concatenated as a number, so no quoting is involved. An unset id of 0 matches
        ' only a row whose id is 0; otherwise QtdRegistros becomes 0.
        strSQL = "Select * From jalnenex.tbrelatorios Where id_relatorio=" & mid_relatorio & ""

        ds = dbDados.RetornarDataSet(strSQL)
        ' Counted before the copy so callers can tell a miss from a hit without inspecting the
        ' properties.
        QtdRegistros = ds.Tables(0).Rows.Count

        ' Only the first row is copied. Each of the 26 columns must be non-null here, because CInt
        ' and CStr raise InvalidCastException on DBNull. A failure partway leaves the earlier
        ' properties already overwritten.
        If ds.Tables(0).Rows.Count > 0 Then
            ' Rewrites id_relatorio with the same value that was searched for.
            id_relatorio = CInt(ds.Tables(0).Rows(0)("id_relatorio"))
            ds_relatorio = CStr(ds.Tables(0).Rows(0)("ds_relatorio"))
            nm_rpt = CStr(ds.Tables(0).Rows(0)("nm_rpt"))
            tp_selecao = CStr(ds.Tables(0).Rows(0)("tp_selecao"))
            gp_relatorio = CStr(ds.Tables(0).Rows(0)("gp_relatorio"))
            nm_param01 = CStr(ds.Tables(0).Rows(0)("nm_param01"))
            tp_param01 = CStr(ds.Tables(0).Rows(0)("tp_param01"))
            nm_param02 = CStr(ds.Tables(0).Rows(0)("nm_param02"))
            tp_param02 = CStr(ds.Tables(0).Rows(0)("tp_param02"))
            nm_param03 = CStr(ds.Tables(0).Rows(0)("nm_param03"))
            tp_param03 = CStr(ds.Tables(0).Rows(0)("tp_param03"))
            nm_param04 = CStr(ds.Tables(0).Rows(0)("nm_param04"))
            tp_param04 = CStr(ds.Tables(0).Rows(0)("tp_param04"))
            nm_param05 = CStr(ds.Tables(0).Rows(0)("nm_param05"))
            tp_param05 = CStr(ds.Tables(0).Rows(0)("tp_param05"))
            nm_param06 = CStr(ds.Tables(0).Rows(0)("nm_param06"))
            tp_param06 = CStr(ds.Tables(0).Rows(0)("tp_param06"))
            nm_param07 = CStr(ds.Tables(0).Rows(0)("nm_param07"))
            tp_param07 = CStr(ds.Tables(0).Rows(0)("tp_param07"))
            nm_param08 = CStr(ds.Tables(0).Rows(0)("nm_param08"))
            tp_param08 = CStr(ds.Tables(0).Rows(0)("tp_param08"))
            nm_param09 = CStr(ds.Tables(0).Rows(0)("nm_param09"))
            tp_param09 = CStr(ds.Tables(0).Rows(0)("tp_param09"))
            nm_param10 = CStr(ds.Tables(0).Rows(0)("nm_param10"))
            tp_param10 = CStr(ds.Tables(0).Rows(0)("tp_param10"))
            ' Read with CStr to match the String field, so a numeric column value arrives as its
            ' text, for example 1 becomes "1".
            bl_ativo = CStr(ds.Tables(0).Rows(0)("bl_ativo"))
        End If
    End Sub

    ''' <summary>
    ''' Works like Buscar but matches any column. The caller passes the type name as text, such as
    ''' "System.String", instead of it being read from the value.
    ''' </summary>
    Public Sub Buscar2(ByVal Campo As String, ByVal ValorAProcurar As Object, _
                       ByVal tipoCampo As String)
        Dim dbDados As New clsDados
        Dim ds As DataSet
        Dim strSQL As String
        ' Only the exact texts "System.String" and "System.Char" use the @valor parameter. Any
        ' other text, including "String", concatenates ValorAProcurar, so ("id_relatorio", 3,
        ' "System.Int32") gives "...Where id_relatorio=3".
        If tipoCampo = "System.String" Or tipoCampo = "System.Char" Then
            strSQL = "Select * From jalnenex.tbrelatorios Where " + Campo + "=@valor"
        Else
            strSQL = "Select * From jalnenex.tbrelatorios Where " + Campo + "=" & ValorAProcurar & ""
        End If

        ' ValorAProcurar must not be Nothing, since ToString is called on it here whichever branch
        ' built the text.
        ds = dbDados.RetornarDataSet(strSQL, New MySql.Data.MySqlClient.MySqlParameter("@valor", ValorAProcurar.ToString))
        QtdRegistros = ds.Tables(0).Rows.Count

        ' Uses the same column-by-column copy as Buscar, with the same requirement that no column
        ' be DBNull.
        If ds.Tables(0).Rows.Count > 0 Then
            ' Taken from the matched row, so after a search by another column this holds that
            ' row's key, ready for Editar or Excluir.
            id_relatorio = CInt(ds.Tables(0).Rows(0)("id_relatorio"))
            ds_relatorio = CStr(ds.Tables(0).Rows(0)("ds_relatorio"))
            nm_rpt = CStr(ds.Tables(0).Rows(0)("nm_rpt"))
            tp_selecao = CStr(ds.Tables(0).Rows(0)("tp_selecao"))
            gp_relatorio = CStr(ds.Tables(0).Rows(0)("gp_relatorio"))
            nm_param01 = CStr(ds.Tables(0).Rows(0)("nm_param01"))
            tp_param01 = CStr(ds.Tables(0).Rows(0)("tp_param01"))
            nm_param02 = CStr(ds.Tables(0).Rows(0)("nm_param02"))
            tp_param02 = CStr(ds.Tables(0).Rows(0)("tp_param02"))
            nm_param03 = CStr(ds.Tables(0).Rows(0)("nm_param03"))
            tp_param03 = CStr(ds.Tables(0).Rows(0)("tp_param03"))
            nm_param04 = CStr(ds.Tables(0).Rows(0)("nm_param04"))
            tp_param04 = CStr(ds.Tables(0).Rows(0)("tp_param04"))
            nm_param05 = CStr(ds.Tables(0).Rows(0)("nm_param05"))
            tp_param05 = CStr(ds.Tables(0).Rows(0)("tp_param05"))
            nm_param06 = CStr(ds.Tables(0).Rows(0)("nm_param06"))
            tp_param06 = CStr(ds.Tables(0).Rows(0)("tp_param06"))
            nm_param07 = CStr(ds.Tables(0).Rows(0)("nm_param07"))
            tp_param07 = CStr(ds.Tables(0).Rows(0)("tp_param07"))
            nm_param08 = CStr(ds.Tables(0).Rows(0)("nm_param08"))
            tp_param08 = CStr(ds.Tables(0).Rows(0)("tp_param08"))
            nm_param09 = CStr(ds.Tables(0).Rows(0)("nm_param09"))
            tp_param09 = CStr(ds.Tables(0).Rows(0)("tp_param09"))
            nm_param10 = CStr(ds.Tables(0).Rows(0)("nm_param10"))
            tp_param10 = CStr(ds.Tables(0).Rows(0)("tp_param10"))
            bl_ativo = CStr(ds.Tables(0).Rows(0)("bl_ativo"))
        End If
    End Sub
    ''' <summary>
    ''' Returns the highest id_relatorio currently stored, or 1 when the lookup gives 0. For
    ''' example, ids 2, 5 and 11 give 11, not the next free number.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim dbDados As New clsDados
        Dim strSQL As String
        Dim IdCodigo As Int32
        ' Sorting descending and taking one row yields the maximum id. The parentheses around the
        ' column do not change the result.
        strSQL = "Select (id_relatorio) From jalnenex.tbrelatorios order by id_relatorio desc limit 1"
        IdCodigo = dbDados.RetornarIdNumerico(strSQL)
        If IdCodigo = 0 Then
            IdCodigo = 1
        End If
        Return IdCodigo
    End Function

    ''' <summary>
    ''' Rewrites all 25 non-key columns of the row keyed by mid_relatorio in one statement. Any
    ''' String field still unset is written as an empty string, and when no row matches nothing
    ''' changes.
    ''' </summary>
    Public Sub Editar()
        Dim strSQL As New StringBuilder

        strSQL.Append("Update jalnenex.tbrelatorios ")
        strSQL.Append("set ")
        ' ds_relatorio and each nm_paramNN have backslashes doubled and single quotes removed, so
        ' "Data d'entrada" is written as 'Data dentrada'. nm_rpt, tp_selecao, gp_relatorio, the
        ' tp_paramNN values and bl_ativo are placed between quotes as they stand, so a quote or
        ' backslash in them reaches the SQL text unchanged.
        strSQL.Append("" & "ds_relatorio='" & Replace(Replace(mds_relatorio, "\", "\\"), "'", "") & "', " _
                      & "nm_rpt='" & mnm_rpt & "', " _
                      & "tp_selecao='" & mtp_selecao & "', " _
                      & "gp_relatorio='" & mgp_relatorio & "', " _
                      & "nm_param01='" & Replace(Replace(mnm_param01, "\", "\\"), "'", "") & "', " _
                      & "tp_param01='" & mtp_param01 & "', " _
                      & "nm_param02='" & Replace(Replace(mnm_param02, "\", "\\"), "'", "") & "', " _
                      & "tp_param02='" & mtp_param02 & "', " _
                      & "nm_param03='" & Replace(Replace(mnm_param03, "\", "\\"), "'", "") & "', " _
                      & "tp_param03='" & mtp_param03 & "', " _
                      & "nm_param04='" & Replace(Replace(mnm_param04, "\", "\\"), "'", "") & "', " _
                      & "tp_param04='" & mtp_param04 & "', " _
                      & "nm_param05='" & Replace(Replace(mnm_param05, "\", "\\"), "'", "") & "', " _
                      & "tp_param05='" & mtp_param05 & "', " _
                      & "nm_param06='" & Replace(Replace(mnm_param06, "\", "\\"), "'", "") & "', " _
                      & "tp_param06='" & mtp_param06 & "', " _
                      & "nm_param07='" & Replace(Replace(mnm_param07, "\", "\\"), "'", "") & "', " _
                      & "tp_param07='" & mtp_param07 & "', " _
                      & "nm_param08='" & Replace(Replace(mnm_param08, "\", "\\"), "'", "") & "', " _
                      & "tp_param08='" & mtp_param08 & "', " _
                      & "nm_param09='" & Replace(Replace(mnm_param09, "\", "\\"), "'", "") & "', " _
                      & "tp_param09='" & mtp_param09 & "', " _
                      & "nm_param10='" & Replace(Replace(mnm_param10, "\", "\\"), "'", "") & "', " _
                      & "tp_param10='" & mtp_param10 & "', " _
                      & "bl_ativo='" & mbl_ativo & "' " _
                      & "where id_relatorio=" & mid_relatorio & ";")

        Dim dbDados As New clsDados
        dbDados.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Deletes the row keyed by mid_relatorio. When no row matches, nothing is removed.
    ''' </summary>
    Public Sub Excluir()
        Dim strSQL As New StringBuilder
        strSQL.Append("Delete From jalnenex.tbrelatorios ")
        ' The id is appended as a bare number, with no trailing semicolon, unlike Editar and
        ' Gravar.
        strSQL.Append("where id_relatorio=" & mid_relatorio)

        Dim dbDados As New clsDados
        dbDados.ExecutarComando(strSQL.ToString())
    End Sub

    ''' <summary>
    ''' Inserts a new row from the current fields. id_relatorio is not in the column list, so any
    ''' value held in mid_relatorio plays no part here.
    ''' </summary>
    Public Sub Gravar()
        Dim strSql As New StringBuilder
        strSql.Append("Insert into jalnenex.tbrelatorios ")
        strSql.Append(" (")
        ' The column names here and the values appended below are paired only by position. Both
        ' lists must keep the same order and the same count of 25.
        strSql.Append("ds_relatorio, " _
                       & "nm_rpt, " _
                       & "tp_selecao, " _
                       & "gp_relatorio, " _
                       & "nm_param01, " _
                       & "tp_param01, " _
                       & "nm_param02, " _
                       & "tp_param02, " _
                       & "nm_param03, " _
                       & "tp_param03, " _
                       & "nm_param04, " _
                       & "tp_param04, " _
                       & "nm_param05, " _
                       & "tp_param05, " _
                       & "nm_param06, " _
                       & "tp_param06, " _
                       & "nm_param07,  " _
                       & "tp_param07, " _
                       & "nm_param08, " _
                       & "tp_param08, " _
                       & "nm_param09, " _
                       & "tp_param09, " _
                       & "nm_param10, " _
                       & "tp_param10, " _
                       & "bl_ativo")
        strSql.Append(") ")
        strSql.Append(" VALUES (")

        ' Values follow the same split as Editar: the description and the parameter names are
        ' filtered for backslashes and quotes, and the rest are quoted as they are.
        strSql.Append("  " & "'" & Replace(Replace(mds_relatorio, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mnm_rpt & "'")
        strSql.Append(", " & "'" & mtp_selecao & "'")
        strSql.Append(", " & "'" & mgp_relatorio & "'")
        strSql.Append(", " & "'" & Replace(Replace(mnm_param01, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mtp_param01 & "'")
        strSql.Append(", " & "'" & Replace(Replace(mnm_param02, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mtp_param02 & "'")
        strSql.Append(", " & "'" & Replace(Replace(mnm_param03, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mtp_param03 & "'")
        strSql.Append(", " & "'" & Replace(Replace(mnm_param04, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mtp_param04 & "'")
        strSql.Append(", " & "'" & Replace(Replace(mnm_param05, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mtp_param05 & "'")
        strSql.Append(", " & "'" & Replace(Replace(mnm_param06, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mtp_param06 & "'")
        strSql.Append(", " & "'" & Replace(Replace(mnm_param07, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mtp_param07 & "'")
        strSql.Append(", " & "'" & Replace(Replace(mnm_param08, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mtp_param08 & "'")
        strSql.Append(", " & "'" & Replace(Replace(mnm_param09, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mtp_param09 & "'")
        strSql.Append(", " & "'" & Replace(Replace(mnm_param10, "\", "\\"), "'", "") & "'")
        strSql.Append(", " & "'" & mtp_param10 & "'")
        ' bl_ativo is quoted, so it reaches the statement as a text literal whatever it holds.
        strSql.Append(", " & "'" & mbl_ativo & "'")
        strSql.Append(");")

        Dim dbDados As New clsDados
        dbDados.ExecutarComando(strSql.ToString())
    End Sub

    ''' <summary>
    ''' Builds "where Campo Parametro Valor" from the three strings as given. For example,
    ''' ("gp_relatorio", "=", "'Vendas'") selects that group. Valor must include its own quotes, and
    ''' no order clause is added, unlike PesquisarImpressaoTabela in clnPostosdecoleta.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String,
                              ByVal Parametro As String,
                              ByVal Valor As String,
                              ByVal tipo As String) _
                                   As DataSet
        Dim strSQL As New StringBuilder

        strSQL.Append("Select * From jalnenex.tbrelatorios ")
        strSQL.Append("where " & Campo & " ")
        strSQL.Append(Parametro & " ")
        strSQL.Append(Valor)

        Dim sPesquisa = strSQL.ToString()

        Dim dbDados As New clsDados
        ' Buscar and Buscar2 read results of this same call through Tables(0), which is where
        ' callers would find the filtered rows.
        Dim ds = dbDados.RetornarDataSet(strSQL.ToString())

        Return ds
    End Function
End Class
