Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
''' <summary>
''' Each instance holds one row of tbpedidoexameslaudosass in its fields. Buscar fills those fields
''' from the database, and Gravar, Editar and Excluir write them back. GravaAssinatura and
''' AtualizaAssinatura take their values from their parameters instead of the fields, and the two
''' Pesquisar methods return DataSets without touching the fields.
''' </summary>
Public Class clnPedidoexameslaudosass
    ''' <summary>
    ''' midpedidosexameslaudosass is the row's own key, which Editar and Excluir use in their WHERE
    ''' clauses; midpedidosexameslaudo is the link column and the only column that Gravar and Editar
    ''' write.
    ''' </summary>
    Private midpedidosexameslaudosass, midpedidosexameslaudo As Integer
    ''' <summary>
    ''' Holds an image file path built by Buscar, not the signature data itself.
    ''' </summary>
    Private marquivoassinatura As String
    ''' <summary>
    ''' Buscar sets this to the number of rows its query returned, so a caller can check for zero
    ''' before trusting the other properties.
    ''' </summary>
    Private mNumRegistros As Double
    Property idpedidosexameslaudosass() As Integer
        Get
            Return midpedidosexameslaudosass
        End Get
        Set(ByVal value As Integer)
            midpedidosexameslaudosass = value
        End Set
    End Property
    Property idpedidosexameslaudo() As Integer
        Get
            Return midpedidosexameslaudo
        End Get
        Set(ByVal value As Integer)
            midpedidosexameslaudo = value
        End Set
    End Property
    Property arquivoassinatura() As String
        Get
            Return marquivoassinatura
        End Get
        Set(ByVal value As String)
            marquivoassinatura = value
        End Set
    End Property

    Public Property NumRegistros() As Double
        Get
            Return mNumRegistros
        End Get
        Set(ByVal value As Double)
            mNumRegistros = value
        End Set
    End Property
    ''' <summary>
    ''' Takes the highest existing key by sorting descending and keeping one row with LIMIT 1. If
    ''' keys 3, 7 and 12 exist, the result is 12, not the next free value. A 0 from
    ''' RetornarIdNumerico is replaced by 1.
    ''' </summary>
    Public Function BuscarCod() As Integer
        Dim vsql = "select idpedidosexameslaudosass  from tbpedidoexameslaudosass order by idpedidosexameslaudosass desc limit 1 "
        Dim Retorno As Integer
        Dim cd As New clsDados
        Retorno = cd.RetornarIdNumerico(vsql)
        If Retorno = 0 Then
            Retorno = 1
        End If
        Return Retorno
    End Function
    ''' <summary>
    ''' Copies only the first matching row into the fields. ValorAProcurar must not be Nothing,
    ''' because GetType is called on it.
    ''' </summary>
    Public Sub Buscar(ByVal Campo As String, ByVal ValorAProcurar As Object)
        Dim vsql As String
        Dim Tipo As Type = ValorAProcurar.GetType
        ' String and Char values go through the @valor parameter. Other types are concatenated
        ' into the SQL text, so a value of 5 produces Campo=5.
        If Tipo.ToString = "System.String" Or Tipo.ToString = "System.Char" Then
            'Tipo Char, String
            vsql = "Select * From jalnenex.tbpedidoexameslaudosass Where " + Campo + "=@valor"
        Else
            'Tipo Integer, Double, Decimal
            vsql = "Select * From jalnenex.tbpedidoexameslaudosass Where " + Campo + "=" & ValorAProcurar & ""
        End If
        Dim dts As DataSet
        Dim cd As New clsDados
        ' The parameter is passed in both cases; for numeric lookups the SQL simply has no @valor
        ' placeholder.
        dts = cd.RetornarDataSet(vsql, New MySqlParameter("@valor", ValorAProcurar.ToString))
        NumRegistros = dts.Tables(0).Rows.Count
        ' When nothing matches, only NumRegistros changes, and the other fields keep whatever they
        ' held before the call.
        If NumRegistros > 0 Then
            ' The DBNull checks skip null columns, so the earlier value stays in place instead of
            ' a cast failing.
            If Not IsDBNull(dts.Tables(0).Rows(0).Item("idpedidosexameslaudosass")) Then
                Me.idpedidosexameslaudosass = dts.Tables(0).Rows(0).Item("idpedidosexameslaudosass")
            End If
            If Not IsDBNull(dts.Tables(0).Rows(0).Item("idpedidosexameslaudo")) Then
                Me.idpedidosexameslaudo = dts.Tables(0).Rows(0).Item("idpedidosexameslaudo")
            End If
            Me.arquivoassinatura = ""

            Me.arquivoassinatura = ""
            ' The path is built only when the assinatura column holds data. The file name is
            ' imgassliberacao plus the row key plus .jpg, so key 42 gives \imgassliberacao42.jpg
            ' under vPathImagens; this method does not create the file.
            If Not IsDBNull(dts.Tables(0).Rows(0).Item("assinatura")) Then
                Me.arquivoassinatura = vPathImagens + "\imgassliberacao" & dts.Tables(0).Rows(0).Item("idpedidosexameslaudosass") & ".jpg"
            End If
        End If


    End Sub

    ''' <summary>
    ''' Inserts a row with only idpedidosexameslaudo supplied and no key column.
    ''' midpedidosexameslaudosass is not updated afterwards.
    ''' </summary>
    Public Sub Gravar()
        Dim Sql As New Text.StringBuilder
        Sql.Append("insert into jalnenex.tbpedidoexameslaudosass ")
        Sql.Append(" (")
        Sql.Append("idpedidosexameslaudo")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        Sql.Append("" & midpedidosexameslaudo & "")
        Sql.Append(");")
        Dim cd As New clsDados
        cd.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Overwrites idpedidosexameslaudo in the row identified by midpedidosexameslaudosass, so that
    ''' key must be set first, for example by Buscar.
    ''' </summary>
    Public Sub Editar()
        Dim Sql As New Text.StringBuilder
        Sql.Append("Update jalnenex.tbpedidoexameslaudosass ")
        Sql.Append("set ")
        Sql.Append("idpedidosexameslaudo=")
        Sql.Append("" & midpedidosexameslaudo & "")
        Sql.Append(" where idpedidosexameslaudosass=")
        Sql.Append(midpedidosexameslaudosass & ";")
        Dim cd As New clsDados
        cd.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Inserts a complete signature row. The image is copied by a subquery from tbfuncionarios for
    ''' pidfuncionario, and the remaining values come from pAssinaturaLaudo rather than from this
    ''' instance's fields.
    ''' </summary>
    Public Sub GravaAssinatura(ByVal pidpedidosexameslaudo As Integer, pidfuncionario As Integer, pAssinaturaLaudo As AssinaturaLaudo)

        Dim Sql As New Text.StringBuilder
        ' The fixed pattern and invariant culture keep the text in year-month-day 24-hour form
        ' whatever the machine's regional settings are.
        Dim dataHoraFormatada As String = pAssinaturaLaudo.DataHora.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)

        Sql.Append("insert into jalnenex.tbpedidoexameslaudosass ")
        Sql.Append(" (")
        Sql.Append("idpedidosexameslaudo, assinatura, Numerocontrole, Datahora, Usuariologin, Hashconteudo, Assinaturadigital ")
        Sql.Append(") ")
        Sql.Append(" VALUES (")
        Sql.Append(String.Format("{0}, ", pidpedidosexameslaudo))
        ' If no employee has that id, the subquery yields NULL, so the row is stored without an
        ' image and Buscar will later leave arquivoassinatura empty.
        Sql.Append(String.Format("(select imagemassinatura from jalnenex.tbfuncionarios where idfuncionario= {0}) ,", pidfuncionario))
        ' Each text value passes through TextoSqlAssinatura before it is placed between single
        ' quotes, so a quote inside a value is escaped instead of ending the literal.
        Sql.Append(String.Format("'{0}','{1}', '{2}', '{3}', '{4}' ", TextoSqlAssinatura(pAssinaturaLaudo.NumeroControle), dataHoraFormatada, TextoSqlAssinatura(pAssinaturaLaudo.UsuarioLogin), TextoSqlAssinatura(pAssinaturaLaudo.HashConteudo), TextoSqlAssinatura(pAssinaturaLaudo.AssinaturaDigital)))
        Sql.Append(");")
        Dim cd As New clsDados
        cd.ExecutarComando(Sql.ToString)
    End Sub
    ''' <summary>
    ''' Writes the same columns as GravaAssinatura but into an existing row chosen by
    ''' pidpedidosexameslaudosass, leaving idpedidosexameslaudo unchanged. The table here has no
    ''' schema prefix, so it resolves against the connection's default database.
    ''' </summary>
    Public Sub AtualizaAssinatura(ByVal pidpedidosexameslaudosass As Integer, ByVal pidfuncionario As Integer, pAssinaturaLaudo As AssinaturaLaudo)

        Dim Sql As New Text.StringBuilder
        Dim dataHoraFormatada As String = pAssinaturaLaudo.DataHora.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)

        Sql.Append("UPDATE tbpedidoexameslaudosass SET ")
        Sql.Append(String.Format(" assinatura = (SELECT imagemassinatura FROM jalnenex.tbfuncionarios WHERE idfuncionario = {0}), ", pidfuncionario))
        Sql.Append(String.Format(" Numerocontrole = '{0}', ", TextoSqlAssinatura(pAssinaturaLaudo.NumeroControle)))
        Sql.Append(String.Format(" Datahora = '{0}', ", dataHoraFormatada))
        Sql.Append(String.Format(" Usuariologin = '{0}', ", TextoSqlAssinatura(pAssinaturaLaudo.UsuarioLogin)))
        Sql.Append(String.Format(" Hashconteudo = '{0}', ", TextoSqlAssinatura(pAssinaturaLaudo.HashConteudo)))
        Sql.Append(String.Format(" Assinaturadigital = '{0}' ", TextoSqlAssinatura(pAssinaturaLaudo.AssinaturaDigital)))
        Sql.Append(String.Format(" WHERE idpedidosexameslaudosass = {0};", pidpedidosexameslaudosass))

        Dim cd As New clsDados
        cd.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string, so a missing property is stored as '' rather than NULL. Any
    ''' other value is converted with ToString and then escaped by MySqlHelper.EscapeString.
    ''' </summary>
    Private Shared Function TextoSqlAssinatura(ByVal valor As Object) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return MySqlHelper.EscapeString(valor.ToString())
    End Function

    ''' <summary>
    ''' Deletes the row whose key is in midpedidosexameslaudosass, so that key must be set first.
    ''' </summary>
    Public Sub Excluir()
        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Delete From jalnenex.tbpedidoexameslaudosass ")
        Sql.Append(" where idpedidosexameslaudosass=")
        Sql.Append(midpedidosexameslaudosass & ";")
        Dim cd As New clsDados
        cd.ExecutarComando(Sql.ToString)
    End Sub

    ''' <summary>
    ''' Joins the three strings as raw text after WHERE. For example, Campo idpedidosexameslaudo,
    ''' Parametro = and Valor 7 give where idpedidosexameslaudo = 7. String values must bring their
    ''' own quotes.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New System.Text.StringBuilder
        Sql.Append("Select * From jalnenex.tbpedidoexameslaudosass ")
        Sql.Append("where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        Dim SqlRetornar As String = Sql.ToString
        Dim dt As DataSet
        Dim cd As New clsDados
        dt = cd.RetornarDataSet(Sql.ToString)
        Return dt

    End Function

    ''' <summary>
    ''' Adds the releasing user's employee id, name and rt, plus the order id, by chaining left
    ''' joins from the signature row through laudo, exam, order, user and employee. The appended
    ''' exameslaudos.selecionado condition still drops rows whose laudo is missing or not selected.
    ''' </summary>
    Public Function PesquisarAssinaturas(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet
        Dim Sql As New System.Text.StringBuilder


        Sql.Append(" Select")
        Sql.Append("  assinatura.*,")
        Sql.Append("  exameslaudos.usuarioliberacao,")
        Sql.Append("  funcionarios.idfuncionario,")
        Sql.Append("  funcionarios.nome,")
        Sql.Append("  funcionarios.rt,")
        Sql.Append("  pedidos.idpedido")
        Sql.Append(" From")
        Sql.Append("  jalnenex.tbpedidoexameslaudosass assinatura left join")
        Sql.Append("  jalnenex.tbpedidosexameslaudos exameslaudos on exameslaudos.idpedidoexamelaudo = assinatura.idpedidosexameslaudo left join")
        Sql.Append("  jalnenex.tbpedidosexames pedidoexames on pedidoexames.idpedidoexame = exameslaudos.idpedidoexame left join")
        Sql.Append("  jalnenex.tbpedidos pedidos on pedidos.idpedido = pedidoexames.idpedido left join")
        Sql.Append("  jalnenex.tbusuarios usuarios on usuarios.idusuario = exameslaudos.usuarioliberacao left join")
        Sql.Append("  jalnenex.tbfuncionarios funcionarios on funcionarios.idusuario = usuarios.idusuario")

        ' Campo needs a table alias such as assinatura or pedidos when the column name exists in
        ' more than one joined table, for example idpedido.
        Sql.Append(" where " & Campo & " ")
        Sql.Append(Parametro & " ")
        Sql.Append(Valor)
        ' The caller's condition is joined to selecionado with AND, and rows come back ordered by
        ' employee id.
        Sql.Append(" and exameslaudos.selecionado order by funcionarios.idfuncionario;")
        Dim SqlRetornar As String = Sql.ToString
        Dim dt As DataSet
        Dim cd As New clsDados
        dt = cd.RetornarDataSet(Sql.ToString)

        Return dt

    End Function
End Class
