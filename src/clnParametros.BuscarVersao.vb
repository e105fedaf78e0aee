' Looks up the system and database versions from the parameters table by any column and value,
' storing the row count and versions in the class's fields. The column name is backtick-quoted,
' and the value has backslashes and quotes doubled before entering the SQL text.
Partial Public Class clnParametros

    Public Sub BuscarVersao(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Sql As String
        Sql = "Select versaosistema, versaobanco From jalnenex.tbparametros Where " & CitarColunaVersao(Campo) & "='" & Replace(Replace(CStr(ValorAProcurar), "\", "\\"), "'", "''") & "'"
        Dim dsVerifica As DataSet
        Dim ObjBusca As New clsDados


        dsVerifica = ObjBusca.RetornarDataSet(Sql)

        NumRegistros = dsVerifica.Tables(0).Rows.Count

        ' Only the first row is read; with no match or a NULL column, the previous field values
        ' stay.
        If NumRegistros > 0 Then
            If IsDBNull(dsVerifica.Tables(0).Rows(0)("versaosistema")) = False Then versaosistema = dsVerifica.Tables(0).Rows(0)("versaosistema")
            If IsDBNull(dsVerifica.Tables(0).Rows(0)("versaobanco")) = False Then versaobanco = dsVerifica.Tables(0).Rows(0)("versaobanco")
        End If
    End Sub

    Private Shared Function CitarColunaVersao(ByVal Nome As String) As String
        ' Each dot-separated part is quoted on its own, so "t.x`y" becomes `t`.`x``y`.
        Dim Partes() As String = Nome.Split("."c)
        For i As Integer = 0 To Partes.Length - 1
            Partes(i) = "`" & Partes(i).Trim().Replace("`", "``") & "`"
        Next
        Return String.Join(".", Partes)
    End Function

End Class
