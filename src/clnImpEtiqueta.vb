''' <summary>
''' Holds one label's patient and exam fields and runs the SQL that fills, clears and reads a
''' per-order temporary label table. apagatiquetastemp removes an order's temporary rows and
''' geraetiquetastemp adds one row per exam line. PesquisarPedidoEtiq and PesquisarPedidoEtiqSecao
''' then read those rows back, joined to order, patient, plan, exam, material, collection site and
''' section data. Both readers start their FROM at the temporary table, so an order yields rows only
''' after its exam lines are inserted there. All database work goes through clsDados, and the
''' properties are plain storage that none of the methods here read or fill.
''' </summary>
Public Class clnImpEtiqueta

#Region "Atributos"
    ''' <summary>
    ''' Backing fields for the properties below. Their names match column aliases the two label
    ''' queries return (nome, idade, sexo, data, descricaoexame, descricaomaterial, postocoleta,
    ''' dataprevista).
    ''' </summary>
    Private midpedido As Integer
    Private mnome As String
    ''' <summary>
    ''' A DateTime that is never set keeps DateTime.MinValue, not Nothing.
    ''' </summary>
    Private mdata As DateTime
    Private msexo As String
    ''' <summary>
    ''' Kept as String because the queries fill idade from the text column idadestr, not from a
    ''' computed number.
    ''' </summary>
    Private midade As String
    Private mdescricaoexame As String
    Private mdescricaomaterial As String
    Private mpostocoleta As String
    Private mdataprevista As DateTime

#End Region

#Region "Propriedades"

    Public Property idpedido() As Integer
        Get
            Return midpedido
        End Get
        Set(ByVal value As Integer)
            midpedido = value
        End Set

    End Property

    Public Property nome() As String
        Get
            Return mnome
        End Get

        Set(ByVal value As String)
            mnome = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the readable text the queries build with CASE (Masculino, Feminino or Não informado),
    ''' not the stored code 0 or 1.
    ''' </summary>
    Public Property sexo() As String
        Get
            Return msexo
        End Get

        Set(ByVal value As String)
            msexo = value
        End Set
    End Property

    Public Property idade() As String
        Get
            Return midade
        End Get

        Set(ByVal value As String)
            midade = value
        End Set
    End Property

    Public Property descricaoexame() As String
        Get
            Return mdescricaoexame
        End Get

        Set(ByVal value As String)
            mdescricaoexame = value
        End Set
    End Property


    Public Property descricaomaterial() As String
        Get
            Return mdescricaomaterial
        End Get

        Set(ByVal value As String)
            mdescricaomaterial = value
        End Set
    End Property

    Public Property data() As DateTime
        Get
            Return mdata
        End Get

        Set(ByVal value As DateTime)
            mdata = value
        End Set
    End Property

    Public Property postocoleta() As String
        Get
            Return mpostocoleta
        End Get

        Set(ByVal value As String)
            mpostocoleta = value
        End Set
    End Property

    ''' <summary>
    ''' In PesquisarPedidoEtiqSecao this column comes back as the text '1900-01-01' instead of a
    ''' real per-exam date.
    ''' </summary>
    Public Property dataprevista() As DateTime
        Get
            Return mdataprevista
        End Get

        Set(ByVal value As DateTime)
            mdataprevista = value
        End Set
    End Property


#End Region

#Region "Métodos"


    ''' <summary>
    ''' Deletes every temporary label row of one order, so a new generation pass does not mix with
    ''' earlier rows. It returns True whether zero or many rows were removed.
    ''' </summary>
    Public Function apagatiquetastemp(pidpedido As Integer) As Boolean
        Dim xTabene As New clsDados

        ' For pidpedido 57 the command ends in "and idpedido = 57;". The Integer is turned into
        ' text by plain concatenation.
        xTabene.ExecutarComando("delete from jalnenex.tbetiquetastmp where idetiquetatmp > 0 and idpedido = " & pidpedido & ";")
        xTabene = Nothing
        Return True

    End Function

    ''' <summary>
    ''' Inserts one temporary row that links an order to one of its exam lines. The readers below
    ''' join it only on idpedido and idpedidoexame; they never read qtd, idcliente, idexame,
    ''' idmaterial or idsecao back from this table.
    ''' </summary>
    Public Function geraetiquetastemp(pidpedidoexame As Integer, pidpedido As Integer, pidcliente As Integer, pQtd As Integer, pidexame As Integer, pidmaterial As Integer, pidsecao As Integer) As Boolean
        Dim xSQL As New System.Text.StringBuilder
        Dim xTabela As New clsDados

        ' The values must follow the column list order. For example, arguments 10, 57, 3, 2, 5, 1,
        ' 4 give "values (10, 57, 3, 2, 5, 1, 4)". Inserting the same exam line twice makes it
        ' appear twice in PesquisarPedidoEtiq.
        xSQL.Append("insert into jalnenex.tbetiquetastmp (idpedidoexame, idpedido, idcliente, qtd, idexame, idmaterial, idsecao) values (" & pidpedidoexame & ", " & pidpedido & ", " & pidcliente & ", " & pQtd & ", " & pidexame & ", " & pidmaterial & ", " & pidsecao & "); ")

        xTabela.ExecutarComando(xSQL.ToString)

        ' Returns True after the command in every case, so the result does not show how many rows
        ' were written.
        Return True

    End Function

    ''' <summary>
    ''' Builds "WHERE Campo Parametro Valor" over tbpedidos. For example, "idpedido", "=", "57"
    ''' gives "Select * From jalnenex.tbpedidos  WHERE idpedido = 57". Text values must carry their
    ''' own quotes inside Valor.
    ''' </summary>
    Public Function Pesquisar(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal tipo As String) As DataSet

        Dim xSQL As New System.Text.StringBuilder
        'Pesquisa normal

        xSQL.Append("Select * From jalnenex.tbpedidos ")
        ' A blank or all-space Campo skips the WHERE and returns every order. A Campo of Nothing
        ' throws on Trim.
        If Campo.Trim <> "" Then
            xSQL.Append(" WHERE " & Campo & " ")
            xSQL.Append(Parametro & " ")
            xSQL.Append(Valor)
        End If
        Dim xSQLExec As String = xSQL.ToString
        Dim xRetorno As DataSet
        Dim xTabela As New clsDados
        xRetorno = xTabela.RetornarDataSet(xSQLExec)
        Return xRetorno


    End Function

    ''' <summary>
    ''' Returns one row per temporary label row that matches the filter, with patient, plan, exam,
    ''' material, collection site, collector and section details. Unlike Pesquisar, it always writes
    ''' WHERE, so Campo must not be blank.
    ''' </summary>
    Public Function PesquisarPedidoEtiq(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pidexame As Integer, ByVal pidmaterial As Integer, ByVal pidsecao As Integer, ByVal plimite As Integer) As DataSet
        Dim xSQL As New System.Text.StringBuilder

        xSQL.Append("  SELECT ")
        xSQL.Append("    tbclientes.nome as nome, ")
        xSQL.Append("    tbclientes.datanascimento, ")
        xSQL.Append("    tbpedidos.idpedido,")
        xSQL.Append("    tbpedidos.idadestr as idade,")
        xSQL.Append("    tbrequisitantes.nome as nomerequisitante,")
        xSQL.Append("    tbclientes.idcliente, ")
        xSQL.Append("    tbclientes.gruposanguineo, ")
        xSQL.Append("    tbclientes.fatorrh, ")
        ' Maps the stored sex code to label text: 0 gives Masculino, 1 gives Feminino, and any
        ' other value, including NULL, gives Não informado.
        xSQL.Append("    case")
        xSQL.Append("      when tbclientes.sexo = 0 then ")
        xSQL.Append("           'Masculino'")
        xSQL.Append("      when tbclientes.sexo = 1 then ")
        xSQL.Append(" 	        'Feminino' ")
        xSQL.Append("      else")
        xSQL.Append("           'Não informado'")
        xSQL.Append("    end")
        xSQL.Append("    as sexo,")
        xSQL.Append("    tbpedidos.data as data,")
        xSQL.Append("    tbpedidos.numeroguiaautorizacao,")
        xSQL.Append("    tbpedidos.dataemissaoguia,")
        xSQL.Append("    tbconvenios.nome as nomeconvenio,")
        xSQL.Append("    tbconvenios.tipovalor,")
        xSQL.Append("    tbconvenioplanos.descricao as descricaoplano,")
        xSQL.Append("    tbexames.descricao as descricaoexame,")
        xSQL.Append("    tbexames.idexame,")
        xSQL.Append("    tbpedidos.qtdexames, ")
        xSQL.Append("    tbpedidos.totaladicional,")
        xSQL.Append("    tbpedidos.previstaentrega, ")
        xSQL.Append("    tbpedidos.horarioentrega, ")
        xSQL.Append("    tbpedidosexames.materialpendente, ")
        ' Aliased to dataprevista so the result column lines up with the dataprevista property
        ' name.
        xSQL.Append("    tbpedidosexames.dataprevistaentreda as dataprevista, ")
        xSQL.Append("    tbpedidosexames.senhaautorizacaoconvenio, ")
        xSQL.Append("    tbpedidosexames.datacoleta, ")
        xSQL.Append("    tbpedidosexames.dataautorizacao, ")
        xSQL.Append("    tbpostosdecoleta.descricao as postocoleta, ")
        xSQL.Append("    tbpedidosexames.horariocoleta, ")
        xSQL.Append("    tbmateriais.descricao as descricaomaterial, ")
        xSQL.Append("    tbusuarios.usuario, ")
        xSQL.Append("    tbfuncionarios.nome as nomefuncionariocoleta, ")
        xSQL.Append("    tbsecoes.descricao as secao")
        xSQL.Append("  FROM ")
        xSQL.Append("     jalnenex.tbetiquetastmp ")
        ' The temporary table drives the whole result. Only exam lines inserted by
        ' geraetiquetastemp for the matching idpedido and idpedidoexame are returned.
        xSQL.Append("     JOIN jalnenex.tbpedidosexames tbpedidosexames on (tbpedidosexames.idpedido = tbetiquetastmp.idpedido and tbpedidosexames.idpedidoexame = tbetiquetastmp.idpedidoexame)  ")
        ' An inner join drops the row when the order, exam, client, plan, requisitante or convenio
        ' is missing. The LEFT OUTER joins instead keep the row and return NULL for user, site,
        ' material, collector or section.
        xSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        xSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        xSQL.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        ' The plan is matched on both idconvenioplano and idconvenio, so a plan id alone is not
        ' enough to join.
        xSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        xSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        xSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        xSQL.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")
        xSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        xSQL.Append("     LEFT OUTER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial = tbmateriais.idmaterial ")
        xSQL.Append("     LEFT OUTER JOIN jalnenex.tbfuncionarios tbfuncionarios ON tbpedidosexames.idfuncionariocoleta = tbfuncionarios.idfuncionario ")
        xSQL.Append("     LEFT OUTER JOIN jalnenex.tbsecoes tbsecoes ON tbsecoes.idsecao = tbexames.idsecao ")
        ' Columns such as idpedido exist in several joined tables, so Campo should be qualified.
        ' For example, "tbpedidos.idpedido", "=", "57" gives "WHERE tbpedidos.idpedido = 57".
        xSQL.Append("   WHERE " & Campo & " ")
        xSQL.Append(Parametro & " ")
        xSQL.Append(Valor)
        ' A zero or negative exam or material id skips that filter and keeps all exams or
        ' materials.
        If pidexame > 0 Then
            xSQL.Append("   and  tbpedidosexames.idexame = " & pidexame & " ")
        End If
        If pidmaterial > 0 Then
            xSQL.Append("   and  tbpedidosexames.idmaterial = " & pidmaterial & " ")
        End If
        ' Appended last, after all filters. For example, plimite 1 returns one row, and 0 or less
        ' returns every row.
        If plimite > 0 Then
            xSQL.Append("    limit " & plimite.ToString)
        End If
        Dim xSQLExec As String = xSQL.ToString
        Dim xRetorno As DataSet
        Dim xTabela As New clsDados
        xRetorno = xTabela.RetornarDataSet(xSQLExec)
        Return xRetorno


    End Function


    ''' <summary>
    ''' Returns one row per distinct order and section instead of one per exam line. The
    ''' exam-specific columns are replaced by constants, so rows of the same order and section
    ''' become identical and DISTINCT merges them. For example, an order with two exams in one
    ''' section and one exam in another returns two rows.
    ''' </summary>
    Public Function PesquisarPedidoEtiqSecao(ByVal Campo As String, ByVal Parametro As String, ByVal Valor As String, ByVal pidexame As Integer, ByVal pidmaterial As Integer, ByVal pidsecao As Integer, ByVal plimite As Integer) As DataSet
        Dim xSQL As New System.Text.StringBuilder

        xSQL.Append("  SELECT DISTINCT ")
        xSQL.Append("    tbclientes.nome as nome, ")
        xSQL.Append("    tbclientes.datanascimento, ")
        xSQL.Append("    tbpedidos.idpedido,")
        xSQL.Append("    tbpedidos.idadestr as idade,")
        xSQL.Append("    tbrequisitantes.nome as nomerequisitante,")
        xSQL.Append("    tbclientes.idcliente, ")
        xSQL.Append("    tbclientes.gruposanguineo, ")
        xSQL.Append("    tbclientes.fatorrh, ")
        xSQL.Append("    case")
        xSQL.Append("      when tbclientes.sexo = 0 then ")
        xSQL.Append("           'Masculino'")
        xSQL.Append("      when tbclientes.sexo = 1 then ")
        xSQL.Append(" 	        'Feminino' ")
        xSQL.Append("      else")
        xSQL.Append("           'Não informado'")
        xSQL.Append("    end")
        xSQL.Append("    as sexo,")
        xSQL.Append("    tbpedidos.data as data,")
        xSQL.Append("    tbpedidos.numeroguiaautorizacao,")
        xSQL.Append("    tbpedidos.dataemissaoguia,")
        xSQL.Append("    tbconvenios.nome as nomeconvenio,")
        xSQL.Append("    tbconvenios.tipovalor,")
        xSQL.Append("    tbconvenioplanos.descricao as descricaoplano,")
        ' These fixed placeholder values take the place of per-exam columns. Because every row
        ' carries the same values, only secao and the order-level columns can still tell rows
        ' apart.
        xSQL.Append("    '*VÁRIOS' as descricaoexame,")
        xSQL.Append("    0 as idexame,")
        xSQL.Append("    tbpedidos.qtdexames, ")
        xSQL.Append("    tbpedidos.totaladicional,")
        xSQL.Append("    tbpedidos.previstaentrega, ")
        xSQL.Append("    tbpedidos.horarioentrega, ")
        xSQL.Append("    0 as materialpendente, ")
        ' The placeholder dates are text literals, so callers read them as strings rather than
        ' typed dates.
        xSQL.Append("    '1900-01-01' as dataprevista, ")
        xSQL.Append("    '*' as senhaautorizacaoconvenio, ")
        xSQL.Append("    '1900-01-01' as datacoleta, ")
        xSQL.Append("    '1900-01-01' as dataautorizacao, ")
        xSQL.Append("    '*' as postocoleta, ")
        xSQL.Append("    '*' as horariocoleta, ")
        xSQL.Append("    '*' as descricaomaterial, ")
        xSQL.Append("    '*' as usuario, ")
        xSQL.Append("    '*' as nomefuncionariocoleta, ")
        xSQL.Append("    tbsecoes.descricao as secao")
        xSQL.Append("  FROM ")
        xSQL.Append("     jalnenex.tbetiquetastmp ")
        xSQL.Append("     JOIN jalnenex.tbpedidosexames tbpedidosexames on (tbpedidosexames.idpedido = tbetiquetastmp.idpedido and tbpedidosexames.idpedidoexame = tbetiquetastmp.idpedidoexame)  ")
        xSQL.Append("     INNER JOIN jalnenex.tbpedidos tbpedidos ON tbpedidosexames.idpedido=tbpedidos.idpedido ")
        xSQL.Append("     INNER JOIN jalnenex.tbexames tbexames ON tbpedidosexames.idexame=tbexames.idexame")
        xSQL.Append("     INNER JOIN jalnenex.tbclientes tbclientes ON tbpedidos.idcliente=tbclientes.idcliente")
        xSQL.Append("     INNER JOIN jalnenex.tbconvenioplanos tbconvenioplanos ON tbpedidos.idconvenioplano=tbconvenioplanos.idconvenioplano AND tbpedidos.idconvenio=tbconvenioplanos.idconvenio ")
        xSQL.Append("     INNER JOIN jalnenex.tbrequisitantes tbrequisitantes ON tbpedidos.idrequisitante=tbrequisitantes.idrequisitante ")
        xSQL.Append("     LEFT OUTER JOIN jalnenex.tbusuarios tbusuarios ON tbpedidos.idusuario=tbusuarios.idusuario ")
        xSQL.Append("     LEFT OUTER JOIN jalnenex.tbpostosdecoleta tbpostosdecoleta ON tbpedidos.idpostodecoleta=tbpostosdecoleta.idpostodecoleta ")
        xSQL.Append("     INNER JOIN jalnenex.tbconvenios tbconvenios ON tbconvenioplanos.idconvenio=tbconvenios.idconvenio")
        xSQL.Append("     LEFT OUTER JOIN jalnenex.tbmateriais tbmateriais ON tbpedidosexames.idmaterial = tbmateriais.idmaterial ")
        xSQL.Append("     LEFT OUTER JOIN jalnenex.tbfuncionarios tbfuncionarios ON tbpedidosexames.idfuncionariocoleta = tbfuncionarios.idfuncionario ")
        xSQL.Append("     LEFT OUTER JOIN jalnenex.tbsecoes tbsecoes ON tbsecoes.idsecao = tbexames.idsecao ")
        xSQL.Append("   WHERE " & Campo & " ")
        xSQL.Append(Parametro & " ")
        xSQL.Append(Valor)
        ' These filters work exactly as in PesquisarPedidoEtiq, narrowing the rows before they are
        ' grouped and merged.
        If pidexame > 0 Then
            xSQL.Append("   and  tbpedidosexames.idexame = " & pidexame & " ")
        End If
        If pidmaterial > 0 Then
            xSQL.Append("   and  tbpedidosexames.idmaterial = " & pidmaterial & " ")
        End If

        ' The grouping still lists the real per-exam columns, so it alone keeps one group per exam
        ' line. The merge into one row per section comes from the constant select list together
        ' with DISTINCT.
        xSQL.Append("  GROUP BY ")
        xSQL.Append("    tbclientes.nome, ")
        xSQL.Append("    tbclientes.datanascimento, ")
        xSQL.Append("    tbpedidos.idpedido,")
        xSQL.Append("    tbpedidos.idadestr,")
        xSQL.Append("    tbrequisitantes.nome,")
        xSQL.Append("    tbclientes.idcliente, ")
        xSQL.Append("    tbclientes.gruposanguineo, ")
        xSQL.Append("    tbclientes.fatorrh, ")
        xSQL.Append("    tbclientes.sexo, ")
        xSQL.Append("    tbpedidos.data,")
        xSQL.Append("    tbpedidos.numeroguiaautorizacao,")
        xSQL.Append("    tbpedidos.dataemissaoguia,")
        xSQL.Append("    tbconvenios.nome,")
        xSQL.Append("    tbconvenios.tipovalor,")
        xSQL.Append("    tbconvenioplanos.descricao,")
        xSQL.Append("    tbexames.descricao,")
        xSQL.Append("    tbexames.idexame,")
        xSQL.Append("    tbpedidos.qtdexames, ")
        xSQL.Append("    tbpedidos.totaladicional,")
        xSQL.Append("    tbpedidos.previstaentrega, ")
        xSQL.Append("    tbpedidos.horarioentrega, ")
        xSQL.Append("    tbpedidosexames.materialpendente, ")
        xSQL.Append("    tbpedidosexames.dataprevistaentreda, ")
        xSQL.Append("    tbpedidosexames.senhaautorizacaoconvenio, ")
        xSQL.Append("    tbpedidosexames.datacoleta, ")
        xSQL.Append("    tbpedidosexames.dataautorizacao, ")
        xSQL.Append("    tbpostosdecoleta.descricao, ")
        xSQL.Append("    tbpedidosexames.horariocoleta, ")
        xSQL.Append("    tbmateriais.descricao, ")
        xSQL.Append("    tbusuarios.usuario, ")
        xSQL.Append("    tbfuncionarios.nome, ")
        xSQL.Append("    tbsecoes.descricao")

        ' The limit applies after grouping and DISTINCT, so it counts merged section rows, not
        ' exam lines.
        If plimite > 0 Then
            xSQL.Append("    limit " & plimite.ToString)
        End If
        Dim xSQLExec As String = xSQL.ToString
        Dim xRetorno As DataSet
        Dim xTabela As New clsDados
        xRetorno = xTabela.RetornarDataSet(xSQLExec)
        Return xRetorno


    End Function

#End Region

End Class
