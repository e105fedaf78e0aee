Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Interop
Imports System.DirectoryServices
Imports BarCode.BarCodeWriter
Imports System.Drawing.Printing
Imports System.Management
Imports Microsoft.Reporting.WinForms
Imports System.Web.UI.WebControls
Imports ClosedXML.Excel
Imports System.Deployment

Partial Module modJalnenex

    '*** Atualiza tabelas na web
    Public Function atualizaTabelasWeb(ByVal lbltabela As Windows.Forms.Label) As Boolean
        ' The result stays True unless an exception reaches the Catch. A step skipped by a
        ' row-count check still counts as success.
        atualizaTabelasWeb = True

        ' Set at the start of each step so the error message names the table being copied when a
        ' failure occurs.
        Dim vNomeTabela As String = ""

        Dim clsd As New clsDados

        ' vConexaoLocal keeps the connection string in effect on entry. strConexao is reset to it
        ' after each step and once more at the very end.
        Dim vConexaoLocal As String = strConexao

        ' This string is built once from the module-level web settings. Every step switches
        ' strConexao between it and vConexaoLocal.
        Dim vConexaoWeb As String = "server=" & vIPServerWeb & ";User Id=" & vUserBancoWeb & ";password=" & vPswBancoWeb & ";Persist Security Info=True;database=" & vDataBaseNameWeb & ";port=" & vPortaBaseWeb & ""

        Dim vIdParametroLocal As Integer = 0

        Dim clnp As New clnParametros

        ' Buscar runs under the connection string in effect on entry, the same value vConexaoLocal
        ' holds. The company id therefore comes from the base the caller was using.
        clnp.Buscar("idparametro", 1)
        ' vIdParametroLocal receives idempresa, not idparametro, of local parameter row 1. Only
        ' the materials step uses it, in Buscar and in Editar.
        vIdParametroLocal = clnp.idempresa

        ' Resets strConexao to the string captured on entry, so the first step starts from the
        ' same local connection as every later one.
        strConexao = vConexaoLocal

        ' Any exception ends the whole run. Tables already written to the web stay written, later
        ' tables are not touched, and vNomeTabela still names the step that failed.
        Try
            ' Each step sets vNomeTabela before it touches its tables. A failure while writing
            ' materials is reported as "Erro atualizando tabela de materiais".
            vNomeTabela = "tabela de materiais"
            ' Refresh repaints the label now. The copy runs on the thread that owns the label, so
            ' without it the new table name would not show until the function returned.
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            ' vW is created once and reused for every material row. Each Buscar reloads it, and
            ' the id and description assigned next overwrite what Buscar loaded before the write.
            Dim vW As New clnMateriaisWeb
            ' Pesquisar with ">" and "0" reads only rows whose id is above zero. A row with id 0
            ' or below is never copied, in this step or the similar ones below.
            Dim vL As New clnMateriais

            'cria a tabela de materiais na base web para a empresa
            Dim ds As DataSet = vL.Pesquisar("idmaterial", ">", "0", "")

            ' Every step keeps this order: fill the DataSet while strConexao holds the local
            ' string, then switch to the web string before the loop. The Buscar, Gravar and Editar
            ' calls on the web object run under the web string. The switch must stay between the
            ' read and the loop.
            strConexao = vConexaoWeb

            ' For 0 To Count - 1 runs zero times on an empty table, since 0 To -1 has no
            ' iterations. Three local rows give iReg 0, 1 and 2.
            For iReg As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' Only materials are looked up with the company id. Every other web table is
                ' looked up by its own id alone.
                vW.Buscar("idmaterial", ds.Tables(0).Rows(iReg).Item("idmaterial"), vIdParametroLocal)

                ' These columns are assigned without an IsDBNull check, so every local material
                ' needs both idmaterial and descricao filled.
                vW.idmaterial = ds.Tables(0).Rows(iReg).Item("idmaterial")
                ' Item returns Object, and each assignment converts it to the property's type as
                ' it runs. A value that cannot be converted, DBNull included, throws and ends the
                ' whole run in the Catch.
                vW.descricao = ds.Tables(0).Rows(iReg).Item("descricao")

                ' NumRegistros from the Buscar just above decides between insert and update, so a
                ' rerun does not duplicate rows. No step here removes web rows for records deleted
                ' locally.
                If vW.NumRegistros = 0 Then
                    ' Gravar and Editar run under the web string, so only the web base is written.
                    ' The local row is read and never written back.
                    vW.Gravar()
                Else
                    ' The update for materials also receives the company id, matching the Buscar
                    ' above.
                    vW.Editar(vIdParametroLocal)
                End If
            Next

            ds.Dispose()

            ' strConexao goes back to the local string before the next step reads its local table.
            ' Each step assumes it starts on the local connection.
            strConexao = vConexaoLocal

            ' The collection-site step repeats the materials pattern with its own objects: vcL
            ' reads locally and vcW writes to the web.
            vNomeTabela = "postos de coleta"
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vcL As New clnPostosdecoleta
            Dim vcW As New clnPostosdecoletaweb

            'cria a tabela de postos de coleta na base web para a empresa
            Dim dsc As DataSet = vcL.Pesquisar("idpostodecoleta", ">", "0", "")

            ' The switch comes after dsc is filled. If it ran before the Pesquisar, the read would
            ' return web rows and the loop would copy the web table onto itself.
            strConexao = vConexaoWeb

            For iReg As Integer = 0 To dsc.Tables(0).Rows.Count - 1
                ' Collection sites are matched on idpostodecoleta alone. An existing web row gets
                ' descricao and ativo overwritten from the local base.
                vcW.Buscar("idpostodecoleta", dsc.Tables(0).Rows(iReg).Item("idpostodecoleta"))

                ' descricao and ativo are copied without an IsDBNull check. A null in either local
                ' column stops the run at this row, while earlier collection sites stay written on
                ' the web.
                vcW.idpostodecoleta = dsc.Tables(0).Rows(iReg).Item("idpostodecoleta")
                vcW.descricao = dsc.Tables(0).Rows(iReg).Item("descricao")
                vcW.ativo = dsc.Tables(0).Rows(iReg).Item("ativo")

                If vcW.NumRegistros = 0 Then
                    vcW.Gravar()
                Else
                    vcW.Editar()
                End If
            Next

            dsc.Dispose()

            strConexao = vConexaoLocal

            ' Insurers are written before their plans. Price tables come before exam prices, and
            ' exam prices before the per-insurer exam prices. So the ids a child row refers to are
            ' already on the web when that row is written.
            vNomeTabela = "convênios"
            ' Insurers have the longest column list of the early steps. Each listed column is
            ' guarded by IsDBNull, so a null never throws here, unlike in the materials and
            ' collection-site steps.
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vcoL As New clnConvenios
            Dim vcoW As New clnConveniosWeb

            'cria a tabela de convênios na base web para a empresa
            Dim dsco As DataSet = vcoL.Pesquisar("idconvenio", ">", "0", "")

            strConexao = vConexaoWeb

            ' Each iteration starts with Buscar on this row's id, so the NumRegistros test further
            ' down reflects this insurer on the web and not the previous row.
            For iReg As Integer = 0 To dsco.Tables(0).Rows.Count - 1
                vcoW.Buscar("idconvenio", dsco.Tables(0).Rows(iReg).Item("idconvenio"))

                ' vcoW is one object reused for every row and is not reset between rows. When a
                ' column is null, the property keeps whatever the object held after Buscar.
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("idconvenio")) Then vcoW.idconvenio = dsco.Tables(0).Rows(iReg).Item("idconvenio")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("nome")) Then vcoW.nome = dsco.Tables(0).Rows(iReg).Item("nome")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("cnpj")) Then vcoW.cnpj = dsco.Tables(0).Rows(iReg).Item("cnpj")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("im")) Then vcoW.im = dsco.Tables(0).Rows(iReg).Item("im")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("ie")) Then vcoW.ie = dsco.Tables(0).Rows(iReg).Item("ie")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("cep")) Then vcoW.cep = dsco.Tables(0).Rows(iReg).Item("cep")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("codmunibge")) Then vcoW.codmunibge = dsco.Tables(0).Rows(iReg).Item("codmunibge")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("logradouro")) Then vcoW.logradouro = dsco.Tables(0).Rows(iReg).Item("logradouro")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("bairro")) Then vcoW.bairro = dsco.Tables(0).Rows(iReg).Item("bairro")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("numero")) Then vcoW.numero = dsco.Tables(0).Rows(iReg).Item("numero")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("complemento")) Then vcoW.complemento = dsco.Tables(0).Rows(iReg).Item("complemento")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("uf")) Then vcoW.uf = dsco.Tables(0).Rows(iReg).Item("uf")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("nomecontato")) Then vcoW.nomecontato = dsco.Tables(0).Rows(iReg).Item("nomecontato")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("telefonefixo1")) Then vcoW.telefonefixo1 = dsco.Tables(0).Rows(iReg).Item("telefonefixo1")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("telefonefixo2")) Then vcoW.telefonefixo2 = dsco.Tables(0).Rows(iReg).Item("telefonefixo2")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("telefonefax")) Then vcoW.telefonefax = dsco.Tables(0).Rows(iReg).Item("telefonefax")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("email")) Then vcoW.email = dsco.Tables(0).Rows(iReg).Item("email")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("site")) Then vcoW.site = dsco.Tables(0).Rows(iReg).Item("site")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("separarfaturas")) Then vcoW.separarfaturas = dsco.Tables(0).Rows(iReg).Item("separarfaturas")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("faturarnaoautorizados")) Then vcoW.faturarnaoautorizados = dsco.Tables(0).Rows(iReg).Item("faturarnaoautorizados")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("prazovenctoaposemissaofatura")) Then vcoW.prazovenctoaposemissaofatura = dsco.Tables(0).Rows(iReg).Item("prazovenctoaposemissaofatura")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("diaemissaofatura")) Then vcoW.diaemissaofatura = dsco.Tables(0).Rows(iReg).Item("diaemissaofatura")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("schematiss")) Then vcoW.schematiss = dsco.Tables(0).Rows(iReg).Item("schematiss")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("solicitarautorizacao")) Then vcoW.solicitarautorizacao = dsco.Tables(0).Rows(iReg).Item("solicitarautorizacao")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("solicitarnumcartao")) Then vcoW.solicitarnumcartao = dsco.Tables(0).Rows(iReg).Item("solicitarnumcartao")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("codigonoconvenio")) Then vcoW.codigonoconvenio = dsco.Tables(0).Rows(iReg).Item("codigonoconvenio")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("iniciovigencia")) Then vcoW.iniciovigencia = dsco.Tables(0).Rows(iReg).Item("iniciovigencia")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("finalvigencia")) Then vcoW.finalvigencia = dsco.Tables(0).Rows(iReg).Item("finalvigencia")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("numerocontrato")) Then vcoW.numerocontrato = dsco.Tables(0).Rows(iReg).Item("numerocontrato")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("retinss")) Then vcoW.retinss = dsco.Tables(0).Rows(iReg).Item("retinss")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("retcofins")) Then vcoW.retcofins = dsco.Tables(0).Rows(iReg).Item("retcofins")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("retcsll")) Then vcoW.retcsll = dsco.Tables(0).Rows(iReg).Item("retcsll")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("retpis")) Then vcoW.retpis = dsco.Tables(0).Rows(iReg).Item("retpis")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("retissqn")) Then vcoW.retissqn = dsco.Tables(0).Rows(iReg).Item("retissqn")
                ' idtabeladeprecos is written here, while the price-tables step runs later in this
                ' same run. A price table new to the web therefore arrives only after the insurers
                ' that name it.
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("idtabeladeprecos")) Then vcoW.idtabeladeprecos = dsco.Tables(0).Rows(iReg).Item("idtabeladeprecos")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("tipovalor")) Then vcoW.tipovalor = dsco.Tables(0).Rows(iReg).Item("tipovalor")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("qtdexamesmes")) Then vcoW.qtdexamesmes = dsco.Tables(0).Rows(iReg).Item("qtdexamesmes")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("valordoch")) Then vcoW.valordoch = dsco.Tables(0).Rows(iReg).Item("valordoch")
                If Not IsDBNull(dsco.Tables(0).Rows(iReg).Item("registroans")) Then vcoW.registroans = dsco.Tables(0).Rows(iReg).Item("registroans")

                If vcoW.NumRegistros = 0 Then
                    vcoW.Gravar()
                Else
                    vcoW.Editar()
                End If
            Next

            dsco.Dispose()
            strConexao = vConexaoLocal

            ' Plans follow insurers so that the idconvenio each plan carries names an insurer this
            ' run has already written.
            vNomeTabela = "planos dos convênios"
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vcpL As New clnConvenioplanos
            Dim vcpW As New clnConvenioplanosWeb

            'cria a tabela de convênio plano na base web para a empresa
            Dim dscp As DataSet = vcpL.Pesquisar("idconvenioplano", ">", "0", "")

            strConexao = vConexaoWeb

            For iReg As Integer = 0 To dscp.Tables(0).Rows.Count - 1
                ' Plans use the same reused-object rule: a null local column leaves the vcpW
                ' property as it stood.
                vcpW.Buscar("idconvenioplano", dscp.Tables(0).Rows(iReg).Item("idconvenioplano"))

                If Not IsDBNull(dscp.Tables(0).Rows(iReg).Item("idconvenioplano")) Then vcpW.idconvenioplano = dscp.Tables(0).Rows(iReg).Item("idconvenioplano")
                If Not IsDBNull(dscp.Tables(0).Rows(iReg).Item("descricao")) Then vcpW.descricao = dscp.Tables(0).Rows(iReg).Item("descricao")
                If Not IsDBNull(dscp.Tables(0).Rows(iReg).Item("observacao")) Then vcpW.observacao = dscp.Tables(0).Rows(iReg).Item("observacao")
                ' idconvenio is the plan's insurer, copied as read. The value is the same id the
                ' insurers step used for its Buscar and write.
                If Not IsDBNull(dscp.Tables(0).Rows(iReg).Item("idconvenio")) Then vcpW.idconvenio = dscp.Tables(0).Rows(iReg).Item("idconvenio")
                If Not IsDBNull(dscp.Tables(0).Rows(iReg).Item("percentualpagoconvenio")) Then vcpW.percentualpagoconvenio = dscp.Tables(0).Rows(iReg).Item("percentualpagoconvenio")

                If vcpW.NumRegistros = 0 Then
                    vcpW.Gravar()
                Else
                    vcpW.Editar()
                End If
            Next

            dscp.Dispose()
            strConexao = vConexaoLocal

            ' Councils are read from the local base by idconselho above zero and written to the
            ' web one at a time, each after its own Buscar.
            vNomeTabela = "conselhos de classe"
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vcnL As New clnConselhos
            Dim vcnW As New clnConselhosWeb

            'cria a tabela de conselhos na base web para a empresa
            Dim dscn As DataSet = vcnL.Pesquisar("idconselho", ">", "0", "")

            strConexao = vConexaoWeb

            For iReg As Integer = 0 To dscn.Tables(0).Rows.Count - 1
                ' Councils are always copied in full, with no row-count check, on every run.
                vcnW.Buscar("idconselho", dscn.Tables(0).Rows(iReg).Item("idconselho"))

                If Not IsDBNull(dscn.Tables(0).Rows(iReg).Item("idconselho")) Then vcnW.idconselho = dscn.Tables(0).Rows(iReg).Item("idconselho")
                If Not IsDBNull(dscn.Tables(0).Rows(iReg).Item("descricao")) Then vcnW.descricao = dscn.Tables(0).Rows(iReg).Item("descricao")
                If Not IsDBNull(dscn.Tables(0).Rows(iReg).Item("sigla")) Then vcnW.sigla = dscn.Tables(0).Rows(iReg).Item("sigla")

                If vcnW.NumRegistros = 0 Then
                    vcnW.Gravar()
                Else
                    vcnW.Editar()
                End If
            Next

            dscn.Dispose()
            strConexao = vConexaoLocal

            ' The label shows this text during the CBO step. It is only a display name and does
            ' not choose the table.
            vNomeTabela = "tabela CBCO "
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vcbL As New clnCbo
            Dim vcbW As New clnCboWeb

            'cria a tabela de CBO na base web para a empresa
            Dim dscb As DataSet = vcbL.Pesquisar("idcbo", ">", "0", "")

            strConexao = vConexaoWeb

            ' The loop starts at iReg 0 on the first local CBO row. With no local rows it does not
            ' run, and the web table is left as it was.
            For iReg As Integer = 0 To dscb.Tables(0).Rows.Count - 1
                ' CBO rows are matched on idcbo and copied in full on every run. Null columns
                ' leave the reused vcbW property unchanged.
                vcbW.Buscar("idcbo", dscb.Tables(0).Rows(iReg).Item("idcbo"))

                If Not IsDBNull(dscb.Tables(0).Rows(iReg).Item("idcbo")) Then vcbW.idcbo = dscb.Tables(0).Rows(iReg).Item("idcbo")
                If Not IsDBNull(dscb.Tables(0).Rows(iReg).Item("cbo")) Then vcbW.cbo = dscb.Tables(0).Rows(iReg).Item("cbo")
                If Not IsDBNull(dscb.Tables(0).Rows(iReg).Item("idcbogrupo")) Then vcbW.idcbogrupo = dscb.Tables(0).Rows(iReg).Item("idcbogrupo")
                If Not IsDBNull(dscb.Tables(0).Rows(iReg).Item("descricao")) Then vcbW.descricao = dscb.Tables(0).Rows(iReg).Item("descricao")

                If vcbW.NumRegistros = 0 Then
                    vcbW.Gravar()
                Else
                    vcbW.Editar()
                End If
            Next

            dscb.Dispose()
            strConexao = vConexaoLocal

            ' Municipalities are the only step whose read value is passed quoted, as '0', so
            ' Pesquisar receives it as text rather than as a number.
            vNomeTabela = "municípios"
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vmunicL As New clnMunicipio
            Dim vmunicW As New clnMunicipioWeb

            'copia do local para a web...informações oriundas do IBGE...
            Dim dsmunL As DataSet = vmunicL.Pesquisar("codmunibge", ">", "'0'", "")

            strConexao = vConexaoWeb

            ' This read runs on the web connection, since strConexao was switched just above. Its
            ' row count is what the local count is compared against.
            Dim dsmunW As DataSet = vmunicW.Pesquisar("codmunibge", ">", "'0'", "")

            ' This step runs only when the web holds fewer municipality rows than the local base.
            ' With 100 local rows and 98 on the web, all 100 are looked up and only the 2 missing
            ' ones are written. With 100 on each side, or with more on the web, nothing is
            ' written, even if names differ.
            If dsmunW.Tables(0).Rows.Count < dsmunL.Tables(0).Rows.Count Then
                ' The loop walks every local municipality, not only the missing ones, so each run
                ' that enters it costs one web lookup per local row.
                For iReg As Integer = 0 To dsmunL.Tables(0).Rows.Count - 1
                    vmunicW.Buscar("codmunibge", dsmunL.Tables(0).Rows(iReg).Item("codmunibge"))

                    ' The Buscar just above is keyed on the local codmunibge, so NumRegistros is 0
                    ' afterwards only for codes the web does not hold.
                    If Not IsDBNull(dsmunL.Tables(0).Rows(iReg).Item("codmunibge")) Then vmunicW.codmunibge = dsmunL.Tables(0).Rows(iReg).Item("codmunibge")
                    If Not IsDBNull(dsmunL.Tables(0).Rows(iReg).Item("descricao")) Then vmunicW.descricao = dsmunL.Tables(0).Rows(iReg).Item("descricao")
                    If Not IsDBNull(dsmunL.Tables(0).Rows(iReg).Item("coduf")) Then vmunicW.coduf = dsmunL.Tables(0).Rows(iReg).Item("coduf")
                    If Not IsDBNull(dsmunL.Tables(0).Rows(iReg).Item("nomeuf")) Then vmunicW.nomeuf = dsmunL.Tables(0).Rows(iReg).Item("nomeuf")
                    If Not IsDBNull(dsmunL.Tables(0).Rows(iReg).Item("siglauf")) Then vmunicW.siglauf = dsmunL.Tables(0).Rows(iReg).Item("siglauf")
                    ' Existing municipality rows are never edited here. Only missing ones are
                    ' inserted, so a description or state changed locally does not reach the web
                    ' through this step.
                    If vmunicW.NumRegistros = 0 Then vmunicW.Gravar()
                Next
            End If
            dsmunL.Dispose()
            ' Both municipality DataSets are disposed whether or not the copy loop ran.
            dsmunW.Dispose()

            strConexao = vConexaoLocal

            ' The parameters step copies the local company settings into the single web parameter
            ' row. This is the step that overwrites shared settings on the web.
            vNomeTabela = "parâmetros do sistema"
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            ' clnpw is the web object that receives every listed parameter column before the
            ' write.
            Dim clnpw As New clnParametrosWeb
            ' clnp, read at the start for the company id, is reused here to query local parameter
            ' row 1. Each row returned overwrites the same web record 1.
            Dim dsParamL As DataSet = clnp.Pesquisar("idparametro", "=", "1", "")

            ' From here on, every Buscar, Gravar and Editar on clnpw targets the web base.
            strConexao = vConexaoWeb

            ' When the local query returns no row, the loop never runs and web row 1 keeps exactly
            ' what it held.
            For iReg As Integer = 0 To dsParamL.Tables(0).Rows.Count - 1
                ' The web record is always looked up and saved as idparametro 1, whatever row came
                ' from the local base. The comment below explains why the company id is not used
                ' for this.
                clnpw.Buscar("idparametro", 1)

                'realmente há um problema: a busca está usando o idparametro: o idempresa do ind = ao idparametro do remoto.
                'ex.: no ind o registro é : idempresa = 2, idparametro = 1;
                'no web o registro é : idempresa = 7; idparametro = 1  ****necessário: o bd web deve "trabalhar" somente com 1 empresa, a empresa do ind.
                clnpw.idparametro = 1
                ' Each column name in this list must exist in the local result. DataRow.Item
                ' throws on an unknown name, which aborts this step and every later one through
                ' the Catch. A column added to the parameter table reaches the web only when it is
                ' also listed here.
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("nomerazao")) Then clnpw.nomerazao = dsParamL.Tables(0).Rows(iReg).Item("nomerazao")
                ' A local null leaves clnpw with what Buscar loaded from web row 1, so the web
                ' keeps its old value for that column.
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("nomefantasia")) Then clnpw.nomefantasia = dsParamL.Tables(0).Rows(iReg).Item("nomefantasia")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("cnpj")) Then clnpw.cnpj = dsParamL.Tables(0).Rows(iReg).Item("cnpj")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("logradouro")) Then clnpw.logradouro = dsParamL.Tables(0).Rows(iReg).Item("logradouro")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("numero")) Then clnpw.numero = dsParamL.Tables(0).Rows(iReg).Item("numero")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("bairro")) Then clnpw.bairro = dsParamL.Tables(0).Rows(iReg).Item("bairro")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("complemento")) Then clnpw.complemento = dsParamL.Tables(0).Rows(iReg).Item("complemento")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("pontoreferencia")) Then clnpw.pontoreferencia = dsParamL.Tables(0).Rows(iReg).Item("pontoreferencia")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("municipio")) Then clnpw.municipio = dsParamL.Tables(0).Rows(iReg).Item("municipio")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("cep")) Then clnpw.cep = dsParamL.Tables(0).Rows(iReg).Item("cep")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("uf")) Then clnpw.uf = dsParamL.Tables(0).Rows(iReg).Item("uf")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("telefone")) Then clnpw.telefone = dsParamL.Tables(0).Rows(iReg).Item("telefone")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("celular")) Then clnpw.celular = dsParamL.Tables(0).Rows(iReg).Item("celular")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("fax")) Then clnpw.fax = dsParamL.Tables(0).Rows(iReg).Item("fax")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("inscestadual")) Then clnpw.inscestadual = dsParamL.Tables(0).Rows(iReg).Item("inscestadual")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("inscmunicipal")) Then clnpw.inscmunicipal = dsParamL.Tables(0).Rows(iReg).Item("inscmunicipal")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("emailprincipal")) Then clnpw.emailprincipal = dsParamL.Tables(0).Rows(iReg).Item("emailprincipal")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("siteweb")) Then clnpw.siteweb = dsParamL.Tables(0).Rows(iReg).Item("siteweb")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("versaosistema")) Then clnpw.versaosistema = dsParamL.Tables(0).Rows(iReg).Item("versaosistema")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("versaobanco")) Then clnpw.versaobanco = dsParamL.Tables(0).Rows(iReg).Item("versaobanco")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("validarcpfcnpj")) Then clnpw.validarcpfcnpj = dsParamL.Tables(0).Rows(iReg).Item("validarcpfcnpj")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("prazovalidadeorcamento")) Then clnpw.prazovalidadeorcamento = dsParamL.Tables(0).Rows(iReg).Item("prazovalidadeorcamento")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("perfil")) Then clnpw.perfil = dsParamL.Tables(0).Rows(iReg).Item("perfil")
                ' Mail settings here, and the FTP, web base and SMS fields further down, are
                ' copied exactly as stored in the local row; no UnEncryptStr or other conversion
                ' runs on the way.
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("smtpserver")) Then clnpw.smtpserver = dsParamL.Tables(0).Rows(iReg).Item("smtpserver")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("portasmtp")) Then clnpw.portasmtp = dsParamL.Tables(0).Rows(iReg).Item("portasmtp")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("email")) Then clnpw.email = dsParamL.Tables(0).Rows(iReg).Item("email")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("usuarioemail")) Then clnpw.usuarioemail = dsParamL.Tables(0).Rows(iReg).Item("usuarioemail")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("senhaemail")) Then clnpw.senhaemail = dsParamL.Tables(0).Rows(iReg).Item("senhaemail")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("nomeusuarioemail")) Then clnpw.nomeusuarioemail = dsParamL.Tables(0).Rows(iReg).Item("nomeusuarioemail")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("chaveproduto")) Then clnpw.chaveproduto = dsParamL.Tables(0).Rows(iReg).Item("chaveproduto")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("corfundoformularios")) Then clnpw.corfundoformularios = dsParamL.Tables(0).Rows(iReg).Item("corfundoformularios")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("corfundoformulariopesquisa")) Then clnpw.corfundoformulariopesquisa = dsParamL.Tables(0).Rows(iReg).Item("corfundoformulariopesquisa")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("cordestaquecampo")) Then clnpw.cordestaquecampo = dsParamL.Tables(0).Rows(iReg).Item("cordestaquecampo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("corpadraocampo")) Then clnpw.corpadraocampo = dsParamL.Tables(0).Rows(iReg).Item("corpadraocampo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("qtdws")) Then clnpw.qtdws = dsParamL.Tables(0).Rows(iReg).Item("qtdws")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("aberturacaixa")) Then clnpw.aberturacaixa = dsParamL.Tables(0).Rows(iReg).Item("aberturacaixa")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("usarssl")) Then clnpw.usarssl = dsParamL.Tables(0).Rows(iReg).Item("usarssl")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("trabsabados")) Then clnpw.trabsabados = dsParamL.Tables(0).Rows(iReg).Item("trabsabados")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("trabdomingos")) Then clnpw.trabdomingos = dsParamL.Tables(0).Rows(iReg).Item("trabdomingos")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("trabferiados")) Then clnpw.trabferiados = dsParamL.Tables(0).Rows(iReg).Item("trabferiados")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("atualizarcaixa")) Then clnpw.atualizarcaixa = dsParamL.Tables(0).Rows(iReg).Item("atualizarcaixa")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("eassinatura")) Then clnpw.eassinatura = dsParamL.Tables(0).Rows(iReg).Item("eassinatura")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("usarcabecalho")) Then clnpw.usarcabecalho = dsParamL.Tables(0).Rows(iReg).Item("usarcabecalho")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("fichamestreporsecao")) Then clnpw.fichamestreporsecao = dsParamL.Tables(0).Rows(iReg).Item("fichamestreporsecao")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("fichamestreresumo")) Then clnpw.fichamestreresumo = dsParamL.Tables(0).Rows(iReg).Item("fichamestreresumo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("mostrafotocabecalho")) Then clnpw.mostrafotocabecalho = dsParamL.Tables(0).Rows(iReg).Item("mostrafotocabecalho")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("idpostocoletapadrao")) Then clnpw.idpostocoletapadrao = dsParamL.Tables(0).Rows(iReg).Item("idpostocoletapadrao")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("prazovenctoaposentrega")) Then clnpw.prazovenctoaposentrega = dsParamL.Tables(0).Rows(iReg).Item("prazovenctoaposentrega")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("logaracesso")) Then clnpw.logaracesso = dsParamL.Tables(0).Rows(iReg).Item("logaracesso")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("idcontabil")) Then clnpw.idcontabil = dsParamL.Tables(0).Rows(iReg).Item("idcontabil")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("idetiqueta")) Then clnpw.idetiqueta = dsParamL.Tables(0).Rows(iReg).Item("idetiqueta")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("idconveniopadrao")) Then clnpw.idconveniopadrao = dsParamL.Tables(0).Rows(iReg).Item("idconveniopadrao")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("msgrodapelaudos")) Then clnpw.msgrodapelaudos = dsParamL.Tables(0).Rows(iReg).Item("msgrodapelaudos")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("msgrodaperecibopedido")) Then clnpw.msgrodaperecibopedido = dsParamL.Tables(0).Rows(iReg).Item("msgrodaperecibopedido")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("jurospadrao")) Then clnpw.jurospadrao = dsParamL.Tables(0).Rows(iReg).Item("jurospadrao")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("multapadrao")) Then clnpw.multapadrao = dsParamL.Tables(0).Rows(iReg).Item("multapadrao")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("cnes")) Then clnpw.cnes = dsParamL.Tables(0).Rows(iReg).Item("cnes")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("idconselho")) Then clnpw.idconselho = dsParamL.Tables(0).Rows(iReg).Item("idconselho")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("idsus")) Then clnpw.idsus = dsParamL.Tables(0).Rows(iReg).Item("idsus")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("numeroconselho")) Then clnpw.numeroconselho = dsParamL.Tables(0).Rows(iReg).Item("numeroconselho")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("ufconselho")) Then clnpw.ufconselho = dsParamL.Tables(0).Rows(iReg).Item("ufconselho")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("idfuncionariort")) Then clnpw.idfuncionariort = dsParamL.Tables(0).Rows(iReg).Item("idfuncionariort")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("margemesquerda")) Then clnpw.margemesquerda = dsParamL.Tables(0).Rows(iReg).Item("margemesquerda")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("margemdireita")) Then clnpw.margemdireita = dsParamL.Tables(0).Rows(iReg).Item("margemdireita")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("margemtopo")) Then clnpw.margemtopo = dsParamL.Tables(0).Rows(iReg).Item("margemtopo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("margeminferior")) Then clnpw.margeminferior = dsParamL.Tables(0).Rows(iReg).Item("margeminferior")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("agruparassinaturas")) Then clnpw.agruparassinaturas = dsParamL.Tables(0).Rows(iReg).Item("agruparassinaturas")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("agruparendereco")) Then clnpw.agruparendereco = dsParamL.Tables(0).Rows(iReg).Item("agruparendereco")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("etiquetapadrao")) Then clnpw.etiquetapadrao = dsParamL.Tables(0).Rows(iReg).Item("etiquetapadrao")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("modosimplificado")) Then clnpw.modosimplificado = dsParamL.Tables(0).Rows(iReg).Item("modosimplificado")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("digitarprimeiroexame")) Then clnpw.digitarprimeiroexame = dsParamL.Tables(0).Rows(iReg).Item("digitarprimeiroexame")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("imprimirliberacao")) Then clnpw.imprimirliberacao = dsParamL.Tables(0).Rows(iReg).Item("imprimirliberacao")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("mostrarcod")) Then clnpw.mostrarcod = dsParamL.Tables(0).Rows(iReg).Item("mostrarcod")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("ordemimpressaoexames")) Then clnpw.ordemimpressaoexames = dsParamL.Tables(0).Rows(iReg).Item("ordemimpressaoexames")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("saidapadrao")) Then clnpw.saidapadrao = dsParamL.Tables(0).Rows(iReg).Item("saidapadrao")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("larguracupom")) Then clnpw.larguracupom = dsParamL.Tables(0).Rows(iReg).Item("larguracupom")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("nascimento")) Then clnpw.nascimento = dsParamL.Tables(0).Rows(iReg).Item("nascimento")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("cnae")) Then clnpw.cnae = dsParamL.Tables(0).Rows(iReg).Item("cnae")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("driverpdf")) Then clnpw.driverpdf = dsParamL.Tables(0).Rows(iReg).Item("driverpdf")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("horarioentrega")) Then clnpw.horarioentrega = dsParamL.Tables(0).Rows(iReg).Item("horarioentrega")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("pastautilbackup")) Then clnpw.pastautilbackup = dsParamL.Tables(0).Rows(iReg).Item("pastautilbackup")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("pastaexportacao")) Then clnpw.pastaexportacao = dsParamL.Tables(0).Rows(iReg).Item("pastaexportacao")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("ftpserver")) Then clnpw.ftpserver = dsParamL.Tables(0).Rows(iReg).Item("ftpserver")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("usuarioftp")) Then clnpw.usuarioftp = dsParamL.Tables(0).Rows(iReg).Item("usuarioftp")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("senhaftp")) Then clnpw.senhaftp = dsParamL.Tables(0).Rows(iReg).Item("senhaftp")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linkpaginaresultados")) Then clnpw.linkpaginaresultados = dsParamL.Tables(0).Rows(iReg).Item("linkpaginaresultados")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("impcupom")) Then clnpw.impcupom = dsParamL.Tables(0).Rows(iReg).Item("impcupom")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("pastaarquivosservidor")) Then clnpw.pastaarquivosservidor = dsParamL.Tables(0).Rows(iReg).Item("pastaarquivosservidor")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("caminhoraizftp")) Then clnpw.caminhoraizftp = dsParamL.Tables(0).Rows(iReg).Item("caminhoraizftp")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("nomewebsiteresultados")) Then clnpw.nomewebsiteresultados = dsParamL.Tables(0).Rows(iReg).Item("nomewebsiteresultados")
                ' ipserverweb through pswbancoweb are copied like any other column. vConexaoWeb
                ' was built once at the start and is not rebuilt from these values during this
                ' run.
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("ipserverweb")) Then clnpw.ipserverweb = dsParamL.Tables(0).Rows(iReg).Item("ipserverweb")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("portabaseweb")) Then clnpw.portabaseweb = dsParamL.Tables(0).Rows(iReg).Item("portabaseweb")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("userbancoweb")) Then clnpw.userbancoweb = dsParamL.Tables(0).Rows(iReg).Item("userbancoweb")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("databasenameweb")) Then clnpw.databasenameweb = dsParamL.Tables(0).Rows(iReg).Item("databasenameweb")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("pswbancoweb")) Then clnpw.pswbancoweb = dsParamL.Tables(0).Rows(iReg).Item("pswbancoweb")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("validade")) Then clnpw.validade = dsParamL.Tables(0).Rows(iReg).Item("validade")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhalogo")) Then clnpw.linhalogo = dsParamL.Tables(0).Rows(iReg).Item("linhalogo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunalogo")) Then clnpw.colunalogo = dsParamL.Tables(0).Rows(iReg).Item("colunalogo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhafantasia")) Then clnpw.linhafantasia = dsParamL.Tables(0).Rows(iReg).Item("linhafantasia")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunafantasia")) Then clnpw.colunafantasia = dsParamL.Tables(0).Rows(iReg).Item("colunafantasia")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhaendereco")) Then clnpw.linhaendereco = dsParamL.Tables(0).Rows(iReg).Item("linhaendereco")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunaendereco")) Then clnpw.colunaendereco = dsParamL.Tables(0).Rows(iReg).Item("colunaendereco")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhatelefone")) Then clnpw.linhatelefone = dsParamL.Tables(0).Rows(iReg).Item("linhatelefone")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunatelefone")) Then clnpw.colunatelefone = dsParamL.Tables(0).Rows(iReg).Item("colunatelefone")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhart")) Then clnpw.linhart = dsParamL.Tables(0).Rows(iReg).Item("linhart")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunart")) Then clnpw.colunart = dsParamL.Tables(0).Rows(iReg).Item("colunart")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linharegistro")) Then clnpw.linharegistro = dsParamL.Tables(0).Rows(iReg).Item("linharegistro")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunaregistro")) Then clnpw.colunaregistro = dsParamL.Tables(0).Rows(iReg).Item("colunaregistro")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhapaciente")) Then clnpw.linhapaciente = dsParamL.Tables(0).Rows(iReg).Item("linhapaciente")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunapaciente")) Then clnpw.colunapaciente = dsParamL.Tables(0).Rows(iReg).Item("colunapaciente")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("rotulopaciente")) Then clnpw.rotulopaciente = dsParamL.Tables(0).Rows(iReg).Item("rotulopaciente")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("impfantasia")) Then clnpw.impfantasia = dsParamL.Tables(0).Rows(iReg).Item("impfantasia")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhaidade")) Then clnpw.linhaidade = dsParamL.Tables(0).Rows(iReg).Item("linhaidade")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunaidade")) Then clnpw.colunaidade = dsParamL.Tables(0).Rows(iReg).Item("colunaidade")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("rotuloidade")) Then clnpw.rotuloidade = dsParamL.Tables(0).Rows(iReg).Item("rotuloidade")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhacodigo")) Then clnpw.linhacodigo = dsParamL.Tables(0).Rows(iReg).Item("linhacodigo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunacodigo")) Then clnpw.colunacodigo = dsParamL.Tables(0).Rows(iReg).Item("colunacodigo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("rotulocodigo")) Then clnpw.rotulocodigo = dsParamL.Tables(0).Rows(iReg).Item("rotulocodigo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhamedico")) Then clnpw.linhamedico = dsParamL.Tables(0).Rows(iReg).Item("linhamedico")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunamedico")) Then clnpw.colunamedico = dsParamL.Tables(0).Rows(iReg).Item("colunamedico")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("rotulomedico")) Then clnpw.rotulomedico = dsParamL.Tables(0).Rows(iReg).Item("rotulomedico")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhasexo")) Then clnpw.linhasexo = dsParamL.Tables(0).Rows(iReg).Item("linhasexo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunasexo")) Then clnpw.colunasexo = dsParamL.Tables(0).Rows(iReg).Item("colunasexo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("rotulosexo")) Then clnpw.rotulosexo = dsParamL.Tables(0).Rows(iReg).Item("rotulosexo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhadata")) Then clnpw.linhadata = dsParamL.Tables(0).Rows(iReg).Item("linhadata")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunadata")) Then clnpw.colunadata = dsParamL.Tables(0).Rows(iReg).Item("colunadata")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("rotulodata")) Then clnpw.rotulodata = dsParamL.Tables(0).Rows(iReg).Item("rotulodata")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhaconvenio")) Then clnpw.linhaconvenio = dsParamL.Tables(0).Rows(iReg).Item("linhaconvenio")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunaconvenio")) Then clnpw.colunaconvenio = dsParamL.Tables(0).Rows(iReg).Item("colunaconvenio")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("rotuloconvenio")) Then clnpw.rotuloconvenio = dsParamL.Tables(0).Rows(iReg).Item("rotuloconvenio")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("rotulorg")) Then clnpw.rotulorg = dsParamL.Tables(0).Rows(iReg).Item("rotulorg")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("rotulomatricula")) Then clnpw.rotulomatricula = dsParamL.Tables(0).Rows(iReg).Item("rotulomatricula")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontassinatura")) Then clnpw.tamfontassinatura = dsParamL.Tables(0).Rows(iReg).Item("tamfontassinatura")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontfantasia")) Then clnpw.tamfontfantasia = dsParamL.Tables(0).Rows(iReg).Item("tamfontfantasia")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontendereco")) Then clnpw.tamfontendereco = dsParamL.Tables(0).Rows(iReg).Item("tamfontendereco")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfonttelefone")) Then clnpw.tamfonttelefone = dsParamL.Tables(0).Rows(iReg).Item("tamfonttelefone")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontrt")) Then clnpw.tamfontrt = dsParamL.Tables(0).Rows(iReg).Item("tamfontrt")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontnumreg")) Then clnpw.tamfontnumreg = dsParamL.Tables(0).Rows(iReg).Item("tamfontnumreg")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontidentificacao")) Then clnpw.tamfontidentificacao = dsParamL.Tables(0).Rows(iReg).Item("tamfontidentificacao")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhaplano")) Then clnpw.linhaplano = dsParamL.Tables(0).Rows(iReg).Item("linhaplano")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunaplano")) Then clnpw.colunaplano = dsParamL.Tables(0).Rows(iReg).Item("colunaplano")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("rotuloplano")) Then clnpw.rotuloplano = dsParamL.Tables(0).Rows(iReg).Item("rotuloplano")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhalogradouro")) Then clnpw.linhalogradouro = dsParamL.Tables(0).Rows(iReg).Item("linhalogradouro")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunalogradouro")) Then clnpw.colunalogradouro = dsParamL.Tables(0).Rows(iReg).Item("colunalogradouro")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhabairrocidadeuf")) Then clnpw.linhabairrocidadeuf = dsParamL.Tables(0).Rows(iReg).Item("linhabairrocidadeuf")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunabairrocidadeuf")) Then clnpw.colunabairrocidadeuf = dsParamL.Tables(0).Rows(iReg).Item("colunabairrocidadeuf")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhacep")) Then clnpw.linhacep = dsParamL.Tables(0).Rows(iReg).Item("linhacep")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunacep")) Then clnpw.colunacep = dsParamL.Tables(0).Rows(iReg).Item("colunacep")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhapontoref")) Then clnpw.linhapontoref = dsParamL.Tables(0).Rows(iReg).Item("linhapontoref")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunapontoref")) Then clnpw.colunapontoref = dsParamL.Tables(0).Rows(iReg).Item("colunapontoref")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhasite")) Then clnpw.linhasite = dsParamL.Tables(0).Rows(iReg).Item("linhasite")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunasite")) Then clnpw.colunasite = dsParamL.Tables(0).Rows(iReg).Item("colunasite")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhaemail")) Then clnpw.linhaemail = dsParamL.Tables(0).Rows(iReg).Item("linhaemail")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunaemail")) Then clnpw.colunaemail = dsParamL.Tables(0).Rows(iReg).Item("colunaemail")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontsite")) Then clnpw.tamfontsite = dsParamL.Tables(0).Rows(iReg).Item("tamfontsite")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontlogradouro")) Then clnpw.tamfontlogradouro = dsParamL.Tables(0).Rows(iReg).Item("tamfontlogradouro")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontbairrocidadeuf")) Then clnpw.tamfontbairrocidadeuf = dsParamL.Tables(0).Rows(iReg).Item("tamfontbairrocidadeuf")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontcep")) Then clnpw.tamfontcep = dsParamL.Tables(0).Rows(iReg).Item("tamfontcep")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontpontoref")) Then clnpw.tamfontpontoref = dsParamL.Tables(0).Rows(iReg).Item("tamfontpontoref")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontemail")) Then clnpw.tamfontemail = dsParamL.Tables(0).Rows(iReg).Item("tamfontemail")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("espacoaposcab")) Then clnpw.espacoaposcab = dsParamL.Tables(0).Rows(iReg).Item("espacoaposcab")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("qtdhistorico")) Then clnpw.qtdhistorico = dsParamL.Tables(0).Rows(iReg).Item("qtdhistorico")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("impnomeabaixologo")) Then clnpw.impnomeabaixologo = dsParamL.Tables(0).Rows(iReg).Item("impnomeabaixologo")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhacnpj")) Then clnpw.linhacnpj = dsParamL.Tables(0).Rows(iReg).Item("linhacnpj")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunacnpj")) Then clnpw.colunacnpj = dsParamL.Tables(0).Rows(iReg).Item("colunacnpj")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linharg")) Then clnpw.linharg = dsParamL.Tables(0).Rows(iReg).Item("linharg")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunarg")) Then clnpw.colunarg = dsParamL.Tables(0).Rows(iReg).Item("colunarg")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("linhamatricula")) Then clnpw.linhamatricula = dsParamL.Tables(0).Rows(iReg).Item("linhamatricula")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("colunamatricula")) Then clnpw.colunamatricula = dsParamL.Tables(0).Rows(iReg).Item("colunamatricula")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("tamfontecnpj")) Then clnpw.tamfontecnpj = dsParamL.Tables(0).Rows(iReg).Item("tamfontecnpj")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("smsorcamento")) Then clnpw.smsorcamento = dsParamL.Tables(0).Rows(iReg).Item("smsorcamento")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("smscobranca")) Then clnpw.smscobranca = dsParamL.Tables(0).Rows(iReg).Item("smscobranca")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("smsentrega")) Then clnpw.smsentrega = dsParamL.Tables(0).Rows(iReg).Item("smsentrega")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("smscoleta")) Then clnpw.smscoleta = dsParamL.Tables(0).Rows(iReg).Item("smscoleta")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("celularempresasms")) Then clnpw.celularempresasms = dsParamL.Tables(0).Rows(iReg).Item("celularempresasms")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("copiasms")) Then clnpw.copiasms = dsParamL.Tables(0).Rows(iReg).Item("copiasms")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("paginarconsultapedidos")) Then clnpw.paginarconsultapedidos = dsParamL.Tables(0).Rows(iReg).Item("paginarconsultapedidos")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("intervalosms")) Then clnpw.intervalosms = dsParamL.Tables(0).Rows(iReg).Item("intervalosms")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("metodoenviosms")) Then clnpw.metodoenviosms = dsParamL.Tables(0).Rows(iReg).Item("metodoenviosms")
                ' The SMS keys, users and stored passwords for the three services are copied here.
                ' usuariosms1 to 3 and senhausuariosms1 to 3 are the same fields UsuarioSenhaSMS
                ' reads from the local parameters.
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("chavesms1")) Then clnpw.chavesms1 = dsParamL.Tables(0).Rows(iReg).Item("chavesms1")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("chavesms2")) Then clnpw.chavesms2 = dsParamL.Tables(0).Rows(iReg).Item("chavesms2")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("chavesms3")) Then clnpw.chavesms3 = dsParamL.Tables(0).Rows(iReg).Item("chavesms3")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("usuariosms1")) Then clnpw.usuariosms1 = dsParamL.Tables(0).Rows(iReg).Item("usuariosms1")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("usuariosms2")) Then clnpw.usuariosms2 = dsParamL.Tables(0).Rows(iReg).Item("usuariosms2")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("usuariosms3")) Then clnpw.usuariosms3 = dsParamL.Tables(0).Rows(iReg).Item("usuariosms3")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("senhausuariosms1")) Then clnpw.senhausuariosms1 = dsParamL.Tables(0).Rows(iReg).Item("senhausuariosms1")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("senhausuariosms2")) Then clnpw.senhausuariosms2 = dsParamL.Tables(0).Rows(iReg).Item("senhausuariosms2")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("senhausuariosms3")) Then clnpw.senhausuariosms3 = dsParamL.Tables(0).Rows(iReg).Item("senhausuariosms3")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("portasms")) Then clnpw.portasms = dsParamL.Tables(0).Rows(iReg).Item("portasms")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("numerosmsc")) Then clnpw.numerosmsc = dsParamL.Tables(0).Rows(iReg).Item("numerosmsc")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("enviarsms")) Then clnpw.enviarsms = dsParamL.Tables(0).Rows(iReg).Item("enviarsms")
                If Not IsDBNull(dsParamL.Tables(0).Rows(iReg).Item("idadepacienteemanos")) Then clnpw.idadepacienteemanos = dsParamL.Tables(0).Rows(iReg).Item("idadepacienteemanos")

                ' Inserts web parameter row 1 when Buscar found none, otherwise updates it.
                If clnpw.NumRegistros = 0 Then
                    clnpw.Gravar()
                Else
                    clnpw.Editar()
                End If
            Next

            dsParamL.Dispose()

            strConexao = vConexaoLocal

            ' Price tables are read from the local base by idtabeladeprecos above zero, the id the
            ' insurers step wrote into each insurer.
            vNomeTabela = "tabelas de preço"
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vTabL As New clnTabeladeprecos
            Dim vTabW As New clnTabeladeprecosWeb

            'cria a tabela de tabeladeprecos na base web para a empresa
            Dim dstab As DataSet = vTabL.Pesquisar("idtabeladeprecos", ">", "0", "")

            strConexao = vConexaoWeb

            For iReg As Integer = 0 To dstab.Tables(0).Rows.Count - 1
                ' Price tables are matched on idtabeladeprecos alone; no company id is passed to
                ' Buscar or Editar.
                vTabW.Buscar("idtabeladeprecos", dstab.Tables(0).Rows(iReg).Item("idtabeladeprecos"))

                ' This step has no IsDBNull checks, so descricao and codigotiss must be filled
                ' locally for every price table.
                vTabW.idtabeladeprecos = dstab.Tables(0).Rows(iReg).Item("idtabeladeprecos")
                vTabW.descricao = dstab.Tables(0).Rows(iReg).Item("descricao")
                vTabW.codigotiss = dstab.Tables(0).Rows(iReg).Item("codigotiss")

                If vTabW.NumRegistros = 0 Then
                    vTabW.Gravar()
                Else
                    vTabW.Editar()
                End If
            Next

            dstab.Dispose()
            strConexao = vConexaoLocal

            ' Exam prices come after price tables, and each row refers to a price table and an
            ' insurer by id.
            vNomeTabela = "tabelas de preço de exames"
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vTabeL As New clnExamepreco
            Dim vTabeW As New clnExameprecoWeb

            'cria a tabela de tabeladeprecos dos exames na base web para a empresa
            Dim dstabe As DataSet = vTabeL.Pesquisar("idexamepreco", ">", "0", "")
            strConexao = vConexaoWeb

            ' The web count is read on the web connection and compared with the local one on the
            ' next line.
            Dim dstabeW As DataSet = vTabeW.Pesquisar("idexamepreco", ">", "0", "")
            ' Every local exam price row is looked up and written again on each run, whether or
            ' not the two counts match, so a price changed locally reaches the web.
            If dstabeW.Tables(0).Rows.Count <> dstabe.Tables(0).Rows.Count OrElse dstabe.Tables(0).Rows.Count > 0 Then

                ' If the local table is empty, the condition is True whenever the web count is not
                ' zero, yet the loop runs zero times. With 0 local and 5 web rows, nothing is
                ' written.
                For iReg As Integer = 0 To dstabe.Tables(0).Rows.Count - 1
                    vTabeW.Buscar("idexamepreco", dstabe.Tables(0).Rows(iReg).Item("idexamepreco"))

                    ' idexamepreco is set unconditionally and matches the Buscar key, so the row
                    ' written carries the id it was looked up by.
                    vTabeW.idexamepreco = dstabe.Tables(0).Rows(iReg).Item("idexamepreco")
                    If Not IsDBNull(dstabe.Tables(0).Rows(iReg).Item("idexame")) Then vTabeW.idexame = dstabe.Tables(0).Rows(iReg).Item("idexame")
                    If Not IsDBNull(dstabe.Tables(0).Rows(iReg).Item("idtabeladeprecos")) Then vTabeW.idtabeladeprecos = dstabe.Tables(0).Rows(iReg).Item("idtabeladeprecos")
                    ' idconvenio ties an exam price to an insurer that was written to the web
                    ' earlier in this run.
                    If Not IsDBNull(dstabe.Tables(0).Rows(iReg).Item("idconvenio")) Then vTabeW.idconvenio = dstabe.Tables(0).Rows(iReg).Item("idconvenio")
                    If Not IsDBNull(dstabe.Tables(0).Rows(iReg).Item("iniciovigencia")) Then vTabeW.iniciovigencia = dstabe.Tables(0).Rows(iReg).Item("iniciovigencia")
                    If Not IsDBNull(dstabe.Tables(0).Rows(iReg).Item("finalvigencia")) Then vTabeW.finalvigencia = dstabe.Tables(0).Rows(iReg).Item("finalvigencia")
                    ' qtdch and valorreal are copied without a null check, unlike the fields
                    ' above. Every local exam price therefore needs both filled.
                    vTabeW.qtdch = dstabe.Tables(0).Rows(iReg).Item("qtdch")
                    vTabeW.valorreal = dstabe.Tables(0).Rows(iReg).Item("valorreal")

                    If vTabeW.NumRegistros = 0 Then
                        ' Only this step passes an argument, False, to Gravar and Editar; every
                        ' other web object is called without one.
                        vTabeW.Gravar(False)
                    Else
                        vTabeW.Editar(False)
                    End If
                Next
            End If
            dstabeW.Dispose()
            dstabe.Dispose()
            strConexao = vConexaoLocal

            ' Per-insurer exam prices come last among the price tables, since each row refers both
            ' to an exam price and to an insurer.
            vNomeTabela = "tabela de preços dos exames por convênio"
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vcE As New clnConveioexamepreco
            Dim vcEW As New clnConveioexameprecoWeb

            'cria a tabela de tabelaprecoexames por convênio na base web para a empresa
            Dim dsCE As DataSet = vcE.Pesquisar("idconveioexamepreco", ">", "0", "")

            strConexao = vConexaoWeb

            For iReg As Integer = 0 To dsCE.Tables(0).Rows.Count - 1
                ' Per-insurer exam prices are copied in full on every run, with no count check.
                ' Null columns leave the reused vcEW property unchanged.
                vcEW.Buscar("idconveioexamepreco", dsCE.Tables(0).Rows(iReg).Item("idconveioexamepreco"))

                ' The id is set without a null check. It is the same value Buscar was just called
                ' with.
                vcEW.idconveioexamepreco = dsCE.Tables(0).Rows(iReg).Item("idconveioexamepreco")
                If Not IsDBNull(dsCE.Tables(0).Rows(iReg).Item("idconvenio")) Then vcEW.idconvenio = dsCE.Tables(0).Rows(iReg).Item("idconvenio")
                ' idexamepreco and idconvenio point at rows that the exam price and insurer steps
                ' wrote earlier in this run.
                If Not IsDBNull(dsCE.Tables(0).Rows(iReg).Item("idexamepreco")) Then vcEW.idexamepreco = dsCE.Tables(0).Rows(iReg).Item("idexamepreco")
                If Not IsDBNull(dsCE.Tables(0).Rows(iReg).Item("codigonoconvenio")) Then vcEW.codigonoconvenio = dsCE.Tables(0).Rows(iReg).Item("codigonoconvenio")
                If Not IsDBNull(dsCE.Tables(0).Rows(iReg).Item("necessitaautorizacao")) Then vcEW.necessitaautorizacao = dsCE.Tables(0).Rows(iReg).Item("necessitaautorizacao")
                If Not IsDBNull(dsCE.Tables(0).Rows(iReg).Item("naocobre")) Then vcEW.naocobre = dsCE.Tables(0).Rows(iReg).Item("naocobre")

                If vcEW.NumRegistros = 0 Then
                    vcEW.Gravar()
                Else
                    vcEW.Editar()
                End If
            Next

            dsCE.Dispose()
            strConexao = vConexaoLocal

            ' Medicines do not depend on any other table copied here, so their place in the order
            ' is not tied to the earlier steps.
            vNomeTabela = "tabela de medicamentos"
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vMedL As New clnMedicamentos
            Dim vMedW As New clnMedicamentosWeb

            'cria a tabela de Medicamentos na base web para a empresa
            Dim dsMed As DataSet = vMedL.Pesquisar("idmedicamento", ">", "0", "")
            strConexao = vConexaoWeb

            ' The web medicine count is read after the switch, on the web connection.
            Dim dsMedW As DataSet = vMedW.Pesquisar("idmedicamento", ">", "0", "")
            ' Medicines follow the same rule as exam prices. Every local row is inserted or
            ' edited on each run, whether or not the local and web counts differ.
            If dsMed.Tables(0).Rows.Count <> dsMedW.Tables(0).Rows.Count OrElse dsMed.Tables(0).Rows.Count > 0 Then

                ' As with exam prices, an empty local table means the loop body never runs, even
                ' when the condition is True.
                For iReg As Integer = 0 To dsMed.Tables(0).Rows.Count - 1
                    vMedW.Buscar("idmedicamento", dsMed.Tables(0).Rows(iReg).Item("idmedicamento"))

                    ' idmedicamento is assigned without a null check. Every other medicine column
                    ' is copied only when it is not null.
                    vMedW.idmedicamento = dsMed.Tables(0).Rows(iReg).Item("idmedicamento")
                    If Not IsDBNull(dsMed.Tables(0).Rows(iReg).Item("descricao")) Then vMedW.descricao = dsMed.Tables(0).Rows(iReg).Item("descricao")
                    If Not IsDBNull(dsMed.Tables(0).Rows(iReg).Item("laboratorio")) Then vMedW.laboratorio = dsMed.Tables(0).Rows(iReg).Item("laboratorio")
                    If Not IsDBNull(dsMed.Tables(0).Rows(iReg).Item("codigotiss")) Then vMedW.codigotiss = dsMed.Tables(0).Rows(iReg).Item("codigotiss")
                    If Not IsDBNull(dsMed.Tables(0).Rows(iReg).Item("apresentacao")) Then vMedW.apresentacao = dsMed.Tables(0).Rows(iReg).Item("apresentacao")
                    If Not IsDBNull(dsMed.Tables(0).Rows(iReg).Item("codaxmed")) Then vMedW.codaxmed = dsMed.Tables(0).Rows(iReg).Item("codaxmed")
                    If Not IsDBNull(dsMed.Tables(0).Rows(iReg).Item("codauxlab")) Then vMedW.codauxlab = dsMed.Tables(0).Rows(iReg).Item("codauxlab")
                    If Not IsDBNull(dsMed.Tables(0).Rows(iReg).Item("codauxapr")) Then vMedW.codauxapr = dsMed.Tables(0).Rows(iReg).Item("codauxapr")
                    If Not IsDBNull(dsMed.Tables(0).Rows(iReg).Item("tipo")) Then vMedW.tipo = dsMed.Tables(0).Rows(iReg).Item("tipo")
                    If Not IsDBNull(dsMed.Tables(0).Rows(iReg).Item("interferencia")) Then vMedW.interferencia = dsMed.Tables(0).Rows(iReg).Item("interferencia")

                    If vMedW.NumRegistros = 0 Then
                        vMedW.Gravar()
                    Else
                        vMedW.Editar()
                    End If
                Next
            End If
            dsMed.Dispose()
            dsMedW.Dispose()

            strConexao = vConexaoLocal

            ' Label layouts are the last table copied.
            vNomeTabela = "tabela de etiquetas"
            lbltabela.Text = vNomeTabela
            lbltabela.Refresh()

            Dim vEtqL As New clnEtiquetas
            Dim vEtqW As New clnEtiquetasWeb

            'cria a tabela de etiquetas na base web para a empresa
            Dim dsEtq As DataSet = vEtqL.Pesquisar("idetiqueta", ">", "0", "")
            strConexao = vConexaoWeb

            For iReg As Integer = 0 To dsEtq.Tables(0).Rows.Count - 1
                ' Label layouts are matched on idetiqueta and always copied in full.
                vEtqW.Buscar("idetiqueta", dsEtq.Tables(0).Rows(iReg).Item("idetiqueta"))

                vEtqW.idetiqueta = dsEtq.Tables(0).Rows(iReg).Item("idetiqueta")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("idetiqueta")) Then vEtqW.idetiqueta = dsEtq.Tables(0).Rows(iReg).Item("idetiqueta")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("descricao")) Then vEtqW.descricao = dsEtq.Tables(0).Rows(iReg).Item("descricao")
                ' Margins, distances, sizes and the c, nf, tf and bf columns are copied one by
                ' one. A null leaves the reused vEtqW property as it stood.
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("margemsuperior")) Then vEtqW.margemsuperior = dsEtq.Tables(0).Rows(iReg).Item("margemsuperior")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("margemlateral")) Then vEtqW.margemlateral = dsEtq.Tables(0).Rows(iReg).Item("margemlateral")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("distanciavertical")) Then vEtqW.distanciavertical = dsEtq.Tables(0).Rows(iReg).Item("distanciavertical")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("distanciahorizontal")) Then vEtqW.distanciahorizontal = dsEtq.Tables(0).Rows(iReg).Item("distanciahorizontal")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("alturadaetiqueta")) Then vEtqW.alturadaetiqueta = dsEtq.Tables(0).Rows(iReg).Item("alturadaetiqueta")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("larguradaetiqueta")) Then vEtqW.larguradaetiqueta = dsEtq.Tables(0).Rows(iReg).Item("larguradaetiqueta")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("alturacb")) Then vEtqW.alturacb = dsEtq.Tables(0).Rows(iReg).Item("alturacb")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("larguracb")) Then vEtqW.larguracb = dsEtq.Tables(0).Rows(iReg).Item("larguracb")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("etiquetaporlinha")) Then vEtqW.etiquetaporlinha = dsEtq.Tables(0).Rows(iReg).Item("etiquetaporlinha")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("linhasporpagina")) Then vEtqW.linhasporpagina = dsEtq.Tables(0).Rows(iReg).Item("linhasporpagina")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("c1")) Then vEtqW.c1 = dsEtq.Tables(0).Rows(iReg).Item("c1")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("c2")) Then vEtqW.c2 = dsEtq.Tables(0).Rows(iReg).Item("c2")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("c3")) Then vEtqW.c3 = dsEtq.Tables(0).Rows(iReg).Item("c3")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("c4")) Then vEtqW.c4 = dsEtq.Tables(0).Rows(iReg).Item("c4")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("uso")) Then vEtqW.uso = dsEtq.Tables(0).Rows(iReg).Item("uso")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("alturapapel")) Then vEtqW.alturapapel = dsEtq.Tables(0).Rows(iReg).Item("alturapapel")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("largurapapel")) Then vEtqW.largurapapel = dsEtq.Tables(0).Rows(iReg).Item("largurapapel")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("c5")) Then vEtqW.c5 = dsEtq.Tables(0).Rows(iReg).Item("c5")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("c6")) Then vEtqW.c6 = dsEtq.Tables(0).Rows(iReg).Item("c6")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("nf1")) Then vEtqW.nf1 = dsEtq.Tables(0).Rows(iReg).Item("nf1")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("nf2")) Then vEtqW.nf2 = dsEtq.Tables(0).Rows(iReg).Item("nf2")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("nf3")) Then vEtqW.nf3 = dsEtq.Tables(0).Rows(iReg).Item("nf3")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("nf4")) Then vEtqW.nf4 = dsEtq.Tables(0).Rows(iReg).Item("nf4")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("nf5")) Then vEtqW.nf5 = dsEtq.Tables(0).Rows(iReg).Item("nf5")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("nf6")) Then vEtqW.nf6 = dsEtq.Tables(0).Rows(iReg).Item("nf6")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("tf1")) Then vEtqW.tf1 = dsEtq.Tables(0).Rows(iReg).Item("tf1")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("tf2")) Then vEtqW.tf2 = dsEtq.Tables(0).Rows(iReg).Item("tf2")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("tf3")) Then vEtqW.tf3 = dsEtq.Tables(0).Rows(iReg).Item("tf3")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("tf4")) Then vEtqW.tf4 = dsEtq.Tables(0).Rows(iReg).Item("tf4")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("tf5")) Then vEtqW.tf5 = dsEtq.Tables(0).Rows(iReg).Item("tf5")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("tf6")) Then vEtqW.tf6 = dsEtq.Tables(0).Rows(iReg).Item("tf6")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("bf1")) Then vEtqW.bf1 = dsEtq.Tables(0).Rows(iReg).Item("bf1")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("bf2")) Then vEtqW.bf2 = dsEtq.Tables(0).Rows(iReg).Item("bf2")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("bf3")) Then vEtqW.bf3 = dsEtq.Tables(0).Rows(iReg).Item("bf3")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("bf4")) Then vEtqW.bf4 = dsEtq.Tables(0).Rows(iReg).Item("bf4")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("bf5")) Then vEtqW.bf5 = dsEtq.Tables(0).Rows(iReg).Item("bf5")
                If Not IsDBNull(dsEtq.Tables(0).Rows(iReg).Item("bf6")) Then vEtqW.bf6 = dsEtq.Tables(0).Rows(iReg).Item("bf6")

                If vEtqW.NumRegistros = 0 Then
                    vEtqW.Gravar()
                Else
                    vEtqW.Editar()
                End If
            Next

            ' lbltabela is not cleared here. After a success it still shows "tabela de etiquetas",
            ' and after a failure it shows the step that failed.
            dsEtq.Dispose()

            ' The last step returns to the local string itself. The reset after the Try block
            ' covers the path where an exception skipped this line.
            strConexao = vConexaoLocal

        Catch ex As Exception
            ' Chr(13) puts the exception message on its own line below the table name. The box is
            ' modal, so the function waits here until the user closes it.
            MsgBox("Erro atualizando " & vNomeTabela & " na internet: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, "Atualiza Tabelas Web")
            ' After a failure the caller gets False. strConexao is still set back to the local
            ' string below, so later code does not run against the web base.
            atualizaTabelasWeb = False
        End Try

        '******VOLTA A CONEXÃO PARA LOCAL
        strConexao = vConexaoLocal

    End Function

End Module
