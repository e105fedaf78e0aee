' Writes the object's system and database version values into the parameters table row matching
' its parameter id, by building an UPDATE statement as text and executing it.
Imports System.Text

Partial Public Class clnParametros

    Public Sub AtualizaVersao()
        Dim vSQL As New StringBuilder
        With vSQL
            .Append("Update jalnenex.tbparametros ")
            .Append("set ")
            .Append("versaosistema=")
            ' Backslashes are doubled first, then single quotes are dropped, so a\b'c is written
            ' as 'a\\bc'.
            .Append("'" & Replace(Replace(mversaosistema, "\", "\\"), "'", "") & "'")
            .Append(", ")
            .Append("versaobanco=")
            .Append("'" & Replace(Replace(mversaobanco, "\", "\\"), "'", "") & "'")
            .Append(" where idparametro = ")
            .Append(midparametro & ";")
        End With

        Dim vDados As New clsDados
        vDados.ExecutarComando(vSQL.ToString)
    End Sub

End Class
