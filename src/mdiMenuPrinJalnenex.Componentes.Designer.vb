Partial Class mdiMenuPrinJalnenex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMenuPrinJalnenex))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.pedidosMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.statusMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrçamentosDeExamesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportaçãoDePedidosJalnenexMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaçãoDePedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.MudarDeUsuárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.resultadosMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DigitaçãoDeResultadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.impressaoExameMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonitoramentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisponibilizarNaInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarXMLLaboratorioApoioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarPedidosParaLaboratórioDeApoioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cadastrosMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.clientesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.fornecedoresMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.requisitantesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.instituicoesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstituiçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LaboratóriosDeApoioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinanceiroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaixaDiárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AberturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FechamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimentaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FaturasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContasAReceberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContasAPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReciboAvulsoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatóriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidosDeExamesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelasDoSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelaDePreçosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeraArquivosXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MetodologiasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MateriaisParaColetaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExamesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextosCodificadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AparelhosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PostosDeColetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CoeficientesDeHonoráriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConselhosDeClasseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContasCorrentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanoDeContasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BancosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EspécieDeRecebíveisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.UnidadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MunicípiosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogradourosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CEPsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeriadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RamosDeAtuaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.CBOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrupoCBOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelaDePreçosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedicamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmpregadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MateriaisEspeciaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GruposDeExamesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelasMóduloVeterinárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EspéciesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RaçasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelaDeIntegraçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastroDeRelatóriosEstatísticosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManutençãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParâmetrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControleDeAcessoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastroDeTelasDoSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GruposDeUsuáriosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuáriosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RotinasEspeciaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaçãoDeArquivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtualizarVersãoDoBancoDeDadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarDadosDeAcessoAoServidorDeDadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.rmvAlinhamentoCentro = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApagarDadosDeAuditorialogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestaurarCópiaDeSegurançaCuidadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CópiaDeSegurançaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolicitaçãoDeSuporteAjudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolicitarChaveLicençaDeUsoDoSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChecarAtualizaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastroDeEtiquetasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistrarOSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtualizarTabelasNaInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VídeosTutoriaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotasDeVersãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualDoSistemaPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMnu = New System.Windows.Forms.ToolStrip()
        Me.btnPedidosMenu = New System.Windows.Forms.ToolStripButton()
        Me.btnStatusMenu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.btnOrcamentosMenu = New System.Windows.Forms.ToolStripButton()
        Me.btnEntregaMenu = New System.Windows.Forms.ToolStripButton()
        Me.btnImpressaoExamesMenu = New System.Windows.Forms.ToolStripButton()
        Me.btnSMS = New System.Windows.Forms.ToolStripButton()
        Me.tsbImportacao = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnClientesMenu = New System.Windows.Forms.ToolStripButton()
        Me.btnFornecedores = New System.Windows.Forms.ToolStripButton()
        Me.btnRequisitantes = New System.Windows.Forms.ToolStripButton()
        Me.btnInstituicoes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCaixa = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLogOffMenu = New System.Windows.Forms.ToolStripButton()
        Me.btnSairMenu = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsStLUsuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsStLWin = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsStLServers = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsStLVersao = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsStLData = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsStLQtdLicencas = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsStLEmUso = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tstCaixa = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.InserirDataHorárioDeColetaEmTodosOsLeuatesCuidadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip.SuspendLayout()
        Me.toolStripMnu.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        resources.ApplyResources(Me.MenuStrip, "MenuStrip")
        Me.MenuStrip.BackColor = System.Drawing.Color.CornflowerBlue
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.resultadosMenu, Me.cadastrosMenu, Me.FinanceiroToolStripMenuItem, Me.RelatóriosToolStripMenuItem, Me.TabelasToolStripMenuItem, Me.ManutençãoToolStripMenuItem, Me.WindowsMenu, Me.ViewMenu, Me.HelpMenu})
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.ToolTip.SetToolTip(Me.MenuStrip, resources.GetString("MenuStrip.ToolTip"))
        '
        'FileMenu
        '
        resources.ApplyResources(Me.FileMenu, "FileMenu")
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pedidosMenu, Me.statusMenu, Me.OrçamentosDeExamesToolStripMenuItem, Me.ToolStripSeparator5, Me.ImportaçãoDePedidosJalnenexMonitorToolStripMenuItem, Me.ImportaçãoDePedidosToolStripMenuItem, Me.ToolStripSeparator12, Me.MudarDeUsuárioToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileMenu.Name = "FileMenu"
        '
        'pedidosMenu
        '
        resources.ApplyResources(Me.pedidosMenu, "pedidosMenu")
        Me.pedidosMenu.Name = "pedidosMenu"
        '
        'statusMenu
        '
        resources.ApplyResources(Me.statusMenu, "statusMenu")
        Me.statusMenu.Name = "statusMenu"
        '
        'OrçamentosDeExamesToolStripMenuItem
        '
        resources.ApplyResources(Me.OrçamentosDeExamesToolStripMenuItem, "OrçamentosDeExamesToolStripMenuItem")
        Me.OrçamentosDeExamesToolStripMenuItem.Name = "OrçamentosDeExamesToolStripMenuItem"
        '
        'ToolStripSeparator5
        '
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ImportaçãoDePedidosJalnenexMonitorToolStripMenuItem
        '
        resources.ApplyResources(Me.ImportaçãoDePedidosJalnenexMonitorToolStripMenuItem, "ImportaçãoDePedidosJalnenexMonitorToolStripMenuItem")
        Me.ImportaçãoDePedidosJalnenexMonitorToolStripMenuItem.Name = "ImportaçãoDePedidosJalnenexMonitorToolStripMenuItem"
        '
        'ImportaçãoDePedidosToolStripMenuItem
        '
        resources.ApplyResources(Me.ImportaçãoDePedidosToolStripMenuItem, "ImportaçãoDePedidosToolStripMenuItem")
        Me.ImportaçãoDePedidosToolStripMenuItem.Name = "ImportaçãoDePedidosToolStripMenuItem"
        '
        'ToolStripSeparator12
        '
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'MudarDeUsuárioToolStripMenuItem
        '
        resources.ApplyResources(Me.MudarDeUsuárioToolStripMenuItem, "MudarDeUsuárioToolStripMenuItem")
        Me.MudarDeUsuárioToolStripMenuItem.Name = "MudarDeUsuárioToolStripMenuItem"
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'resultadosMenu
        '
        resources.ApplyResources(Me.resultadosMenu, "resultadosMenu")
        Me.resultadosMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DigitaçãoDeResultadosToolStripMenuItem, Me.impressaoExameMenu, Me.MonitoramentoToolStripMenuItem, Me.DisponibilizarNaInternetToolStripMenuItem, Me.ImportarXMLLaboratorioApoioToolStripMenuItem, Me.ExportarPedidosParaLaboratórioDeApoioToolStripMenuItem})
        Me.resultadosMenu.Name = "resultadosMenu"
        '
        'DigitaçãoDeResultadosToolStripMenuItem
        '
        resources.ApplyResources(Me.DigitaçãoDeResultadosToolStripMenuItem, "DigitaçãoDeResultadosToolStripMenuItem")
        Me.DigitaçãoDeResultadosToolStripMenuItem.Name = "DigitaçãoDeResultadosToolStripMenuItem"
        '
        'impressaoExameMenu
        '
        resources.ApplyResources(Me.impressaoExameMenu, "impressaoExameMenu")
        Me.impressaoExameMenu.Name = "impressaoExameMenu"
        '
        'MonitoramentoToolStripMenuItem
        '
        resources.ApplyResources(Me.MonitoramentoToolStripMenuItem, "MonitoramentoToolStripMenuItem")
        Me.MonitoramentoToolStripMenuItem.Name = "MonitoramentoToolStripMenuItem"
        '
        'DisponibilizarNaInternetToolStripMenuItem
        '
        resources.ApplyResources(Me.DisponibilizarNaInternetToolStripMenuItem, "DisponibilizarNaInternetToolStripMenuItem")
        Me.DisponibilizarNaInternetToolStripMenuItem.Name = "DisponibilizarNaInternetToolStripMenuItem"
        '
        'ImportarXMLLaboratorioApoioToolStripMenuItem
        '
        resources.ApplyResources(Me.ImportarXMLLaboratorioApoioToolStripMenuItem, "ImportarXMLLaboratorioApoioToolStripMenuItem")
        Me.ImportarXMLLaboratorioApoioToolStripMenuItem.Name = "ImportarXMLLaboratorioApoioToolStripMenuItem"
        '
        'ExportarPedidosParaLaboratórioDeApoioToolStripMenuItem
        '
        resources.ApplyResources(Me.ExportarPedidosParaLaboratórioDeApoioToolStripMenuItem, "ExportarPedidosParaLaboratórioDeApoioToolStripMenuItem")
        Me.ExportarPedidosParaLaboratórioDeApoioToolStripMenuItem.Name = "ExportarPedidosParaLaboratórioDeApoioToolStripMenuItem"
        '
        'cadastrosMenu
        '
        resources.ApplyResources(Me.cadastrosMenu, "cadastrosMenu")
        Me.cadastrosMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.clientesMenu, Me.fornecedoresMenu, Me.requisitantesMenu, Me.instituicoesMenu, Me.InstituiçõesToolStripMenuItem, Me.LaboratóriosDeApoioToolStripMenuItem})
        Me.cadastrosMenu.Name = "cadastrosMenu"
        '
        'clientesMenu
        '
        resources.ApplyResources(Me.clientesMenu, "clientesMenu")
        Me.clientesMenu.Name = "clientesMenu"
        '
        'fornecedoresMenu
        '
        resources.ApplyResources(Me.fornecedoresMenu, "fornecedoresMenu")
        Me.fornecedoresMenu.Name = "fornecedoresMenu"
        '
        'requisitantesMenu
        '
        resources.ApplyResources(Me.requisitantesMenu, "requisitantesMenu")
        Me.requisitantesMenu.Name = "requisitantesMenu"
        '
        'instituicoesMenu
        '
        resources.ApplyResources(Me.instituicoesMenu, "instituicoesMenu")
        Me.instituicoesMenu.Name = "instituicoesMenu"
        '
        'InstituiçõesToolStripMenuItem
        '
        resources.ApplyResources(Me.InstituiçõesToolStripMenuItem, "InstituiçõesToolStripMenuItem")
        Me.InstituiçõesToolStripMenuItem.Name = "InstituiçõesToolStripMenuItem"
        '
        'LaboratóriosDeApoioToolStripMenuItem
        '
        resources.ApplyResources(Me.LaboratóriosDeApoioToolStripMenuItem, "LaboratóriosDeApoioToolStripMenuItem")
        Me.LaboratóriosDeApoioToolStripMenuItem.Name = "LaboratóriosDeApoioToolStripMenuItem"
        '
        'FinanceiroToolStripMenuItem
        '
        resources.ApplyResources(Me.FinanceiroToolStripMenuItem, "FinanceiroToolStripMenuItem")
        Me.FinanceiroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CaixaDiárioToolStripMenuItem, Me.FaturasToolStripMenuItem, Me.ContasAReceberToolStripMenuItem, Me.ContasAPagarToolStripMenuItem, Me.ReciboAvulsoToolStripMenuItem})
        Me.FinanceiroToolStripMenuItem.Name = "FinanceiroToolStripMenuItem"
        '
        'CaixaDiárioToolStripMenuItem
        '
        resources.ApplyResources(Me.CaixaDiárioToolStripMenuItem, "CaixaDiárioToolStripMenuItem")
        Me.CaixaDiárioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AberturaToolStripMenuItem, Me.FechamentoToolStripMenuItem, Me.MovimentaçãoToolStripMenuItem})
        Me.CaixaDiárioToolStripMenuItem.Name = "CaixaDiárioToolStripMenuItem"
        '
        'AberturaToolStripMenuItem
        '
        resources.ApplyResources(Me.AberturaToolStripMenuItem, "AberturaToolStripMenuItem")
        Me.AberturaToolStripMenuItem.Name = "AberturaToolStripMenuItem"
        '
        'FechamentoToolStripMenuItem
        '
        resources.ApplyResources(Me.FechamentoToolStripMenuItem, "FechamentoToolStripMenuItem")
        Me.FechamentoToolStripMenuItem.Name = "FechamentoToolStripMenuItem"
        '
        'MovimentaçãoToolStripMenuItem
        '
        resources.ApplyResources(Me.MovimentaçãoToolStripMenuItem, "MovimentaçãoToolStripMenuItem")
        Me.MovimentaçãoToolStripMenuItem.Name = "MovimentaçãoToolStripMenuItem"
        '
        'FaturasToolStripMenuItem
        '
        resources.ApplyResources(Me.FaturasToolStripMenuItem, "FaturasToolStripMenuItem")
        Me.FaturasToolStripMenuItem.Name = "FaturasToolStripMenuItem"
        '
        'ContasAReceberToolStripMenuItem
        '
        resources.ApplyResources(Me.ContasAReceberToolStripMenuItem, "ContasAReceberToolStripMenuItem")
        Me.ContasAReceberToolStripMenuItem.Name = "ContasAReceberToolStripMenuItem"
        '
        'ContasAPagarToolStripMenuItem
        '
        resources.ApplyResources(Me.ContasAPagarToolStripMenuItem, "ContasAPagarToolStripMenuItem")
        Me.ContasAPagarToolStripMenuItem.Name = "ContasAPagarToolStripMenuItem"
        '
        'ReciboAvulsoToolStripMenuItem
        '
        resources.ApplyResources(Me.ReciboAvulsoToolStripMenuItem, "ReciboAvulsoToolStripMenuItem")
        Me.ReciboAvulsoToolStripMenuItem.Name = "ReciboAvulsoToolStripMenuItem"
        '
        'RelatóriosToolStripMenuItem
        '
        resources.ApplyResources(Me.RelatóriosToolStripMenuItem, "RelatóriosToolStripMenuItem")
        Me.RelatóriosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem, Me.PedidosDeExamesToolStripMenuItem, Me.TabelasDoSistemaToolStripMenuItem, Me.TabelaDePreçosToolStripMenuItem1, Me.GeraArquivosXMLToolStripMenuItem})
        Me.RelatóriosToolStripMenuItem.Name = "RelatóriosToolStripMenuItem"
        '
        'ClientesToolStripMenuItem
        '
        resources.ApplyResources(Me.ClientesToolStripMenuItem, "ClientesToolStripMenuItem")
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        '
        'PedidosDeExamesToolStripMenuItem
        '
        resources.ApplyResources(Me.PedidosDeExamesToolStripMenuItem, "PedidosDeExamesToolStripMenuItem")
        Me.PedidosDeExamesToolStripMenuItem.Name = "PedidosDeExamesToolStripMenuItem"
        '
        'TabelasDoSistemaToolStripMenuItem
        '
        resources.ApplyResources(Me.TabelasDoSistemaToolStripMenuItem, "TabelasDoSistemaToolStripMenuItem")
        Me.TabelasDoSistemaToolStripMenuItem.Name = "TabelasDoSistemaToolStripMenuItem"
        '
        'TabelaDePreçosToolStripMenuItem1
        '
        resources.ApplyResources(Me.TabelaDePreçosToolStripMenuItem1, "TabelaDePreçosToolStripMenuItem1")
        Me.TabelaDePreçosToolStripMenuItem1.Name = "TabelaDePreçosToolStripMenuItem1"
        '
        'GeraArquivosXMLToolStripMenuItem
        '
        resources.ApplyResources(Me.GeraArquivosXMLToolStripMenuItem, "GeraArquivosXMLToolStripMenuItem")
        Me.GeraArquivosXMLToolStripMenuItem.Name = "GeraArquivosXMLToolStripMenuItem"
        '
        'TabelasToolStripMenuItem
        '
        resources.ApplyResources(Me.TabelasToolStripMenuItem, "TabelasToolStripMenuItem")
        Me.TabelasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeçõesToolStripMenuItem, Me.MetodologiasToolStripMenuItem, Me.MateriaisParaColetaToolStripMenuItem, Me.ExamesToolStripMenuItem, Me.TextosCodificadosToolStripMenuItem, Me.AparelhosToolStripMenuItem, Me.ToolStripSeparator9, Me.PostosDeColetasToolStripMenuItem, Me.ToolStripSeparator4, Me.CoeficientesDeHonoráriosToolStripMenuItem, Me.ConselhosDeClasseToolStripMenuItem, Me.ToolStripSeparator7, Me.ContasCorrentesToolStripMenuItem, Me.PlanoDeContasToolStripMenuItem, Me.BancosToolStripMenuItem, Me.EspécieDeRecebíveisToolStripMenuItem, Me.ToolStripSeparator6, Me.UnidadesToolStripMenuItem, Me.MunicípiosToolStripMenuItem, Me.LogradourosToolStripMenuItem, Me.CEPsToolStripMenuItem, Me.FeriadosToolStripMenuItem, Me.RamosDeAtuaçãoToolStripMenuItem, Me.ToolStripSeparator10, Me.CBOSToolStripMenuItem, Me.GrupoCBOToolStripMenuItem, Me.TabelaDePreçosToolStripMenuItem, Me.MedicamentosToolStripMenuItem, Me.EmpregadosToolStripMenuItem, Me.MateriaisEspeciaisToolStripMenuItem, Me.GruposDeExamesToolStripMenuItem, Me.TabelasMóduloVeterinárioToolStripMenuItem, Me.TabelaDeIntegraçãoToolStripMenuItem, Me.CadastroDeRelatóriosEstatísticosToolStripMenuItem})
        Me.TabelasToolStripMenuItem.Name = "TabelasToolStripMenuItem"
        '
        'SeçõesToolStripMenuItem
        '
        resources.ApplyResources(Me.SeçõesToolStripMenuItem, "SeçõesToolStripMenuItem")
        Me.SeçõesToolStripMenuItem.Name = "SeçõesToolStripMenuItem"
        '
        'MetodologiasToolStripMenuItem
        '
        resources.ApplyResources(Me.MetodologiasToolStripMenuItem, "MetodologiasToolStripMenuItem")
        Me.MetodologiasToolStripMenuItem.Name = "MetodologiasToolStripMenuItem"
        '
        'MateriaisParaColetaToolStripMenuItem
        '
        resources.ApplyResources(Me.MateriaisParaColetaToolStripMenuItem, "MateriaisParaColetaToolStripMenuItem")
        Me.MateriaisParaColetaToolStripMenuItem.Name = "MateriaisParaColetaToolStripMenuItem"
        '
        'ExamesToolStripMenuItem
        '
        resources.ApplyResources(Me.ExamesToolStripMenuItem, "ExamesToolStripMenuItem")
        Me.ExamesToolStripMenuItem.Name = "ExamesToolStripMenuItem"
        '
        'TextosCodificadosToolStripMenuItem
        '
        resources.ApplyResources(Me.TextosCodificadosToolStripMenuItem, "TextosCodificadosToolStripMenuItem")
        Me.TextosCodificadosToolStripMenuItem.Name = "TextosCodificadosToolStripMenuItem"
        '
        'AparelhosToolStripMenuItem
        '
        resources.ApplyResources(Me.AparelhosToolStripMenuItem, "AparelhosToolStripMenuItem")
        Me.AparelhosToolStripMenuItem.Name = "AparelhosToolStripMenuItem"
        '
        'ToolStripSeparator9
        '
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'PostosDeColetasToolStripMenuItem
        '
        resources.ApplyResources(Me.PostosDeColetasToolStripMenuItem, "PostosDeColetasToolStripMenuItem")
        Me.PostosDeColetasToolStripMenuItem.Name = "PostosDeColetasToolStripMenuItem"
        '
        'ToolStripSeparator4
        '
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'CoeficientesDeHonoráriosToolStripMenuItem
        '
        resources.ApplyResources(Me.CoeficientesDeHonoráriosToolStripMenuItem, "CoeficientesDeHonoráriosToolStripMenuItem")
        Me.CoeficientesDeHonoráriosToolStripMenuItem.Name = "CoeficientesDeHonoráriosToolStripMenuItem"
        '
        'ConselhosDeClasseToolStripMenuItem
        '
        resources.ApplyResources(Me.ConselhosDeClasseToolStripMenuItem, "ConselhosDeClasseToolStripMenuItem")
        Me.ConselhosDeClasseToolStripMenuItem.Name = "ConselhosDeClasseToolStripMenuItem"
        '
        'ToolStripSeparator7
        '
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ContasCorrentesToolStripMenuItem
        '
        resources.ApplyResources(Me.ContasCorrentesToolStripMenuItem, "ContasCorrentesToolStripMenuItem")
        Me.ContasCorrentesToolStripMenuItem.Name = "ContasCorrentesToolStripMenuItem"
        '
        'PlanoDeContasToolStripMenuItem
        '
        resources.ApplyResources(Me.PlanoDeContasToolStripMenuItem, "PlanoDeContasToolStripMenuItem")
        Me.PlanoDeContasToolStripMenuItem.Name = "PlanoDeContasToolStripMenuItem"
        '
        'BancosToolStripMenuItem
        '
        resources.ApplyResources(Me.BancosToolStripMenuItem, "BancosToolStripMenuItem")
        Me.BancosToolStripMenuItem.Name = "BancosToolStripMenuItem"
        '
        'EspécieDeRecebíveisToolStripMenuItem
        '
        resources.ApplyResources(Me.EspécieDeRecebíveisToolStripMenuItem, "EspécieDeRecebíveisToolStripMenuItem")
        Me.EspécieDeRecebíveisToolStripMenuItem.Name = "EspécieDeRecebíveisToolStripMenuItem"
        '
        'ToolStripSeparator6
        '
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'UnidadesToolStripMenuItem
        '
        resources.ApplyResources(Me.UnidadesToolStripMenuItem, "UnidadesToolStripMenuItem")
        Me.UnidadesToolStripMenuItem.Name = "UnidadesToolStripMenuItem"
        '
        'MunicípiosToolStripMenuItem
        '
        resources.ApplyResources(Me.MunicípiosToolStripMenuItem, "MunicípiosToolStripMenuItem")
        Me.MunicípiosToolStripMenuItem.Name = "MunicípiosToolStripMenuItem"
        '
        'LogradourosToolStripMenuItem
        '
        resources.ApplyResources(Me.LogradourosToolStripMenuItem, "LogradourosToolStripMenuItem")
        Me.LogradourosToolStripMenuItem.Name = "LogradourosToolStripMenuItem"
        '
        'CEPsToolStripMenuItem
        '
        resources.ApplyResources(Me.CEPsToolStripMenuItem, "CEPsToolStripMenuItem")
        Me.CEPsToolStripMenuItem.Name = "CEPsToolStripMenuItem"
        '
        'FeriadosToolStripMenuItem
        '
        resources.ApplyResources(Me.FeriadosToolStripMenuItem, "FeriadosToolStripMenuItem")
        Me.FeriadosToolStripMenuItem.Name = "FeriadosToolStripMenuItem"
        '
        'RamosDeAtuaçãoToolStripMenuItem
        '
        resources.ApplyResources(Me.RamosDeAtuaçãoToolStripMenuItem, "RamosDeAtuaçãoToolStripMenuItem")
        Me.RamosDeAtuaçãoToolStripMenuItem.Name = "RamosDeAtuaçãoToolStripMenuItem"
        '
        'ToolStripSeparator10
        '
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'CBOSToolStripMenuItem
        '
        resources.ApplyResources(Me.CBOSToolStripMenuItem, "CBOSToolStripMenuItem")
        Me.CBOSToolStripMenuItem.Name = "CBOSToolStripMenuItem"
        '
        'GrupoCBOToolStripMenuItem
        '
        resources.ApplyResources(Me.GrupoCBOToolStripMenuItem, "GrupoCBOToolStripMenuItem")
        Me.GrupoCBOToolStripMenuItem.Name = "GrupoCBOToolStripMenuItem"
        '
        'TabelaDePreçosToolStripMenuItem
        '
        resources.ApplyResources(Me.TabelaDePreçosToolStripMenuItem, "TabelaDePreçosToolStripMenuItem")
        Me.TabelaDePreçosToolStripMenuItem.Name = "TabelaDePreçosToolStripMenuItem"
        '
        'MedicamentosToolStripMenuItem
        '
        resources.ApplyResources(Me.MedicamentosToolStripMenuItem, "MedicamentosToolStripMenuItem")
        Me.MedicamentosToolStripMenuItem.Name = "MedicamentosToolStripMenuItem"
        '
        'EmpregadosToolStripMenuItem
        '
        resources.ApplyResources(Me.EmpregadosToolStripMenuItem, "EmpregadosToolStripMenuItem")
        Me.EmpregadosToolStripMenuItem.Name = "EmpregadosToolStripMenuItem"
        '
        'MateriaisEspeciaisToolStripMenuItem
        '
        resources.ApplyResources(Me.MateriaisEspeciaisToolStripMenuItem, "MateriaisEspeciaisToolStripMenuItem")
        Me.MateriaisEspeciaisToolStripMenuItem.Name = "MateriaisEspeciaisToolStripMenuItem"
        '
        'GruposDeExamesToolStripMenuItem
        '
        resources.ApplyResources(Me.GruposDeExamesToolStripMenuItem, "GruposDeExamesToolStripMenuItem")
        Me.GruposDeExamesToolStripMenuItem.Name = "GruposDeExamesToolStripMenuItem"
        '
        'TabelasMóduloVeterinárioToolStripMenuItem
        '
        resources.ApplyResources(Me.TabelasMóduloVeterinárioToolStripMenuItem, "TabelasMóduloVeterinárioToolStripMenuItem")
        Me.TabelasMóduloVeterinárioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EspéciesToolStripMenuItem, Me.RaçasToolStripMenuItem})
        Me.TabelasMóduloVeterinárioToolStripMenuItem.Name = "TabelasMóduloVeterinárioToolStripMenuItem"
        '
        'EspéciesToolStripMenuItem
        '
        resources.ApplyResources(Me.EspéciesToolStripMenuItem, "EspéciesToolStripMenuItem")
        Me.EspéciesToolStripMenuItem.Name = "EspéciesToolStripMenuItem"
        '
        'RaçasToolStripMenuItem
        '
        resources.ApplyResources(Me.RaçasToolStripMenuItem, "RaçasToolStripMenuItem")
        Me.RaçasToolStripMenuItem.Name = "RaçasToolStripMenuItem"
        '
        'TabelaDeIntegraçãoToolStripMenuItem
        '
        resources.ApplyResources(Me.TabelaDeIntegraçãoToolStripMenuItem, "TabelaDeIntegraçãoToolStripMenuItem")
        Me.TabelaDeIntegraçãoToolStripMenuItem.Name = "TabelaDeIntegraçãoToolStripMenuItem"
        '
        'CadastroDeRelatóriosEstatísticosToolStripMenuItem
        '
        resources.ApplyResources(Me.CadastroDeRelatóriosEstatísticosToolStripMenuItem, "CadastroDeRelatóriosEstatísticosToolStripMenuItem")
        Me.CadastroDeRelatóriosEstatísticosToolStripMenuItem.Name = "CadastroDeRelatóriosEstatísticosToolStripMenuItem"
        '
        'ManutençãoToolStripMenuItem
        '
        resources.ApplyResources(Me.ManutençãoToolStripMenuItem, "ManutençãoToolStripMenuItem")
        Me.ManutençãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParâmetrosToolStripMenuItem, Me.ControleDeAcessoToolStripMenuItem, Me.RotinasEspeciaisToolStripMenuItem, Me.CópiaDeSegurançaToolStripMenuItem, Me.SolicitaçãoDeSuporteAjudaToolStripMenuItem, Me.SolicitarChaveLicençaDeUsoDoSistemaToolStripMenuItem, Me.ChecarAtualizaçõesToolStripMenuItem, Me.CadastroDeEtiquetasToolStripMenuItem, Me.RegistrarOSistemaToolStripMenuItem, Me.AtualizarTabelasNaInternetToolStripMenuItem})
        Me.ManutençãoToolStripMenuItem.Name = "ManutençãoToolStripMenuItem"
        '
        'ParâmetrosToolStripMenuItem
        '
        resources.ApplyResources(Me.ParâmetrosToolStripMenuItem, "ParâmetrosToolStripMenuItem")
        Me.ParâmetrosToolStripMenuItem.Name = "ParâmetrosToolStripMenuItem"
        '
        'ControleDeAcessoToolStripMenuItem
        '
        resources.ApplyResources(Me.ControleDeAcessoToolStripMenuItem, "ControleDeAcessoToolStripMenuItem")
        Me.ControleDeAcessoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastroDeTelasDoSistemaToolStripMenuItem, Me.GruposDeUsuáriosToolStripMenuItem1, Me.UsuáriosToolStripMenuItem1})
        Me.ControleDeAcessoToolStripMenuItem.Name = "ControleDeAcessoToolStripMenuItem"
        '
        'CadastroDeTelasDoSistemaToolStripMenuItem
        '
        resources.ApplyResources(Me.CadastroDeTelasDoSistemaToolStripMenuItem, "CadastroDeTelasDoSistemaToolStripMenuItem")
        Me.CadastroDeTelasDoSistemaToolStripMenuItem.Name = "CadastroDeTelasDoSistemaToolStripMenuItem"
        '
        'GruposDeUsuáriosToolStripMenuItem1
        '
        resources.ApplyResources(Me.GruposDeUsuáriosToolStripMenuItem1, "GruposDeUsuáriosToolStripMenuItem1")
        Me.GruposDeUsuáriosToolStripMenuItem1.Name = "GruposDeUsuáriosToolStripMenuItem1"
        '
        'UsuáriosToolStripMenuItem1
        '
        resources.ApplyResources(Me.UsuáriosToolStripMenuItem1, "UsuáriosToolStripMenuItem1")
        Me.UsuáriosToolStripMenuItem1.Name = "UsuáriosToolStripMenuItem1"
        '
        'RotinasEspeciaisToolStripMenuItem
        '
        resources.ApplyResources(Me.RotinasEspeciaisToolStripMenuItem, "RotinasEspeciaisToolStripMenuItem")
        Me.RotinasEspeciaisToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportaçãoDeArquivosToolStripMenuItem, Me.AtualizarVersãoDoBancoDeDadosToolStripMenuItem, Me.AlterarDadosDeAcessoAoServidorDeDadosToolStripMenuItem, Me.rmvAlinhamentoCentro, Me.ApagarDadosDeAuditorialogToolStripMenuItem, Me.RestaurarCópiaDeSegurançaCuidadoToolStripMenuItem, Me.InserirDataHorárioDeColetaEmTodosOsLeuatesCuidadoToolStripMenuItem})
        Me.RotinasEspeciaisToolStripMenuItem.Name = "RotinasEspeciaisToolStripMenuItem"
        '
        'ImportaçãoDeArquivosToolStripMenuItem
        '
        resources.ApplyResources(Me.ImportaçãoDeArquivosToolStripMenuItem, "ImportaçãoDeArquivosToolStripMenuItem")
        Me.ImportaçãoDeArquivosToolStripMenuItem.Name = "ImportaçãoDeArquivosToolStripMenuItem"
        '
        'AtualizarVersãoDoBancoDeDadosToolStripMenuItem
        '
        resources.ApplyResources(Me.AtualizarVersãoDoBancoDeDadosToolStripMenuItem, "AtualizarVersãoDoBancoDeDadosToolStripMenuItem")
        Me.AtualizarVersãoDoBancoDeDadosToolStripMenuItem.Name = "AtualizarVersãoDoBancoDeDadosToolStripMenuItem"
        '
        'AlterarDadosDeAcessoAoServidorDeDadosToolStripMenuItem
        '
        resources.ApplyResources(Me.AlterarDadosDeAcessoAoServidorDeDadosToolStripMenuItem, "AlterarDadosDeAcessoAoServidorDeDadosToolStripMenuItem")
        Me.AlterarDadosDeAcessoAoServidorDeDadosToolStripMenuItem.Name = "AlterarDadosDeAcessoAoServidorDeDadosToolStripMenuItem"
        '
        'rmvAlinhamentoCentro
        '
        resources.ApplyResources(Me.rmvAlinhamentoCentro, "rmvAlinhamentoCentro")
        Me.rmvAlinhamentoCentro.Name = "rmvAlinhamentoCentro"
        '
        'ApagarDadosDeAuditorialogToolStripMenuItem
        '
        resources.ApplyResources(Me.ApagarDadosDeAuditorialogToolStripMenuItem, "ApagarDadosDeAuditorialogToolStripMenuItem")
        Me.ApagarDadosDeAuditorialogToolStripMenuItem.Name = "ApagarDadosDeAuditorialogToolStripMenuItem"
        '
        'RestaurarCópiaDeSegurançaCuidadoToolStripMenuItem
        '
        resources.ApplyResources(Me.RestaurarCópiaDeSegurançaCuidadoToolStripMenuItem, "RestaurarCópiaDeSegurançaCuidadoToolStripMenuItem")
        Me.RestaurarCópiaDeSegurançaCuidadoToolStripMenuItem.Name = "RestaurarCópiaDeSegurançaCuidadoToolStripMenuItem"
        '
        'CópiaDeSegurançaToolStripMenuItem
        '
        resources.ApplyResources(Me.CópiaDeSegurançaToolStripMenuItem, "CópiaDeSegurançaToolStripMenuItem")
        Me.CópiaDeSegurançaToolStripMenuItem.Image = My.Resources.Resources.salvar_36x36
        Me.CópiaDeSegurançaToolStripMenuItem.Name = "CópiaDeSegurançaToolStripMenuItem"
        '
        'SolicitaçãoDeSuporteAjudaToolStripMenuItem
        '
        resources.ApplyResources(Me.SolicitaçãoDeSuporteAjudaToolStripMenuItem, "SolicitaçãoDeSuporteAjudaToolStripMenuItem")
        Me.SolicitaçãoDeSuporteAjudaToolStripMenuItem.Name = "SolicitaçãoDeSuporteAjudaToolStripMenuItem"
        '
        'SolicitarChaveLicençaDeUsoDoSistemaToolStripMenuItem
        '
        resources.ApplyResources(Me.SolicitarChaveLicençaDeUsoDoSistemaToolStripMenuItem, "SolicitarChaveLicençaDeUsoDoSistemaToolStripMenuItem")
        Me.SolicitarChaveLicençaDeUsoDoSistemaToolStripMenuItem.Name = "SolicitarChaveLicençaDeUsoDoSistemaToolStripMenuItem"
        '
        'ChecarAtualizaçõesToolStripMenuItem
        '
        resources.ApplyResources(Me.ChecarAtualizaçõesToolStripMenuItem, "ChecarAtualizaçõesToolStripMenuItem")
        Me.ChecarAtualizaçõesToolStripMenuItem.Name = "ChecarAtualizaçõesToolStripMenuItem"
        '
        'CadastroDeEtiquetasToolStripMenuItem
        '
        resources.ApplyResources(Me.CadastroDeEtiquetasToolStripMenuItem, "CadastroDeEtiquetasToolStripMenuItem")
        Me.CadastroDeEtiquetasToolStripMenuItem.Name = "CadastroDeEtiquetasToolStripMenuItem"
        '
        'RegistrarOSistemaToolStripMenuItem
        '
        resources.ApplyResources(Me.RegistrarOSistemaToolStripMenuItem, "RegistrarOSistemaToolStripMenuItem")
        Me.RegistrarOSistemaToolStripMenuItem.Name = "RegistrarOSistemaToolStripMenuItem"
        '
        'AtualizarTabelasNaInternetToolStripMenuItem
        '
        resources.ApplyResources(Me.AtualizarTabelasNaInternetToolStripMenuItem, "AtualizarTabelasNaInternetToolStripMenuItem")
        Me.AtualizarTabelasNaInternetToolStripMenuItem.Name = "AtualizarTabelasNaInternetToolStripMenuItem"
        '
        'WindowsMenu
        '
        resources.ApplyResources(Me.WindowsMenu, "WindowsMenu")
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        '
        'CascadeToolStripMenuItem
        '
        resources.ApplyResources(Me.CascadeToolStripMenuItem, "CascadeToolStripMenuItem")
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        '
        'TileVerticalToolStripMenuItem
        '
        resources.ApplyResources(Me.TileVerticalToolStripMenuItem, "TileVerticalToolStripMenuItem")
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        '
        'TileHorizontalToolStripMenuItem
        '
        resources.ApplyResources(Me.TileHorizontalToolStripMenuItem, "TileHorizontalToolStripMenuItem")
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        '
        'CloseAllToolStripMenuItem
        '
        resources.ApplyResources(Me.CloseAllToolStripMenuItem, "CloseAllToolStripMenuItem")
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        '
        'ArrangeIconsToolStripMenuItem
        '
        resources.ApplyResources(Me.ArrangeIconsToolStripMenuItem, "ArrangeIconsToolStripMenuItem")
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        '
        'ViewMenu
        '
        resources.ApplyResources(Me.ViewMenu, "ViewMenu")
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        '
        'ToolBarToolStripMenuItem
        '
        resources.ApplyResources(Me.ToolBarToolStripMenuItem, "ToolBarToolStripMenuItem")
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        '
        'StatusBarToolStripMenuItem
        '
        resources.ApplyResources(Me.StatusBarToolStripMenuItem, "StatusBarToolStripMenuItem")
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        '
        'HelpMenu
        '
        resources.ApplyResources(Me.HelpMenu, "HelpMenu")
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem, Me.SuporteToolStripMenuItem, Me.VídeosTutoriaisToolStripMenuItem, Me.NotasDeVersãoToolStripMenuItem, Me.ManualDoSistemaPDFToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        '
        'ContentsToolStripMenuItem
        '
        resources.ApplyResources(Me.ContentsToolStripMenuItem, "ContentsToolStripMenuItem")
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        '
        'IndexToolStripMenuItem
        '
        resources.ApplyResources(Me.IndexToolStripMenuItem, "IndexToolStripMenuItem")
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        '
        'SearchToolStripMenuItem
        '
        resources.ApplyResources(Me.SearchToolStripMenuItem, "SearchToolStripMenuItem")
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        '
        'ToolStripSeparator8
        '
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'AboutToolStripMenuItem
        '
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        '
        'SuporteToolStripMenuItem
        '
        resources.ApplyResources(Me.SuporteToolStripMenuItem, "SuporteToolStripMenuItem")
        Me.SuporteToolStripMenuItem.Name = "SuporteToolStripMenuItem"
        '
        'VídeosTutoriaisToolStripMenuItem
        '
        resources.ApplyResources(Me.VídeosTutoriaisToolStripMenuItem, "VídeosTutoriaisToolStripMenuItem")
        Me.VídeosTutoriaisToolStripMenuItem.Name = "VídeosTutoriaisToolStripMenuItem"
        '
        'NotasDeVersãoToolStripMenuItem
        '
        resources.ApplyResources(Me.NotasDeVersãoToolStripMenuItem, "NotasDeVersãoToolStripMenuItem")
        Me.NotasDeVersãoToolStripMenuItem.Name = "NotasDeVersãoToolStripMenuItem"
        '
        'ManualDoSistemaPDFToolStripMenuItem
        '
        resources.ApplyResources(Me.ManualDoSistemaPDFToolStripMenuItem, "ManualDoSistemaPDFToolStripMenuItem")
        Me.ManualDoSistemaPDFToolStripMenuItem.Name = "ManualDoSistemaPDFToolStripMenuItem"
        '
        'toolStripMnu
        '
        resources.ApplyResources(Me.toolStripMnu, "toolStripMnu")
        Me.toolStripMnu.BackColor = System.Drawing.Color.CornflowerBlue
        Me.toolStripMnu.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.toolStripMnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPedidosMenu, Me.btnStatusMenu, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.btnOrcamentosMenu, Me.btnEntregaMenu, Me.btnImpressaoExamesMenu, Me.btnSMS, Me.tsbImportacao, Me.ToolStripSeparator1, Me.btnClientesMenu, Me.btnFornecedores, Me.btnRequisitantes, Me.btnInstituicoes, Me.ToolStripSeparator3, Me.btnCaixa, Me.ToolStripSeparator11, Me.btnLogOffMenu, Me.btnSairMenu})
        Me.toolStripMnu.Name = "toolStripMnu"
        Me.ToolTip.SetToolTip(Me.toolStripMnu, resources.GetString("toolStripMnu.ToolTip"))
        '
        'btnPedidosMenu
        '
        resources.ApplyResources(Me.btnPedidosMenu, "btnPedidosMenu")
        Me.btnPedidosMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPedidosMenu.Name = "btnPedidosMenu"
        '
        'btnStatusMenu
        '
        resources.ApplyResources(Me.btnStatusMenu, "btnStatusMenu")
        Me.btnStatusMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnStatusMenu.Name = "btnStatusMenu"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton1
        '
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'btnOrcamentosMenu
        '
        resources.ApplyResources(Me.btnOrcamentosMenu, "btnOrcamentosMenu")
        Me.btnOrcamentosMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOrcamentosMenu.Name = "btnOrcamentosMenu"
        '
        'btnEntregaMenu
        '
        resources.ApplyResources(Me.btnEntregaMenu, "btnEntregaMenu")
        Me.btnEntregaMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEntregaMenu.Name = "btnEntregaMenu"
        '
        'btnImpressaoExamesMenu
        '
        resources.ApplyResources(Me.btnImpressaoExamesMenu, "btnImpressaoExamesMenu")
        Me.btnImpressaoExamesMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnImpressaoExamesMenu.Name = "btnImpressaoExamesMenu"
        '
        'btnSMS
        '
        resources.ApplyResources(Me.btnSMS, "btnSMS")
        Me.btnSMS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSMS.Name = "btnSMS"
        '
        'tsbImportacao
        '
        resources.ApplyResources(Me.tsbImportacao, "tsbImportacao")
        Me.tsbImportacao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbImportacao.Image = My.Resources.Resources.pendrivev_importacao_80x80
        Me.tsbImportacao.Name = "tsbImportacao"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'btnClientesMenu
        '
        resources.ApplyResources(Me.btnClientesMenu, "btnClientesMenu")
        Me.btnClientesMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClientesMenu.Name = "btnClientesMenu"
        '
        'btnFornecedores
        '
        resources.ApplyResources(Me.btnFornecedores, "btnFornecedores")
        Me.btnFornecedores.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFornecedores.Name = "btnFornecedores"
        '
        'btnRequisitantes
        '
        resources.ApplyResources(Me.btnRequisitantes, "btnRequisitantes")
        Me.btnRequisitantes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRequisitantes.Name = "btnRequisitantes"
        '
        'btnInstituicoes
        '
        resources.ApplyResources(Me.btnInstituicoes, "btnInstituicoes")
        Me.btnInstituicoes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInstituicoes.Name = "btnInstituicoes"
        '
        'ToolStripSeparator3
        '
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'btnCaixa
        '
        resources.ApplyResources(Me.btnCaixa, "btnCaixa")
        Me.btnCaixa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCaixa.Name = "btnCaixa"
        '
        'ToolStripSeparator11
        '
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'btnLogOffMenu
        '
        resources.ApplyResources(Me.btnLogOffMenu, "btnLogOffMenu")
        Me.btnLogOffMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLogOffMenu.Name = "btnLogOffMenu"
        '
        'btnSairMenu
        '
        resources.ApplyResources(Me.btnSairMenu, "btnSairMenu")
        Me.btnSairMenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSairMenu.Name = "btnSairMenu"
        '
        'StatusStrip
        '
        resources.ApplyResources(Me.StatusStrip, "StatusStrip")
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tsStLUsuario, Me.tsStLWin, Me.tsStLServers, Me.tsStLVersao, Me.tsStLData, Me.tsStLQtdLicencas, Me.tsStLEmUso, Me.tstCaixa})
        Me.StatusStrip.Name = "StatusStrip"
        Me.ToolTip.SetToolTip(Me.StatusStrip, resources.GetString("StatusStrip.ToolTip"))
        '
        'ToolStripStatusLabel1
        '
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'tsStLUsuario
        '
        resources.ApplyResources(Me.tsStLUsuario, "tsStLUsuario")
        Me.tsStLUsuario.Name = "tsStLUsuario"
        '
        'tsStLWin
        '
        resources.ApplyResources(Me.tsStLWin, "tsStLWin")
        Me.tsStLWin.Name = "tsStLWin"
        '
        'tsStLServers
        '
        resources.ApplyResources(Me.tsStLServers, "tsStLServers")
        Me.tsStLServers.Name = "tsStLServers"
        '
        'tsStLVersao
        '
        resources.ApplyResources(Me.tsStLVersao, "tsStLVersao")
        Me.tsStLVersao.Name = "tsStLVersao"
        '
        'tsStLData
        '
        resources.ApplyResources(Me.tsStLData, "tsStLData")
        Me.tsStLData.Name = "tsStLData"
        '
        'tsStLQtdLicencas
        '
        resources.ApplyResources(Me.tsStLQtdLicencas, "tsStLQtdLicencas")
        Me.tsStLQtdLicencas.Name = "tsStLQtdLicencas"
        '
        'tsStLEmUso
        '
        resources.ApplyResources(Me.tsStLEmUso, "tsStLEmUso")
        Me.tsStLEmUso.Name = "tsStLEmUso"
        '
        'tstCaixa
        '
        resources.ApplyResources(Me.tstCaixa, "tstCaixa")
        Me.tstCaixa.Name = "tstCaixa"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        Me.ToolTip.SetToolTip(Me.PictureBox2, resources.GetString("PictureBox2.ToolTip"))
        '
        'InserirDataHorárioDeColetaEmTodosOsLeuatesCuidadoToolStripMenuItem
        '
        resources.ApplyResources(Me.InserirDataHorárioDeColetaEmTodosOsLeuatesCuidadoToolStripMenuItem, "InserirDataHorárioDeColetaEmTodosOsLeuatesCuidadoToolStripMenuItem")
        Me.InserirDataHorárioDeColetaEmTodosOsLeuatesCuidadoToolStripMenuItem.Name = "InserirDataHorárioDeColetaEmTodosOsLeuatesCuidadoToolStripMenuItem"
        '
        'mdiMenuPrinJalnenex
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.toolStripMnu)
        Me.Controls.Add(Me.MenuStrip)
        Me.DoubleBuffered = True
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "mdiMenuPrinJalnenex"
        Me.ToolTip.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.toolStripMnu.ResumeLayout(False)
        Me.toolStripMnu.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
