Partial Public Class clnParametrosWeb
    Public Sub BuscarVersao(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim sSQL As String
        Dim TabelaTemp As DataSet
        Dim Dados As New clsDados

        ' Queries the schema named by vNomeEsquemaWeb, matching the column named by Campo, whose
        ' single quotes in the value are doubled to stay inside the literal.
        sSQL = "Select versaosistema, versaobanco From " & vNomeEsquemaWeb & ".tbparametros Where " & Campo & "='" & Replace(ValorAProcurar & "", "'", "''") & "'"
        TabelaTemp = Dados.RetornarDataSet(sSQL)

        ' When no row matches, the count is zero and both version fields keep their previous
        ' values.
        NumRegistros = TabelaTemp.Tables(0).Rows.Count

        If NumRegistros > 0 Then
            ' Only the first row is read, and a null column leaves its field unchanged.
            If Not IsDBNull(TabelaTemp.Tables(0).Rows(0)("versaosistema")) Then
                versaosistema = TabelaTemp.Tables(0).Rows(0)("versaosistema")
            End If

            If Not IsDBNull(TabelaTemp.Tables(0).Rows(0)("versaobanco")) Then
                versaobanco = TabelaTemp.Tables(0).Rows(0)("versaobanco")
            End If
        End If
    End Sub
End Class
