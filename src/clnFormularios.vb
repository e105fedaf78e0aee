''' <summary>
''' Keeps one row of jalnenex.tbformularios in private fields, one per column, exposed through
''' properties, and reads or writes that row by concatenating SQL text passed to clsDados. Buscar
''' copies the first matching row into the fields and records the match count in NumRegistros.
''' Gravar inserts the fields as a new row, while Editar and Excluir act on the row whose
''' idformulario is held in midformulario. The integers tipo, inclusao, alteracao, exclusao,
''' impressao and outro travel as plain numbers with no range check here, and Pesquisar returns a
''' DataSet for a caller-built condition without changing any field.
''' </summary>
Public Class clnFormularios

    Private midformulario As Integer
    Private mdescricaoform As String
    Private mnomeform As String
    Private msistema As String
    Private mtipo As Integer
    Private minclusao As Integer
    Private malteracao As Integer
    Private mexclusao As Integer
    Private mimpressao As Integer
    Private moutro As Integer
    Private mdescricaooutro As String


    ''' <summary>
    ''' Number of rows the last Buscar matched; when it is 0, every other field keeps its previous
    ''' value.
    ''' </summary>
    Private mNumRegistros As Double

    Public Property idformulario() As Integer
        Get
            Return midformulario
        End Get
        Set(value As Integer)
            midformulario = value
        End Set
    End Property
    Public Property descricaoform() As String
        Get
            Return mdescricaoform
        End Get
        Set(value As String)
            mdescricaoform = value
        End Set
    End Property
    Public Property nomeform() As String
        Get
            Return mnomeform
        End Get
        Set(value As String)
            mnomeform = value
        End Set
    End Property
    Public Property sistema() As String
        Get
            Return msistema
        End Get
        Set(value As String)
            msistema = value
        End Set
    End Property
    Public Property tipo() As Integer
        Get
            Return mtipo
        End Get
        Set(value As Integer)
            mtipo = value
        End Set
    End Property
    Public Property inclusao() As Integer
        Get
            Return minclusao
        End Get
        Set(value As Integer)
            minclusao = value
        End Set
    End Property
    Public Property alteracao() As Integer
        Get
            Return malteracao
        End Get
        Set(value As Integer)
            malteracao = value
        End Set
    End Property
    Public Property exclusao() As Integer
        Get
            Return mexclusao
        End Get
        Set(value As Integer)
            mexclusao = value
        End Set
    End Property
    Public Property impressao() As Integer
        Get
            Return mimpressao
        End Get
        Set(value As Integer)
            mimpressao = value
        End Set
    End Property
    Public Property outro() As Integer
        Get
            Return moutro
        End Get
        Set(value As Integer)
            moutro = value
        End Set
    End Property
    Public Property descricaooutro() As String
        Get
            Return mdescricaooutro
        End Get
        Set(value As String)
            mdescricaooutro = value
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
    ''' Reads the largest idformulario by descending order with limit 1, so it reports the newest
    ''' existing id rather than reserving a new one; a 0 result becomes 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim Sql As String
        Sql = "select idformulario from tbformularios order by idformulario desc limit 1"
        Dim Resultado As Integer
        Dim Dados As New clsDados
        Resultado = Dados.RetornarIdNumerico(Sql)
        If Resultado = 0 Then Resultado = 1
        Return Resultado
    End Function

    ''' <summary>
    ''' Looks up a form by any column. Campo goes into the query unchanged, and ValorAProcurar must
    ''' not be Nothing since its GetType is read first. The check compares the type's full name, so
    ''' only String and Char values get quoted.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim Sql As String
        Dim t As Type = ValorAProcurar.GetType

        ' A String such as frm'A is sent as 'frm''A', with backslashes doubled too; a number such
        ' as 12 is sent bare as =12, and other types go in as they convert to text.
        If t.ToString = "System.String" Or t.ToString = "System.Char" Then
            Sql = "Select * From jalnenex.tbformularios Where " & Campo & "='" & Replace(Replace(CStr(ValorAProcurar), "\", "\\"), "'", "''") & "'"
        Else
            Sql = "Select * From jalnenex.tbformularios Where " & Campo & "=" & ValorAProcurar & ""
        End If
        Dim Result As DataSet
        Dim Dados As New clsDados
        Result = Dados.RetornarDataSet(Sql)
        ' Only the first row is copied; a column holding DBNull is skipped and its property keeps
        ' whatever an earlier load or assignment left there.
        NumRegistros = Result.Tables(0).Rows.Count
        If NumRegistros > 0 Then
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("idformulario")) Then
                idformulario = CInt(Result.Tables(0).Rows(0).Item("idformulario"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("descricaoform")) Then
                descricaoform = CStr(Result.Tables(0).Rows(0).Item("descricaoform"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("nomeform")) Then
                nomeform = CStr(Result.Tables(0).Rows(0).Item("nomeform"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("sistema")) Then
                sistema = CStr(Result.Tables(0).Rows(0).Item("sistema"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("tipo")) Then
                tipo = CInt(Result.Tables(0).Rows(0).Item("tipo"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("inclusao")) Then
                inclusao = CInt(Result.Tables(0).Rows(0).Item("inclusao"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("alteracao")) Then
                alteracao = CInt(Result.Tables(0).Rows(0).Item("alteracao"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("exclusao")) Then
                exclusao = CInt(Result.Tables(0).Rows(0).Item("exclusao"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("impressao")) Then
                impressao = CInt(Result.Tables(0).Rows(0).Item("impressao"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("outro")) Then
                outro = CInt(Result.Tables(0).Rows(0).Item("outro"))
            End If
            If Not IsDBNull(Result.Tables(0).Rows(0).Item("descricaooutro")) Then
                descricaooutro = CStr(Result.Tables(0).Rows(0).Item("descricaooutro"))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds the current values as a new form row; idformulario is not in the column list, so the
    ''' database supplies it. The four text fields have backslashes doubled and single quotes
    ''' removed, so a description like Cadastro d'Ajuda is saved as Cadastro dAjuda.
    ''' </summary>
    Public Sub Gravar()
        Dim Sql As New Text.StringBuilder
        Sql.Append("insert into jalnenex.tbformularios ")
        Sql.Append(" (")
        Sql.Append("descricaoform")
        Sql.Append(", ")
        Sql.Append("nomeform")
        Sql.Append(", ")
        Sql.Append("sistema")
        Sql.Append(", ")
        Sql.Append("tipo")
        Sql.Append(", ")
        Sql.Append("inclusao")
        Sql.Append(", ")
        Sql.Append("alteracao")
        Sql.Append(", ")
        Sql.Append("exclusao")
        Sql.Append(", ")
        Sql.Append("impressao")
        Sql.Append(", ")
        Sql.Append("outro")
        Sql.Append(", ")
        Sql.Append("descricaooutro")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        Sql.Append("'" & Replace(Replace(mdescricaoform, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(mnomeform, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(msistema, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        ' The six integer fields are written as their plain decimal text, so a negative value such
        ' as -1 goes in unchanged.
        Sql.Append("" & mtipo & "")
        Sql.Append(", ")
        Sql.Append("" & minclusao & "")
        Sql.Append(", ")
        Sql.Append("" & malteracao & "")
        Sql.Append(", ")
        Sql.Append("" & mexclusao & "")
        Sql.Append(", ")
        Sql.Append("" & mimpressao & "")
        Sql.Append(", ")
        Sql.Append("" & moutro & "")
        Sql.Append(", ")
        Sql.Append("'" & Replace(Replace(mdescricaooutro, "\", "\\"), "'", "") & "'")
        Sql.Append(");")
        Dim Dados As New clsDados

        Dados.ExecutarComando(Sql.ToString)

    End Sub

    ''' <summary>
    ''' Rewrites all ten data columns of the row whose idformulario equals midformulario, with the
    ''' same quote removal as Gravar; load the row with Buscar or set idformulario first, otherwise
    ''' the default 0 is used.
    ''' </summary>
    Public Sub Editar()
        Dim Sql As New Text.StringBuilder
        Sql.Append("Update jalnenex.tbformularios ")
        Sql.Append("set ")
        Sql.Append("descricaoform=")
        Sql.Append("'" & Replace(Replace(mdescricaoform, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("nomeform=")
        Sql.Append("'" & Replace(Replace(mnomeform, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("sistema=")
        Sql.Append("'" & Replace(Replace(msistema, "\", "\\"), "'", "") & "'")
        Sql.Append(", ")
        Sql.Append("tipo=")
        Sql.Append("" & mtipo & "")
        Sql.Append(", ")
        Sql.Append("inclusao=")
        Sql.Append("" & minclusao & "")
        Sql.Append(", ")
        Sql.Append("alteracao=")
        Sql.Append("" & malteracao & "")
        Sql.Append(", ")
        Sql.Append("exclusao=")
        Sql.Append("" & mexclusao & "")
        Sql.Append(", ")
        Sql.Append("impressao=")
        Sql.Append("" & mimpressao & "")
        Sql.Append(", ")
        Sql.Append("outro=")
        Sql.Append("" & moutro & "")
        Sql.Append(", ")
        Sql.Append("descricaooutro=")
        Sql.Append("'" & Replace(Replace(mdescricaooutro, "\", "\\"), "'", "") & "'")
        Sql.Append(" where idformulario=")
        Sql.Append("" & midformulario & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Removes only the row matching midformulario; none of the other properties affect which row
    ''' goes.
    ''' </summary>
    Public Sub Excluir()
        Dim Sql As New Text.StringBuilder
        Sql.Append("Delete From jalnenex.tbformularios ")
        Sql.Append(" where idformulario=")
        Sql.Append("" & midformulario & ";")
        Dim Dados As New clsDados
        Dados.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Builds the where clause from three verbatim pieces separated by spaces, so the caller
    ''' supplies operator and quoting: nomeform, =, 'frmLogin' yields where nomeform = 'frmLogin'.
    ''' The DataSet comes back as clsDados produces it, and the class fields are not touched.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New Text.StringBuilder
        Dim result As DataSet
        Sql.Append("Select * From jalnenex.tbformularios ")
        Sql.Append("where " & Campo & " ")
        Sql.Append("" & Parametro & " ")
        Sql.Append("" & Valor)
        Dim sqlstr As String = Sql.ToString()

        Dim Dados As New clsDados
        result = Dados.RetornarDataSet(Sql.ToString())
        Return result
    End Function

End Class
