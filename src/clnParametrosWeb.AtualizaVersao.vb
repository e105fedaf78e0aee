' Writes the object's system and database version strings into its tbparametros row in the web
' schema, building one UPDATE as text and running it through clsDados.
Partial Public Class clnParametrosWeb

    Public Sub AtualizaVersao()

        Dim vsql As New System.Text.StringBuilder
        vsql.Append("Update " & vNomeEsquemaWeb & ".tbparametros ")
        vsql.Append("set ")
        vsql.Append("versaosistema=")
        ' Backslashes are doubled and single quotes dropped before quoting, so a value like a'b\c
        ' becomes 'ab\\c'.
        vsql.Append("'" & Replace(Replace(mversaosistema, "\", "\\"), "'", "") & "'")
        vsql.Append(", ")
        vsql.Append("versaobanco=")
        vsql.Append("'" & Replace(Replace(mversaobanco, "\", "\\"), "'", "") & "'")
        vsql.Append(" where idparametro = ")
        ' Only the row whose idparametro equals midparametro is updated.
        vsql.Append(midparametro & ";")
        Dim vDB As New clsDados
        vDB.ExecutarComando(vsql.ToString)

    End Sub

End Class
