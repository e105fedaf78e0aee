Imports MySql.Data.MySqlClient
Imports System.IO

''' <summary>
''' Acesso a dados do Jalnenex: cada chamada abre uma conexão MySQL/MariaDB sobre strConexao.
''' </summary>
Public Class clsDados

    ''' <summary>
    ''' Fill opens and closes the connection by itself, so there is no Open call here. Each call
    ''' uses a new connection that is disposed at the end of the Using block. The parameters are
    ''' added as they are, so the names in pSql must match theirs.
    ''' </summary>
    Public Function RetornarDataSet(ByVal pSql As String, ByVal ParamArray pParametros() As MySqlParameter) As DataSet
        Dim ds As New DataSet
        Using cn As New MySqlConnection(strConexao)
            Using da As New MySqlDataAdapter(pSql, cn)
                da.SelectCommand.Parameters.AddRange(pParametros)
                da.Fill(ds)
            End Using
        End Using
        ' A statement that returns no result set, such as an update, leaves the DataSet without
        ' tables. Adding an empty one lets callers read Tables(0).Rows.Count as 0 instead of
        ' failing.
        If ds.Tables.Count = 0 Then ds.Tables.Add()
        Return ds
    End Function

    ''' <summary>
    ''' Shared shortcut for callers that have no instance. It takes no parameters, so every value
    ''' must already be written into pSql.
    ''' </summary>
    Public Shared Function RetornarDataSetMy(ByVal pSql As String) As DataSet
        Return New clsDados().RetornarDataSet(pSql)
    End Function

    ''' <summary>
    ''' Returns the affected-row count from ExecuteNonQuery. A Return inside the Using blocks still
    ''' disposes the command and the connection.
    ''' </summary>
    Public Function ExecutarComando(ByVal pSql As String, ByVal ParamArray pParametros() As MySqlParameter) As Integer
        Using cn As New MySqlConnection(strConexao)
            cn.Open()
            Using cmd As New MySqlCommand(pSql, cn)
                cmd.Parameters.AddRange(pParametros)
                Return cmd.ExecuteNonQuery()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as an Integer. No row and a NULL both give 0, so a
    ''' caller cannot tell them apart from a stored 0.
    ''' </summary>
    Public Function RetornarIdNumerico(ByVal pSql As String) As Integer
        Using cn As New MySqlConnection(strConexao)
            cn.Open()
            Using cmd As New MySqlCommand(pSql, cn)
                Dim vValor As Object = cmd.ExecuteScalar()
                If vValor Is Nothing OrElse IsDBNull(vValor) Then Return 0
                Return CInt(vValor)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The table, key column and blob column are joined into the SQL text; only the key value is a
    ''' parameter. A missing row or a NULL gives Nothing. Any other value is cast to Byte(), so the
    ''' column must hold binary data.
    ''' </summary>
    Private Function LerBlob(ByVal pTabela As String, ByVal pCampoChave As String, ByVal pValorChave As Object, ByVal pCampoBlob As String) As Byte()
        Using cn As New MySqlConnection(strConexao)
            cn.Open()
            Using cmd As New MySqlCommand("select " & pCampoBlob & " from " & pTabela & " where " & pCampoChave & " = @chave", cn)
                cmd.Parameters.AddWithValue("@chave", pValorChave)
                Dim vValor As Object = cmd.ExecuteScalar()
                If vValor Is Nothing OrElse IsDBNull(vValor) Then Return Nothing
                Return CType(vValor, Byte())
            End Using
        End Using
    End Function

    ''' <summary>Lê o blob pCampoBlob da linha de pTabela cuja chave é pValorChave; Nothing quando vazio.</summary>
    Public Function retornaBlobDeArquivoMyEmStream(ByVal pTabela As String, ByVal pCampoChave As String, ByVal pValorChave As Object, ByVal pCampoBlob As String, ByVal pArquivo As String) As MemoryStream
        Dim vBytes As Byte() = LerBlob(pTabela, pCampoChave, pValorChave, pCampoBlob)
        ' A zero-length blob is treated the same as a missing one.
        If vBytes Is Nothing OrElse vBytes.Length = 0 Then Return Nothing
        ' When a path is given, the bytes are also written to that file, replacing any existing
        ' file; an empty path skips the file.
        If pArquivo <> "" Then File.WriteAllBytes(pArquivo, vBytes)
        ' The stream wraps the byte array and starts at position 0, ready for Image.FromStream.
        Return New MemoryStream(vBytes)
    End Function

    ''' <summary>Mostra no PictureBox a imagem gravada no blob.</summary>
    Public Function retornaBlobDeArquivoMy(ByVal pTabela As String, ByVal pCampoChave As String, ByVal pValorChave As Object, ByVal pCampoBlob As String, ByVal pArquivo As String, ByVal pImagem As PictureBox) As Boolean
        Dim ms As MemoryStream = retornaBlobDeArquivoMyEmStream(pTabela, pCampoChave, pValorChave, pCampoBlob, pArquivo)
        ' False when there is no row, no blob or no bytes. In that case the PictureBox keeps its
        ' previous image.
        If ms Is Nothing Then Return False
        ' The stream is not disposed here, because a GDI+ image created from a stream needs that
        ' stream open for as long as the image lives.
        pImagem.Image = Image.FromStream(ms)
        Return True
    End Function

    ''' <summary>Grava o arquivo de imagem pArquivo no blob da imagem pIdImagem de tbimagens.</summary>
    Public Function gravaBlobDeArquivoMyTbImagens(ByVal pConexao As String, ByVal pTipo As Integer, ByVal pIdImagem As String, ByVal pEntidade As String, ByVal pIdEntidade As Integer, ByVal pOrdem As String, ByVal pArquivo As String) As Boolean
        If Not File.Exists(pArquivo) Then Return False
        Dim vBytes As Byte() = File.ReadAllBytes(pArquivo)
        ' A limit of 0 or less means no limit. For example, with a limit of 500000, a 600000-byte
        ' file returns False before any connection is opened.
        If vTamanhoMaximoImagens > 0 And vBytes.Length > vTamanhoMaximoImagens Then Return False
        ' An empty pConexao falls back to strConexao.
        Using cn As New MySqlConnection(If(pConexao = "", strConexao, pConexao))
            cn.Open()
            Using cmd As New MySqlCommand("update tbimagens set imagem = @imagem, arquivoimagem = @arquivo where idimagem = @id", cn)
                cmd.Parameters.AddWithValue("@imagem", vBytes)
                cmd.Parameters.AddWithValue("@arquivo", pArquivo)
                ' pIdImagem is text converted with CInt, so a value that is not numeric throws
                ' here.
                cmd.Parameters.AddWithValue("@id", CInt(pIdImagem))
                ' True only when a tbimagens row with that id exists. The statement is an update
                ' and never inserts a row.
                Return cmd.ExecuteNonQuery() > 0
            End Using
        End Using
    End Function

    ''' <summary>Grava o PDF de resultado pArquivo na base web (tbpedidosexameslaudospdf): pId 0 inclui, acima de 0 substitui. Devolve o id gravado, 0 se não gravou.</summary>
    Public Function gravaBlobResultado(ByVal pId As Integer, ByVal pIdpedidoexamelaudo As Integer, ByVal pTipo As Integer, ByVal pArquivo As String) As Integer
        If Not File.Exists(pArquivo) Then Return 0
        ' Uses a connection string built from the web-database settings instead of strConexao. The
        ' schema name is taken from vNomeEsquemaWeb in the statements below.
        Dim vConexaoWeb As String = "server=" & vIPServerWeb & ";User Id=" & vUserBancoWeb & ";password=" & vPswBancoWeb & ";Persist Security Info=True;database=" & vDataBaseNameWeb & ";port=" & vPortaBaseWeb & ""
        Using cn As New MySqlConnection(vConexaoWeb)
            cn.Open()
            Dim vSql As String = "insert into " & vNomeEsquemaWeb & ".tbpedidosexameslaudospdf (idpedidoexamelaudo, tipoleiaute, nomearquivo, arquivo, datagravacao) values (@idpedidoexamelaudo, @tipo, @nome, @arquivo, now())"
            ' A pId above 0 switches to an update of that row; 0 or less keeps the insert. Both
            ' statements use the same parameter names, so one parameter list serves either, and
            ' @id only matters for the update.
            If pId > 0 Then vSql = "update " & vNomeEsquemaWeb & ".tbpedidosexameslaudospdf set idpedidoexamelaudo = @idpedidoexamelaudo, tipoleiaute = @tipo, nomearquivo = @nome, arquivo = @arquivo, datagravacao = now() where idpedidoexamelaudopdf = @id"
            Using cmd As New MySqlCommand(vSql, cn)
                cmd.Parameters.AddWithValue("@idpedidoexamelaudo", pIdpedidoexamelaudo)
                cmd.Parameters.AddWithValue("@tipo", pTipo)
                ' nomearquivo stores only the file name without its folder, while the whole file
                ' is read into memory as the blob.
                cmd.Parameters.AddWithValue("@nome", Path.GetFileName(pArquivo))
                cmd.Parameters.AddWithValue("@arquivo", File.ReadAllBytes(pArquivo))
                cmd.Parameters.AddWithValue("@id", pId)
                ' Returns 0 when nothing was written, for example an update whose id has no row.
                If cmd.ExecuteNonQuery() = 0 Then Return 0
                ' On an update, the given id is returned as it is.
                If pId > 0 Then Return pId
                ' LastInsertedId holds the auto-increment value generated by this insert.
                Return CInt(cmd.LastInsertedId)
            End Using
        End Using
    End Function

End Class
