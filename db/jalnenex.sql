-- Jalnenex: MariaDB schema and the rows the program needs to start.
--
-- Load (as a MariaDB administrator, e.g. root through the unix socket); it can be loaded
-- again at any time (CREATE ... IF NOT EXISTS, INSERT IGNORE):
--     mariadb < db/jalnenex.sql
--
-- Databases:
--   jalnenex          the laboratory database (SQL says jalnenex.tbX or plain tbX).
--   jalnenexweb       the web database: the *Web classes write vNomeEsquemaWeb & ".tbX"
--                     (My.Settings DataBaseNameWeb, "jalnenexweb").
--   jalnenexmonitor   the monitor database of the *LM classes (jalnenexmonitor.tbX); the web
--                     connection opens it (database=vDataBaseNameWeb, My.Settings
--                     DataBaseNameMonitor), since clnPedidoswebLM and clnPedidoswebexamesLM join
--                     the monitor's tbclientes, tbinstituicoes, tbrequisitantes, tbexames and
--                     tbmateriais there without naming the database (clnMateriaisWeb writes
--                     plain tbmateriais there too).
--   jalnenexsite      stand-in for the site database behind strConexaoSiteWC (tbvideos,
--                     tbjalnenexleiautes), which no setting names.
--   portalresultados  the results portal (portalresultados.tbjalnenex_resultados).
--
-- Types follow the code: ids int, values decimal, dates date (FormatoDataSql writes
-- 'yyyy-MM-dd'), images longblob, flags int/tinyint(1) as the classes hold them (True is
-- stored as -1 in places, so flags are signed), text varchar/text otherwise. Every column
-- but the key is nullable: the classes test IsDBNull.
--
-- Seed rows: tbparametros row 1 (every clnParametros.Buscar call asks for idparametro 1),
-- collection post 1, and the administrator user admin / admin (clnUsuarios keeps
-- senhausuario as plain text; perfilsistema 3 is "Administrador", and PodeAcessar and the
-- other Pode* functions let everything through when vAdmin = "3", so the administrator needs
-- no tbformularios/tbalcadas rows). The licence fields of tbparametros (validade,
-- chaveproduto, perfil, qtdws) are left empty: the licence check stays in force.
-- The stored procedures use DELIMITER, so load the file with the mariadb client.

CREATE DATABASE IF NOT EXISTS `jalnenex` DEFAULT CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS `jalnenexweb` DEFAULT CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS `jalnenexmonitor` DEFAULT CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS `jalnenexsite` DEFAULT CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE DATABASE IF NOT EXISTS `portalresultados` DEFAULT CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;

-- The program's own login (My.Settings UserBanco/PswBanco and the web ones).
CREATE USER IF NOT EXISTS 'jalnenex'@'127.0.0.1' IDENTIFIED BY 'jalnenex';
CREATE USER IF NOT EXISTS 'jalnenex'@'localhost' IDENTIFIED BY 'jalnenex';
GRANT ALL PRIVILEGES ON `jalnenex`.* TO 'jalnenex'@'127.0.0.1', 'jalnenex'@'localhost';
GRANT ALL PRIVILEGES ON `jalnenexweb`.* TO 'jalnenex'@'127.0.0.1', 'jalnenex'@'localhost';
GRANT ALL PRIVILEGES ON `jalnenexmonitor`.* TO 'jalnenex'@'127.0.0.1', 'jalnenex'@'localhost';
GRANT ALL PRIVILEGES ON `jalnenexsite`.* TO 'jalnenex'@'127.0.0.1', 'jalnenex'@'localhost';
GRANT ALL PRIVILEGES ON `portalresultados`.* TO 'jalnenex'@'127.0.0.1', 'jalnenex'@'localhost';

-- ---------------------------------------------------------------------------
-- jalnenex: the laboratory database (jalnenex.tbX and plain tbX in the code)
-- ---------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbalcadas` (
  `idalcada` int NOT NULL AUTO_INCREMENT,
  `idusuario` int DEFAULT NULL,
  `idformulario` int DEFAULT NULL,
  `acessar` int DEFAULT NULL,
  `incluir` int DEFAULT NULL,
  `alterar` int DEFAULT NULL,
  `excluir` int DEFAULT NULL,
  `imprimir` int DEFAULT NULL,
  `outro` int DEFAULT NULL,
  `nomeform` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idalcada`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbalcadasgrupo` (
  `idalcadagrupo` int NOT NULL AUTO_INCREMENT,
  `idgrupousuario` int DEFAULT NULL,
  `idformulario` int DEFAULT NULL,
  `acessar` int DEFAULT NULL,
  `incluir` int DEFAULT NULL,
  `alterar` int DEFAULT NULL,
  `excluir` int DEFAULT NULL,
  `imprimir` int DEFAULT NULL,
  `outro` int DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idalcadagrupo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbaparelhos` (
  `idaparelho` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idaparelho`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbatendimentos` (
  `idpaciente` int DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbbackups` (
  `idbackup` int NOT NULL AUTO_INCREMENT,
  `data` date DEFAULT NULL,
  `localbackup` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idbackup`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbbancos` (
  `idbanco` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `numbanco` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idbanco`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbcaixa` (
  `idcaixa` int NOT NULL AUTO_INCREMENT,
  `numerocaixa` varchar(255) DEFAULT NULL,
  `idcomputador` varchar(255) DEFAULT NULL,
  `idpostodecoleta` int DEFAULT NULL,
  `dataabertura` date DEFAULT NULL,
  `horarioabertura` varchar(255) DEFAULT NULL,
  `operadorabertura` int DEFAULT NULL,
  `supervisorabertura` int DEFAULT NULL,
  `saldoinicialdinheiro` decimal(15,2) DEFAULT NULL,
  `saldoinicialcheque` decimal(15,2) DEFAULT NULL,
  `saldoinicialoutros` decimal(15,2) DEFAULT NULL,
  `saldoinicialtotal` decimal(15,2) DEFAULT NULL,
  `datafechamento` date DEFAULT NULL,
  `horariofechamento` varchar(255) DEFAULT NULL,
  `operadorfechamento` int DEFAULT NULL,
  `supervisorfechamento` int DEFAULT NULL,
  `saldofinaldinheiro` decimal(15,2) DEFAULT NULL,
  `saldofinalcheque` decimal(15,2) DEFAULT NULL,
  `saldofinaloutros` decimal(15,2) DEFAULT NULL,
  `saldofinaltotal` decimal(15,2) DEFAULT NULL,
  PRIMARY KEY (`idcaixa`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbcaixamovimento` (
  `idcaixamovimento` int NOT NULL AUTO_INCREMENT,
  `datamovimento` date DEFAULT NULL,
  `tipodoc` varchar(255) DEFAULT NULL,
  `numerodoc` varchar(255) DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `valor` decimal(15,2) DEFAULT NULL,
  `operacao` varchar(255) DEFAULT NULL,
  `codcontabil` int DEFAULT NULL,
  `idpostodecoleta` int DEFAULT NULL,
  `contok` varchar(255) DEFAULT NULL,
  `estornado` tinyint(1) DEFAULT NULL,
  `motivoestorno` varchar(255) DEFAULT NULL,
  `operadorestorno` int DEFAULT NULL,
  `idos` int DEFAULT NULL,
  `idchamado` int DEFAULT NULL,
  `idorcamento` int DEFAULT NULL,
  `idpedido` int DEFAULT NULL,
  `idpedidoexamelaudo` int DEFAULT NULL,
  `especie` varchar(255) DEFAULT NULL,
  `idbanco` int DEFAULT NULL,
  `idespecie` int DEFAULT NULL,
  `venctoch` date DEFAULT NULL,
  `numcheque` varchar(255) DEFAULT NULL,
  `favorecido` varchar(255) DEFAULT NULL,
  `idcc` int DEFAULT NULL,
  PRIMARY KEY (`idcaixamovimento`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbcbo` (
  `idcbo` int NOT NULL AUTO_INCREMENT,
  `cbo` varchar(255) DEFAULT NULL,
  `idcbogrupo` int DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idcbo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbcbogrupo` (
  `idcbogrupo` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idcbogrupo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbcep` (
  `cep` varchar(10) NOT NULL,
  `municipio` varchar(255) DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `tipologra` varchar(255) DEFAULT NULL,
  `bairrosetor` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`cep`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbclientes` (
  `idcliente` int NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) DEFAULT NULL,
  `cpf` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `numcartaonacional` varchar(255) DEFAULT NULL,
  `nomeresponsavel` varchar(255) DEFAULT NULL,
  `parentesco` varchar(255) DEFAULT NULL,
  `vet` int DEFAULT NULL,
  `datanascimento` date DEFAULT NULL,
  `sexo` int DEFAULT NULL,
  `telefonefixo` varchar(255) DEFAULT NULL,
  `telefonecelular` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `logradouro` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `codmunibge` int DEFAULT NULL,
  `datacadastro` date DEFAULT NULL,
  `fumante` int DEFAULT NULL,
  `hipertenso` int DEFAULT NULL,
  `diabetico` int DEFAULT NULL,
  `idconvenio` int DEFAULT NULL,
  `idespecie` int DEFAULT NULL,
  `idraca` int DEFAULT NULL,
  `idadevet` int DEFAULT NULL,
  `peso` decimal(18,4) DEFAULT NULL,
  `altura` decimal(18,4) DEFAULT NULL,
  `relacaoconvenio` int DEFAULT NULL,
  `matriculaconvenio` varchar(255) DEFAULT NULL,
  `senhaweb` varchar(255) DEFAULT NULL,
  `validadecartao` date DEFAULT NULL,
  `gruposanguineo` varchar(255) DEFAULT NULL,
  `fatorrh` varchar(255) DEFAULT NULL,
  `nomemae` varchar(255) DEFAULT NULL,
  `nomesocial` varchar(255) DEFAULT NULL,
  `foto` longblob DEFAULT NULL,
  `codsistemaorigem` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idcliente`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbcodcontabil` (
  `idcontabil` int NOT NULL AUTO_INCREMENT,
  `contacontabil` varchar(255) DEFAULT NULL,
  `tipo` int DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idcontabil`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbconselhos` (
  `idconselho` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `sigla` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idconselho`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbcontacorrente` (
  `idcc` int NOT NULL AUTO_INCREMENT,
  `idpessoa` int DEFAULT NULL,
  `idos` int DEFAULT NULL,
  `idchamado` int DEFAULT NULL,
  `idorcamento` int DEFAULT NULL,
  `idpedido` int DEFAULT NULL,
  `idpostodecoleta` int DEFAULT NULL,
  `datalancamento` date DEFAULT NULL,
  `horalancamento` varchar(255) DEFAULT NULL,
  `valor` decimal(15,2) DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL,
  `tipodoc` int DEFAULT NULL,
  `numerodoc` varchar(255) DEFAULT NULL,
  `datadoc` date DEFAULT NULL,
  `historico` text DEFAULT NULL,
  `vencimento` date DEFAULT NULL,
  `descontoperc` decimal(15,2) DEFAULT NULL,
  `multaperc` decimal(15,2) DEFAULT NULL,
  `atualizacao` decimal(15,2) DEFAULT NULL,
  `juros` decimal(15,2) DEFAULT NULL,
  `multa` decimal(15,2) DEFAULT NULL,
  `valorpago` decimal(15,2) DEFAULT NULL,
  `datapgamento` date DEFAULT NULL,
  `idcontabil` int DEFAULT NULL,
  `idespecie` int DEFAULT NULL,
  `referencia` varchar(255) DEFAULT NULL,
  `nossonumero` varchar(255) DEFAULT NULL,
  `banco` varchar(255) DEFAULT NULL,
  `formacobranca` int DEFAULT NULL,
  `observacao` text DEFAULT NULL,
  `operacao` varchar(255) DEFAULT NULL,
  `desconto` decimal(15,2) DEFAULT NULL,
  `parcela` int DEFAULT NULL,
  `idbanco` int DEFAULT NULL,
  `tipobaixa` int DEFAULT NULL,
  `formapagamento` int DEFAULT NULL,
  `jurosperc` decimal(15,2) DEFAULT NULL,
  `especie` varchar(255) DEFAULT NULL,
  `numcheque` varchar(255) DEFAULT NULL,
  `codbarras` varchar(255) DEFAULT NULL,
  `linhadigitavel` varchar(255) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idcc`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbconveioexamepreco` (
  `idconveioexamepreco` int NOT NULL AUTO_INCREMENT,
  `idconvenio` int DEFAULT NULL,
  `idexamepreco` int DEFAULT NULL,
  `codigonoconvenio` varchar(255) DEFAULT NULL,
  `necessitaautorizacao` int DEFAULT NULL,
  `naocobre` int DEFAULT NULL,
  `idexame` int DEFAULT NULL,
  PRIMARY KEY (`idconveioexamepreco`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbconvenioplanos` (
  `idconvenioplano` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `observacao` text DEFAULT NULL,
  `idconvenio` int DEFAULT NULL,
  `percentualpagoconvenio` decimal(15,2) DEFAULT NULL,
  PRIMARY KEY (`idconvenioplano`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbconvenios` (
  `idconvenio` int NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) DEFAULT NULL,
  `cnpj` varchar(255) DEFAULT NULL,
  `im` varchar(255) DEFAULT NULL,
  `ie` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `codmunibge` int DEFAULT NULL,
  `logradouro` varchar(255) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `nomecontato` varchar(255) DEFAULT NULL,
  `telefonefixo1` varchar(255) DEFAULT NULL,
  `telefonefixo2` varchar(255) DEFAULT NULL,
  `telefonefax` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `site` varchar(255) DEFAULT NULL,
  `separarfaturas` int DEFAULT NULL,
  `faturarnaoautorizados` int DEFAULT NULL,
  `prazovenctoaposemissaofatura` int DEFAULT NULL,
  `diaemissaofatura` int DEFAULT NULL,
  `schematiss` int DEFAULT NULL,
  `solicitarautorizacao` int DEFAULT NULL,
  `solicitarnumcartao` int DEFAULT NULL,
  `codigonoconvenio` varchar(255) DEFAULT NULL,
  `iniciovigencia` date DEFAULT NULL,
  `finalvigencia` date DEFAULT NULL,
  `numerocontrato` varchar(255) DEFAULT NULL,
  `retinss` decimal(15,2) DEFAULT NULL,
  `retcofins` decimal(15,2) DEFAULT NULL,
  `retcsll` decimal(15,2) DEFAULT NULL,
  `retpis` decimal(15,2) DEFAULT NULL,
  `retissqn` decimal(15,2) DEFAULT NULL,
  `idtabeladeprecos` int DEFAULT NULL,
  `tipovalor` int DEFAULT NULL,
  `qtdexamesmes` int DEFAULT NULL,
  `valordoch` decimal(15,2) DEFAULT NULL,
  `registroans` varchar(255) DEFAULT NULL,
  `obrigarcpf` tinyint(1) DEFAULT NULL,
  `obrigarendereco` tinyint(1) DEFAULT NULL,
  PRIMARY KEY (`idconvenio`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbempresas` (
  `idempresa` int NOT NULL AUTO_INCREMENT,
  `nomerazao` varchar(255) DEFAULT NULL,
  `nomefantasia` varchar(255) DEFAULT NULL,
  `cnpj` varchar(255) DEFAULT NULL,
  `inscestadual` varchar(255) DEFAULT NULL,
  `inscmunicipal` varchar(255) DEFAULT NULL,
  `logradouro` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `telefone` varchar(255) DEFAULT NULL,
  `emailprincipal` varchar(255) DEFAULT NULL,
  `siteweb` varchar(255) DEFAULT NULL,
  `logo` longblob DEFAULT NULL,
  `validarcpfcnpj` tinyint(1) DEFAULT NULL,
  `smtpserver` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `usuarioemail` varchar(255) DEFAULT NULL,
  `senhaemail` varchar(255) DEFAULT NULL,
  `nomeusuarioemail` varchar(255) DEFAULT NULL,
  `usarssl` tinyint(1) DEFAULT NULL,
  `chaveproduto` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idempresa`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbespecie` (
  `idespecie` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idespecie`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbespecies` (
  `idespecie` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `tipo` int DEFAULT NULL,
  `bandeira` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idespecie`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbestatisticaexames` (
  `idestatisticaexame` int NOT NULL AUTO_INCREMENT,
  `idexame` int DEFAULT NULL,
  `idexamelaudo` int DEFAULT NULL,
  `idexamelaudopropriedade_imprimir` int DEFAULT NULL,
  `rotulo` varchar(255) DEFAULT NULL,
  `idexamelaudopropriedade_condicao` int DEFAULT NULL,
  `operador` varchar(255) DEFAULT NULL,
  `condicao` varchar(255) DEFAULT NULL,
  `idestatistica` int DEFAULT NULL,
  PRIMARY KEY (`idestatisticaexame`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbetiquetas2` (
  `idetiqueta` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `margemsuperior` decimal(18,4) DEFAULT NULL,
  `margemlateral` decimal(18,4) DEFAULT NULL,
  `distanciavertical` decimal(18,4) DEFAULT NULL,
  `distanciahorizontal` decimal(18,4) DEFAULT NULL,
  `alturadaetiqueta` decimal(18,4) DEFAULT NULL,
  `larguradaetiqueta` decimal(18,4) DEFAULT NULL,
  `alturacb` decimal(18,4) DEFAULT NULL,
  `larguracb` decimal(18,4) DEFAULT NULL,
  `etiquetaporlinha` int DEFAULT NULL,
  `linhasporpagina` int DEFAULT NULL,
  `c1` int DEFAULT NULL,
  `c2` int DEFAULT NULL,
  `c3` int DEFAULT NULL,
  `c4` int DEFAULT NULL,
  `uso` int DEFAULT NULL,
  `alturapapel` decimal(18,4) DEFAULT NULL,
  `largurapapel` decimal(18,4) DEFAULT NULL,
  `c5` int DEFAULT NULL,
  `c6` int DEFAULT NULL,
  `nf1` varchar(255) DEFAULT NULL,
  `nf2` varchar(255) DEFAULT NULL,
  `nf3` varchar(255) DEFAULT NULL,
  `nf4` varchar(255) DEFAULT NULL,
  `nf5` varchar(255) DEFAULT NULL,
  `nf6` varchar(255) DEFAULT NULL,
  `tf1` decimal(18,4) DEFAULT NULL,
  `tf2` decimal(18,4) DEFAULT NULL,
  `tf3` decimal(18,4) DEFAULT NULL,
  `tf4` decimal(18,4) DEFAULT NULL,
  `tf5` decimal(18,4) DEFAULT NULL,
  `tf6` decimal(18,4) DEFAULT NULL,
  `bf1` int DEFAULT NULL,
  `bf2` int DEFAULT NULL,
  `bf3` int DEFAULT NULL,
  `bf4` int DEFAULT NULL,
  `bf5` int DEFAULT NULL,
  `bf6` int DEFAULT NULL,
  PRIMARY KEY (`idetiqueta`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbetiquetastmp` (
  `idetiquetatmp` int NOT NULL AUTO_INCREMENT,
  `idpedidoexame` int DEFAULT NULL,
  `idpedido` int DEFAULT NULL,
  `idcliente` int DEFAULT NULL,
  `qtd` int DEFAULT NULL,
  `idexame` int DEFAULT NULL,
  `idmaterial` int DEFAULT NULL,
  `idsecao` int DEFAULT NULL,
  PRIMARY KEY (`idetiquetatmp`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexame_paciente` (
  `idpaciente` int DEFAULT NULL,
  `idsolicita` int DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexamemedicamento` (
  `idexamemedicamento` int NOT NULL AUTO_INCREMENT,
  `idexamelaudo` int DEFAULT NULL,
  `medicamento` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idexamemedicamento`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexamepreco` (
  `idexamepreco` int NOT NULL AUTO_INCREMENT,
  `idexame` int DEFAULT NULL,
  `idtabeladeprecos` int DEFAULT NULL,
  `idconvenio` int DEFAULT NULL,
  `iniciovigencia` date DEFAULT NULL,
  `finalvigencia` date DEFAULT NULL,
  `qtdch` decimal(15,2) DEFAULT NULL,
  `valorreal` decimal(15,2) DEFAULT NULL,
  `qtdparciais` int DEFAULT NULL,
  `cultura` int DEFAULT NULL,
  PRIMARY KEY (`idexamepreco`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexames` (
  `idexame` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `codamb` varchar(255) DEFAULT NULL,
  `codsus` varchar(255) DEFAULT NULL,
  `sinominia` varchar(255) DEFAULT NULL,
  `cbhpm` varchar(255) DEFAULT NULL,
  `idmaterial` int DEFAULT NULL,
  `pgpelosus` int DEFAULT NULL,
  `idmetodologia` int DEFAULT NULL,
  `prazominentrega` int DEFAULT NULL,
  `tipoprazoentrega` int DEFAULT NULL,
  `idsecao` int DEFAULT NULL,
  `sexoaqueseaplica` int DEFAULT NULL,
  `permiteagrupar` int DEFAULT NULL,
  `idaparelho` int DEFAULT NULL,
  `rotina` int DEFAULT NULL,
  `qtdparciais` int DEFAULT NULL,
  `permiteliberacaoeletronica` int DEFAULT NULL,
  `ativo` int DEFAULT NULL,
  `cultura` int DEFAULT NULL,
  `vet` int DEFAULT NULL,
  `descprocedimento` text DEFAULT NULL,
  `porte` varchar(255) DEFAULT NULL,
  `abreviacao` varchar(255) DEFAULT NULL,
  `tabela` int DEFAULT NULL,
  `custooperacional` decimal(15,2) DEFAULT NULL,
  `codsistemaorigem` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idexame`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexamesapoio` (
  `idexamesapoio` int NOT NULL AUTO_INCREMENT,
  `idexame` int DEFAULT NULL,
  `idlaboratorioapoio` int DEFAULT NULL,
  `idexamelaudo` int DEFAULT NULL,
  `codigoapoio` varchar(255) DEFAULT NULL,
  `materialapoio` varchar(255) DEFAULT NULL,
  `sexoobrigatorio` tinyint(1) DEFAULT NULL,
  `cpfobrigatorio` tinyint(1) DEFAULT NULL,
  `pesoobrigatorio` tinyint(1) DEFAULT NULL,
  `alturaobrigatoria` tinyint(1) DEFAULT NULL,
  `volumeamostraobrigatorio` tinyint(1) DEFAULT NULL,
  `areacoletaobrigatoria` tinyint(1) DEFAULT NULL,
  `hematocritoobrigatorio` tinyint(1) DEFAULT NULL,
  `dumobrigatorio` tinyint(1) DEFAULT NULL,
  `examecomposto` tinyint(1) DEFAULT NULL,
  `examedescritivo` tinyint(1) DEFAULT NULL,
  `examecurva` tinyint(1) DEFAULT NULL,
  PRIMARY KEY (`idexamesapoio`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexamesapoioalvaro` (
  `codigoexame` varchar(100) DEFAULT NULL,
  `codigotipo` varchar(100) DEFAULT NULL,
  `nomeexame` varchar(255) DEFAULT NULL,
  `descricaometodologia` varchar(255) DEFAULT NULL,
  `material` varchar(255) DEFAULT NULL,
  `dataalteracaoexame` datetime DEFAULT NULL,
  `descricaoparametrodb` varchar(255) DEFAULT NULL,
  `unidademedida` varchar(255) DEFAULT NULL,
  `valorreferencia` varchar(255) DEFAULT NULL,
  `linha` int DEFAULT NULL,
  `numericoalfa` varchar(10) DEFAULT NULL,
  `decimais` int DEFAULT NULL,
  `nometipo` varchar(255) DEFAULT NULL,
  `unidade` varchar(255) DEFAULT NULL,
  `codigomaterialpadrao` varchar(255) DEFAULT NULL,
  UNIQUE KEY `uk_alvaro` (`codigoexame`,`codigotipo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexamesapoiodb` (
  `codigoexamedb` varchar(100) DEFAULT NULL,
  `codigoparametrodb` varchar(100) DEFAULT NULL,
  `descricaoparametrodb` varchar(255) DEFAULT NULL,
  `unidademedida` varchar(255) DEFAULT NULL,
  `valorreferencia` varchar(255) DEFAULT NULL,
  `descricaometodologia` varchar(255) DEFAULT NULL,
  `material` varchar(255) DEFAULT NULL,
  `versaolaudo` varchar(255) DEFAULT NULL,
  `decimais` int DEFAULT NULL,
  `ds_exame` varchar(255) DEFAULT NULL,
  `possui_vr` varchar(10) DEFAULT NULL,
  `sequencia` int DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexamesapoiohermes` (
  `codigoexamelab` varchar(100) DEFAULT NULL,
  `codigoexameraw` varchar(100) DEFAULT NULL,
  `codigotipo` varchar(100) DEFAULT NULL,
  `nomeexame` varchar(255) DEFAULT NULL,
  `descricaoparametrodb` varchar(255) DEFAULT NULL,
  `unidademedida` varchar(255) DEFAULT NULL,
  `valorreferencia` varchar(255) DEFAULT NULL,
  `casasdecimais` int DEFAULT NULL,
  `tamanhomaximo` int DEFAULT NULL,
  `tipo` varchar(255) DEFAULT NULL,
  `metodo` varchar(255) DEFAULT NULL,
  `material` varchar(255) DEFAULT NULL,
  UNIQUE KEY `uk_hermes` (`codigoexamelab`,`codigoexameraw`,`codigotipo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexamesapoioparam` (
  `idexamesapoioparam` int NOT NULL AUTO_INCREMENT,
  `idexamesapoio` int DEFAULT NULL,
  `idexame` int DEFAULT NULL,
  `idexamelaudopropriedade` int DEFAULT NULL,
  `usarvlrrefdoapoio` tinyint(1) DEFAULT NULL,
  `usarunidadeapoio` tinyint(1) DEFAULT NULL,
  `converterparanumerico` tinyint(1) DEFAULT NULL,
  `converterparastring` tinyint(1) DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idexamesapoioparam`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexameslaudos` (
  `idexamelaudo` int NOT NULL AUTO_INCREMENT,
  `idmetodologia` int DEFAULT NULL,
  `idmaterial` int DEFAULT NULL,
  `modelo` int DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  `tipoleiaute` int DEFAULT NULL,
  `notaderodape` text DEFAULT NULL,
  `observacaocoleta` text DEFAULT NULL,
  `agrupar` int DEFAULT NULL,
  `ativo` int DEFAULT NULL,
  `naoincrementarlinharef` int DEFAULT NULL,
  `idexame` int DEFAULT NULL,
  `volumelaboratorial` varchar(255) DEFAULT NULL,
  `armazenamento` varchar(255) DEFAULT NULL,
  `interferentes` text DEFAULT NULL,
  PRIMARY KEY (`idexamelaudo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexameslaudosexcecoes` (
  `idexamelaudoexecao` int NOT NULL AUTO_INCREMENT,
  `idexamelaudo` int DEFAULT NULL,
  `mensagem` text DEFAULT NULL,
  `formula1` text DEFAULT NULL,
  `operador` varchar(255) DEFAULT NULL,
  `formulacomparacao` text DEFAULT NULL,
  PRIMARY KEY (`idexamelaudoexecao`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexameslaudospropriedades` (
  `idexamelaudopropriedade` int NOT NULL AUTO_INCREMENT,
  `idexamelaudo` int DEFAULT NULL,
  `ordemimpressao` int DEFAULT NULL,
  `coluna` decimal(18,4) DEFAULT NULL,
  `imprimir` int DEFAULT NULL,
  `editar` int DEFAULT NULL,
  `grafico` int DEFAULT NULL,
  `obrigatorio` int DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  `fontedescricaonegrito` int DEFAULT NULL,
  `fontedescricaoitalico` int DEFAULT NULL,
  `fontedescricaosublinhado` int DEFAULT NULL,
  `alinhamentodescricao` int DEFAULT NULL,
  `tipo` int DEFAULT NULL,
  `tipodado` int DEFAULT NULL,
  `tamanho` decimal(18,4) DEFAULT NULL,
  `dadopadrao` varchar(255) DEFAULT NULL,
  `abrev` varchar(255) DEFAULT NULL,
  `idunidadedadopadrao` int DEFAULT NULL,
  `resultadofolha` varchar(255) DEFAULT NULL,
  `resultadofolhartf` text DEFAULT NULL,
  `idunidade` int DEFAULT NULL,
  `fontedadonegrito` int DEFAULT NULL,
  `fontedadoitalico` int DEFAULT NULL,
  `fontedadosublinhado` int DEFAULT NULL,
  `fontereferencianegrito` int DEFAULT NULL,
  `fontereferenciaitalico` int DEFAULT NULL,
  `fontereferenciasublinhado` int DEFAULT NULL,
  `alinhamentodado` int DEFAULT NULL,
  `alinhamentoref` int DEFAULT NULL,
  `usaformula` int DEFAULT NULL,
  `formula` text DEFAULT NULL,
  `mostraredicao` int DEFAULT NULL,
  `rotuloedicao` varchar(255) DEFAULT NULL,
  `idunidaderesultformula` int DEFAULT NULL,
  `fonteformulanegrito` int DEFAULT NULL,
  `fonteformulaitalico` int DEFAULT NULL,
  `fonteformulasublinhado` int DEFAULT NULL,
  `alinhamentoformula` int DEFAULT NULL,
  `msgerrodadoembranco` text DEFAULT NULL,
  `msgerroformatoerrado` text DEFAULT NULL,
  `permitetextocodificado` varchar(255) DEFAULT NULL,
  `fontedado` varchar(255) DEFAULT NULL,
  `fonteformula` varchar(255) DEFAULT NULL,
  `fontedescricao` varchar(255) DEFAULT NULL,
  `fontedadocor` varchar(255) DEFAULT NULL,
  `fonteformulacor` varchar(255) DEFAULT NULL,
  `fontedescricaocor` varchar(255) DEFAULT NULL,
  `fontereferencia` varchar(255) DEFAULT NULL,
  `fontereferenciacor` varchar(255) DEFAULT NULL,
  `linha` int DEFAULT NULL,
  `colunavlreferencia` decimal(18,4) DEFAULT NULL,
  `tamanhofontedado` int DEFAULT NULL,
  `tamanhofontedescricao` int DEFAULT NULL,
  `tamanhofonteref` int DEFAULT NULL,
  `idintegracaoresultadopropriedade` int DEFAULT NULL,
  `opcoesedicao` text DEFAULT NULL,
  PRIMARY KEY (`idexamelaudopropriedade`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbexameslaudospropriedadesvlref` (
  `idexamelaudopropriedadevlref` int NOT NULL AUTO_INCREMENT,
  `idexamelaudopropriedade` int DEFAULT NULL,
  `sexo` int DEFAULT NULL,
  `idespecie` int DEFAULT NULL,
  `idademinima` int DEFAULT NULL,
  `idademinimadias` int DEFAULT NULL,
  `idademaximadias` int DEFAULT NULL,
  `destaquevermelho` int DEFAULT NULL,
  `undidademinima` int DEFAULT NULL,
  `idademaxima` int DEFAULT NULL,
  `undidademaxima` varchar(255) DEFAULT NULL,
  `textocomplementar` text DEFAULT NULL,
  `valorminimo` decimal(18,4) DEFAULT NULL,
  `valormaximo` decimal(18,4) DEFAULT NULL,
  PRIMARY KEY (`idexamelaudopropriedadevlref`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbferiados` (
  `idferiado` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `datafixa` int DEFAULT NULL,
  `dia` int DEFAULT NULL,
  `mes` int DEFAULT NULL,
  `abrangencia` int DEFAULT NULL,
  PRIMARY KEY (`idferiado`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbformularios` (
  `idformulario` int NOT NULL AUTO_INCREMENT,
  `descricaoform` varchar(255) DEFAULT NULL,
  `nomeform` varchar(255) DEFAULT NULL,
  `sistema` varchar(255) DEFAULT NULL,
  `tipo` int DEFAULT NULL,
  `inclusao` int DEFAULT NULL,
  `alteracao` int DEFAULT NULL,
  `exclusao` int DEFAULT NULL,
  `impressao` int DEFAULT NULL,
  `outro` int DEFAULT NULL,
  `descricaooutro` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idformulario`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbfornecedorcontatos` (
  `idfornecedorcontato` int NOT NULL AUTO_INCREMENT,
  `idfornecedor` int DEFAULT NULL,
  `nomecontato` varchar(255) DEFAULT NULL,
  `departamento` varchar(255) DEFAULT NULL,
  `telefone` varchar(255) DEFAULT NULL,
  `cargo` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `apelido` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idfornecedorcontato`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbfornecedores` (
  `idfornecedor` int NOT NULL AUTO_INCREMENT,
  `naturezajuridica` varchar(255) DEFAULT NULL,
  `cnpj` varchar(255) DEFAULT NULL,
  `cpf` varchar(255) DEFAULT NULL,
  `inscricaoestadual` varchar(255) DEFAULT NULL,
  `inscricaomunicipal` varchar(255) DEFAULT NULL,
  `nomerazao` varchar(255) DEFAULT NULL,
  `nomefantasia` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `logradouro` varchar(255) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `cidade` varchar(255) DEFAULT NULL,
  `caixapostal` varchar(255) DEFAULT NULL,
  `telefonegeral` varchar(255) DEFAULT NULL,
  `telefonefax` varchar(255) DEFAULT NULL,
  `telefonecelular` varchar(255) DEFAULT NULL,
  `prazomedioentrega` int DEFAULT NULL,
  `comissaomediaconsig` decimal(15,2) DEFAULT NULL,
  `multamediaatraso` decimal(15,2) DEFAULT NULL,
  `jurosmedioatraso` decimal(15,2) DEFAULT NULL,
  `idramoatuacao` int DEFAULT NULL,
  `codtransportadorapref` int DEFAULT NULL,
  `enderecoweb` varchar(255) DEFAULT NULL,
  `emailgeral` varchar(255) DEFAULT NULL,
  `observacoes` text DEFAULT NULL,
  `status` varchar(255) DEFAULT NULL,
  `motivobloqueio` varchar(255) DEFAULT NULL,
  `codcondicoespgto` int DEFAULT NULL,
  `transportadora` tinyint(1) DEFAULT NULL,
  `usuarioinclusao` int DEFAULT NULL,
  `codmunibge` varchar(255) DEFAULT NULL,
  `usuarioultimaalteracao` int DEFAULT NULL,
  `databloqueio` date DEFAULT NULL,
  `dataatucadastral` date DEFAULT NULL,
  `datainclusao` date DEFAULT NULL,
  `suframa` varchar(255) DEFAULT NULL,
  `dataultimaalteracao` date DEFAULT NULL,
  PRIMARY KEY (`idfornecedor`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbfuncionarios` (
  `idfuncionario` int NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) DEFAULT NULL,
  `cpf` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `ctps` varchar(255) DEFAULT NULL,
  `cns` varchar(255) DEFAULT NULL,
  `datanascimento` date DEFAULT NULL,
  `telefonefixo` varchar(255) DEFAULT NULL,
  `telefonecelular` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `sexo` int DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `logradouro` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `codmunibge` int DEFAULT NULL,
  `cargo` varchar(255) DEFAULT NULL,
  `rt` int DEFAULT NULL,
  `alturaass` int DEFAULT NULL,
  `larguraass` int DEFAULT NULL,
  `somalinhaass` int DEFAULT NULL,
  `somacolunaass` int DEFAULT NULL,
  `idconselho` int DEFAULT NULL,
  `numregistro` varchar(255) DEFAULT NULL,
  `biomedicofarmaceutico` int DEFAULT NULL,
  `status` int DEFAULT NULL,
  `idusuario` int DEFAULT NULL,
  `idcbos` int DEFAULT NULL,
  `foto` longblob DEFAULT NULL,
  `imagemassinatura` longblob DEFAULT NULL,
  PRIMARY KEY (`idfuncionario`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbgrupoexames` (
  `idgrupoexame` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `datacriacao` date DEFAULT NULL,
  PRIMARY KEY (`idgrupoexame`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbgrupoexamesexames` (
  `idgrupoexameexame` int NOT NULL AUTO_INCREMENT,
  `idexame` int DEFAULT NULL,
  `idgrupoexame` int DEFAULT NULL,
  PRIMARY KEY (`idgrupoexameexame`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbgrupousuarios` (
  `idgrupousuario` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `observacoes` text DEFAULT NULL,
  PRIMARY KEY (`idgrupousuario`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbimagens` (
  `idimagem` int NOT NULL AUTO_INCREMENT,
  `tipoimagem` varchar(255) DEFAULT NULL,
  `titulo` varchar(255) DEFAULT NULL,
  `arquivoimagem` varchar(255) DEFAULT NULL,
  `entidade` varchar(255) DEFAULT NULL,
  `identidade` int DEFAULT NULL,
  `ordem` int DEFAULT NULL,
  `imagempadrao` varchar(255) DEFAULT NULL,
  `imagem` longblob DEFAULT NULL,
  PRIMARY KEY (`idimagem`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbinstituicoes` (
  `idinstituicao` int NOT NULL AUTO_INCREMENT,
  `razaosocial` varchar(255) DEFAULT NULL,
  `codigonaoperadora` varchar(255) DEFAULT NULL,
  `cnes` varchar(255) DEFAULT NULL,
  `idconselho` int DEFAULT NULL,
  `numeroconselho` varchar(255) DEFAULT NULL,
  `ufconselho` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `codmunibge` int DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `tipologra` varchar(255) DEFAULT NULL,
  `logradouro` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `telefonefixo` varchar(255) DEFAULT NULL,
  `telefonecelular` varchar(255) DEFAULT NULL,
  `idconvenio` int DEFAULT NULL,
  `nomecontato` varchar(255) DEFAULT NULL,
  `cnpj` varchar(255) DEFAULT NULL,
  `senhaweb` varchar(255) DEFAULT NULL,
  `logo` longblob DEFAULT NULL,
  PRIMARY KEY (`idinstituicao`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbinstituicoesrequisitantes` (
  `idinstituicaorequisitante` int NOT NULL AUTO_INCREMENT,
  `idinstituicao` int DEFAULT NULL,
  `idrequisitante` int DEFAULT NULL,
  PRIMARY KEY (`idinstituicaorequisitante`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbintegracaoresultados` (
  `idintegracaoresultado` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `tipo` int DEFAULT NULL,
  `extensaoarquivo` varchar(255) DEFAULT NULL,
  `delimitador` varchar(255) DEFAULT NULL,
  `campooriemidpedido` varchar(255) DEFAULT NULL,
  `linha` int DEFAULT NULL,
  `coluna` int DEFAULT NULL,
  `campodata` varchar(255) DEFAULT NULL,
  `linhad` int DEFAULT NULL,
  `colunad` int DEFAULT NULL,
  `campohorario` varchar(255) DEFAULT NULL,
  `linhah` int DEFAULT NULL,
  `colunah` int DEFAULT NULL,
  `campoqtdregistrosporlinha` int DEFAULT NULL,
  `posicaocolunaprimeironomeexaame` int DEFAULT NULL,
  `incremcolunaposnomenovoexame` int DEFAULT NULL,
  PRIMARY KEY (`idintegracaoresultado`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbintegracaoresultadospropriedades` (
  `idintegracaoresultadopropriedade` int NOT NULL AUTO_INCREMENT,
  `idintegracaoresultado` int DEFAULT NULL,
  `idexamelaudopropriedade` int DEFAULT NULL,
  `nomeorigem` varchar(255) DEFAULT NULL,
  `orientacaoorigem` int DEFAULT NULL,
  `orientacaodado` int DEFAULT NULL,
  `localdado` int DEFAULT NULL,
  `fatormultiplicacao` decimal(18,4) DEFAULT NULL,
  `campoidentificacaoexame` varchar(255) DEFAULT NULL,
  `incremcolunaposnome_resultado` int DEFAULT NULL,
  `incremcolunaposnome_unidade` int DEFAULT NULL,
  `incremcolunaposnome_referencia` int DEFAULT NULL,
  `incremcolunaposnome_metodo` int DEFAULT NULL,
  PRIMARY KEY (`idintegracaoresultadopropriedade`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tblaboratoriosapoio` (
  `idlaboratorioapoio` int NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) DEFAULT NULL,
  `cnpj` varchar(255) DEFAULT NULL,
  `telefonesuporte` varchar(255) DEFAULT NULL,
  `emailsuporte` varchar(255) DEFAULT NULL,
  `contatosuporte` varchar(255) DEFAULT NULL,
  `tipointegracao` int DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idlaboratorioapoio`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tblaboratoriosapoioconf` (
  `idlaboratorioapoioconf` int NOT NULL AUTO_INCREMENT,
  `idlaboratorioapoio` int DEFAULT NULL,
  `chave` varchar(255) DEFAULT NULL,
  `valor` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idlaboratorioapoioconf`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tblog` (
  `idlog` int NOT NULL AUTO_INCREMENT,
  `usuario` varchar(255) DEFAULT NULL,
  `estacao` varchar(255) DEFAULT NULL,
  `nomeusuario` varchar(255) DEFAULT NULL,
  `data` date DEFAULT NULL,
  `horario` varchar(255) DEFAULT NULL,
  `formulario` varchar(255) DEFAULT NULL,
  `nomeform` varchar(255) DEFAULT NULL,
  `acao` int DEFAULT NULL,
  `descoutraacao` varchar(255) DEFAULT NULL,
  `idregistro` int DEFAULT NULL,
  `idusuario` int DEFAULT NULL,
  PRIMARY KEY (`idlog`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tblogregistro` (
  `idlogregistro` int NOT NULL AUTO_INCREMENT,
  `idlog` int DEFAULT NULL,
  `tabela` varchar(255) DEFAULT NULL,
  `idregistro` int DEFAULT NULL,
  `propriedade` varchar(255) DEFAULT NULL,
  `valoranterior` varchar(255) DEFAULT NULL,
  `valoratual` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idlogregistro`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tblotesdb` (
  `numerolote` varchar(255) DEFAULT NULL,
  `dataimportacao` date DEFAULT NULL,
  `horaimportacao` varchar(255) DEFAULT NULL,
  `idusuario` int DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbmateriais` (
  `idmaterial` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `codigoalvaro` varchar(255) DEFAULT NULL,
  `descricaoalvaro` varchar(255) DEFAULT NULL,
  `codigodb` varchar(255) DEFAULT NULL,
  `descricaodb` varchar(255) DEFAULT NULL,
  `codigohpardini` varchar(255) DEFAULT NULL,
  `descricaohpardini` varchar(255) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  `codsistemaorigem` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idmaterial`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbmateriaisespeciais` (
  `idmaterialespecial` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `idunidade` int DEFAULT NULL,
  `valoratual` decimal(15,2) DEFAULT NULL,
  PRIMARY KEY (`idmaterialespecial`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbmedicamentos` (
  `idmedicamento` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `laboratorio` varchar(255) DEFAULT NULL,
  `codigotiss` varchar(255) DEFAULT NULL,
  `apresentacao` varchar(255) DEFAULT NULL,
  `codaxmed` int DEFAULT NULL,
  `codauxlab` int DEFAULT NULL,
  `codauxapr` varchar(255) DEFAULT NULL,
  `tipo` int DEFAULT NULL,
  `interferencia` text DEFAULT NULL,
  PRIMARY KEY (`idmedicamento`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbmetodologias` (
  `idmetodologia` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `equipamento` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idmetodologia`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbmunicipio` (
  `idmunicipio` int NOT NULL AUTO_INCREMENT,
  `codmunibge` int DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  `coduf` varchar(255) DEFAULT NULL,
  `nomeuf` varchar(255) DEFAULT NULL,
  `siglauf` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idmunicipio`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tborcamentos` (
  `idorcamento` int NOT NULL AUTO_INCREMENT,
  `idpostodecoleta` int DEFAULT NULL,
  `idcliente` int DEFAULT NULL,
  `data` date DEFAULT NULL,
  `idconvenio` int DEFAULT NULL,
  `idusuario` int DEFAULT NULL,
  `totalchs` decimal(15,2) DEFAULT NULL,
  `totalreal` decimal(15,2) DEFAULT NULL,
  `qtdexames` int DEFAULT NULL,
  `totaladicional` decimal(15,2) DEFAULT NULL,
  `totaldesconto` decimal(15,2) DEFAULT NULL,
  `totalconvenio` decimal(15,2) DEFAULT NULL,
  `totalcliente` decimal(15,2) DEFAULT NULL,
  `idconvenioplano` int DEFAULT NULL,
  `idadestr` varchar(255) DEFAULT NULL,
  `previstaentrega` date DEFAULT NULL,
  `horarioentrega` varchar(255) DEFAULT NULL,
  `horario` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idorcamento`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tborcamentosexames` (
  `idorcamentoexame` int NOT NULL AUTO_INCREMENT,
  `idorcamento` int DEFAULT NULL,
  `idexame` int DEFAULT NULL,
  `idmaterial` int DEFAULT NULL,
  `dataprevistaentreda` date DEFAULT NULL,
  `valoracobrar` decimal(15,2) DEFAULT NULL,
  `valoradicionalacobrar` decimal(15,2) DEFAULT NULL,
  `valorreal` decimal(15,2) DEFAULT NULL,
  `qtdch` decimal(15,2) DEFAULT NULL,
  `percentualpagoconvenio` decimal(15,2) DEFAULT NULL,
  `idpostodecoleta` int DEFAULT NULL,
  `valoracobrarcliente` decimal(15,2) DEFAULT NULL,
  PRIMARY KEY (`idorcamentoexame`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbpaciente` (
  `idpaciente` int NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (`idpaciente`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbparametros` (
  `idparametro` int NOT NULL AUTO_INCREMENT,
  `nomerazao` text DEFAULT NULL,
  `nomefantasia` text DEFAULT NULL,
  `cnpj` text DEFAULT NULL,
  `logradouro` text DEFAULT NULL,
  `numero` text DEFAULT NULL,
  `bairro` text DEFAULT NULL,
  `complemento` text DEFAULT NULL,
  `pontoreferencia` text DEFAULT NULL,
  `municipio` text DEFAULT NULL,
  `cep` text DEFAULT NULL,
  `uf` text DEFAULT NULL,
  `telefone` text DEFAULT NULL,
  `celular` text DEFAULT NULL,
  `fax` text DEFAULT NULL,
  `inscestadual` text DEFAULT NULL,
  `inscmunicipal` text DEFAULT NULL,
  `emailprincipal` text DEFAULT NULL,
  `siteweb` text DEFAULT NULL,
  `versaosistema` text DEFAULT NULL,
  `versaobanco` text DEFAULT NULL,
  `validarcpfcnpj` tinyint(1) DEFAULT NULL,
  `prazovalidadeorcamento` int DEFAULT NULL,
  `perfil` int DEFAULT NULL,
  `smtpserver` text DEFAULT NULL,
  `portasmtp` text DEFAULT NULL,
  `email` text DEFAULT NULL,
  `usuarioemail` text DEFAULT NULL,
  `senhaemail` text DEFAULT NULL,
  `nomeusuarioemail` text DEFAULT NULL,
  `chaveproduto` text DEFAULT NULL,
  `corfundoformularios` text DEFAULT NULL,
  `corfundoformulariopesquisa` text DEFAULT NULL,
  `cordestaquecampo` text DEFAULT NULL,
  `corpadraocampo` text DEFAULT NULL,
  `qtdws` int DEFAULT NULL,
  `aberturacaixa` tinyint(1) DEFAULT NULL,
  `usarssl` tinyint(1) DEFAULT NULL,
  `trabsabados` tinyint(1) DEFAULT NULL,
  `trabdomingos` tinyint(1) DEFAULT NULL,
  `trabferiados` tinyint(1) DEFAULT NULL,
  `atualizarcaixa` tinyint(1) DEFAULT NULL,
  `eassinatura` tinyint(1) DEFAULT NULL,
  `usarcabecalho` tinyint(1) DEFAULT NULL,
  `fichamestreporsecao` tinyint(1) DEFAULT NULL,
  `fichamestreresumo` tinyint(1) DEFAULT NULL,
  `mostrafotocabecalho` tinyint(1) DEFAULT NULL,
  `obrigarcpf` tinyint(1) DEFAULT NULL,
  `obrigarendereco` tinyint(1) DEFAULT NULL,
  `confirmacaoftp` tinyint(1) DEFAULT NULL,
  `usarfontepadraonomexame` tinyint(1) DEFAULT NULL,
  `rtrodape` tinyint(1) DEFAULT NULL,
  `usarprotocolo` tinyint(1) DEFAULT NULL,
  `usarcabinstituicoes` tinyint(1) DEFAULT NULL,
  `importarprepedidos` tinyint(1) DEFAULT NULL,
  `idpostocoletapadrao` int DEFAULT NULL,
  `prazovenctoaposentrega` int DEFAULT NULL,
  `logaracesso` tinyint(1) DEFAULT NULL,
  `idcontabil` int DEFAULT NULL,
  `idetiqueta` int DEFAULT NULL,
  `idconveniopadrao` int DEFAULT NULL,
  `msgrodapelaudos` text DEFAULT NULL,
  `msgrodaperecibopedido` text DEFAULT NULL,
  `jurospadrao` decimal(15,2) DEFAULT NULL,
  `multapadrao` decimal(15,2) DEFAULT NULL,
  `cnes` text DEFAULT NULL,
  `idconselho` int DEFAULT NULL,
  `idsus` int DEFAULT NULL,
  `numeroconselho` text DEFAULT NULL,
  `ufconselho` text DEFAULT NULL,
  `idfuncionariort` int DEFAULT NULL,
  `margemesquerda` decimal(18,4) DEFAULT NULL,
  `margemdireita` decimal(18,4) DEFAULT NULL,
  `margemtopo` decimal(18,4) DEFAULT NULL,
  `margeminferior` decimal(18,4) DEFAULT NULL,
  `agruparassinaturas` int DEFAULT NULL,
  `agruparendereco` int DEFAULT NULL,
  `etiquetapadrao` text DEFAULT NULL,
  `modosimplificado` int DEFAULT NULL,
  `digitarprimeiroexame` int DEFAULT NULL,
  `imprimirliberacao` int DEFAULT NULL,
  `imprimircns` int DEFAULT NULL,
  `mostrarcod` int DEFAULT NULL,
  `ordemimpressaoexames` int DEFAULT NULL,
  `saidapadrao` int DEFAULT NULL,
  `larguracupom` int DEFAULT NULL,
  `nascimento` int DEFAULT NULL,
  `cnae` text DEFAULT NULL,
  `driverpdf` text DEFAULT NULL,
  `horarioentrega` text DEFAULT NULL,
  `pastautilbackup` text DEFAULT NULL,
  `pastaexportacao` text DEFAULT NULL,
  `ftpserver` text DEFAULT NULL,
  `usuarioftp` text DEFAULT NULL,
  `senhaftp` text DEFAULT NULL,
  `linkpaginaresultados` text DEFAULT NULL,
  `impcupom` text DEFAULT NULL,
  `pastaarquivosservidor` text DEFAULT NULL,
  `caminhoraizftp` text DEFAULT NULL,
  `nomewebsiteresultados` text DEFAULT NULL,
  `ipserverweb` text DEFAULT NULL,
  `portabaseweb` text DEFAULT NULL,
  `userbancoweb` text DEFAULT NULL,
  `databasenameweb` text DEFAULT NULL,
  `pswbancoweb` text DEFAULT NULL,
  `validade` date DEFAULT NULL,
  `linhalogo` decimal(18,4) DEFAULT NULL,
  `colunalogo` decimal(18,4) DEFAULT NULL,
  `linhafantasia` decimal(18,4) DEFAULT NULL,
  `colunafantasia` decimal(18,4) DEFAULT NULL,
  `linhaendereco` decimal(18,4) DEFAULT NULL,
  `colunaendereco` decimal(18,4) DEFAULT NULL,
  `linhatelefone` decimal(18,4) DEFAULT NULL,
  `colunatelefone` decimal(18,4) DEFAULT NULL,
  `linhart` decimal(18,4) DEFAULT NULL,
  `colunart` decimal(18,4) DEFAULT NULL,
  `linharegistro` decimal(18,4) DEFAULT NULL,
  `colunaregistro` decimal(18,4) DEFAULT NULL,
  `linhapaciente` decimal(18,4) DEFAULT NULL,
  `colunapaciente` decimal(18,4) DEFAULT NULL,
  `rotulopaciente` int DEFAULT NULL,
  `impfantasia` int DEFAULT NULL,
  `linhaidade` decimal(18,4) DEFAULT NULL,
  `colunaidade` decimal(18,4) DEFAULT NULL,
  `rotuloidade` int DEFAULT NULL,
  `linhacodigo` decimal(18,4) DEFAULT NULL,
  `colunacodigo` decimal(18,4) DEFAULT NULL,
  `rotulocodigo` int DEFAULT NULL,
  `linhacpf` decimal(18,4) DEFAULT NULL,
  `colunacpf` decimal(18,4) DEFAULT NULL,
  `rotulocpf` int DEFAULT NULL,
  `linhacelular` decimal(18,4) DEFAULT NULL,
  `colunacelular` decimal(18,4) DEFAULT NULL,
  `rotulocelular` int DEFAULT NULL,
  `linhamedico` decimal(18,4) DEFAULT NULL,
  `colunamedico` decimal(18,4) DEFAULT NULL,
  `rotulomedico` int DEFAULT NULL,
  `linhasexo` decimal(18,4) DEFAULT NULL,
  `colunasexo` decimal(18,4) DEFAULT NULL,
  `rotulosexo` int DEFAULT NULL,
  `linhadata` decimal(18,4) DEFAULT NULL,
  `colunadata` decimal(18,4) DEFAULT NULL,
  `rotulodata` int DEFAULT NULL,
  `linhaprotocolo` decimal(18,4) DEFAULT NULL,
  `colunaprotocolo` decimal(18,4) DEFAULT NULL,
  `rotuloprotocolo` int DEFAULT NULL,
  `linhaconvenio` decimal(18,4) DEFAULT NULL,
  `colunaconvenio` decimal(18,4) DEFAULT NULL,
  `rotuloconvenio` int DEFAULT NULL,
  `rotulorg` int DEFAULT NULL,
  `rotulolocalizacaopaciente` int DEFAULT NULL,
  `rotulonumeroquarto` int DEFAULT NULL,
  `rotulomatricula` int DEFAULT NULL,
  `tamfontassinatura` int DEFAULT NULL,
  `tamfontfantasia` int DEFAULT NULL,
  `tamfontendereco` int DEFAULT NULL,
  `tamfonttelefone` int DEFAULT NULL,
  `tamfontrt` int DEFAULT NULL,
  `tamfontnumreg` int DEFAULT NULL,
  `tamfontidentificacao` int DEFAULT NULL,
  `linhaplano` decimal(18,4) DEFAULT NULL,
  `colunaplano` decimal(18,4) DEFAULT NULL,
  `rotuloplano` int DEFAULT NULL,
  `linhalogradouro` decimal(18,4) DEFAULT NULL,
  `colunalogradouro` decimal(18,4) DEFAULT NULL,
  `linhabairrocidadeuf` decimal(18,4) DEFAULT NULL,
  `colunabairrocidadeuf` decimal(18,4) DEFAULT NULL,
  `linhacep` decimal(18,4) DEFAULT NULL,
  `colunacep` decimal(18,4) DEFAULT NULL,
  `linhapontoref` decimal(18,4) DEFAULT NULL,
  `colunapontoref` decimal(18,4) DEFAULT NULL,
  `linhasite` decimal(18,4) DEFAULT NULL,
  `colunasite` decimal(18,4) DEFAULT NULL,
  `linhaemail` decimal(18,4) DEFAULT NULL,
  `colunaemail` decimal(18,4) DEFAULT NULL,
  `tamfontsite` int DEFAULT NULL,
  `tamfontlogradouro` int DEFAULT NULL,
  `tamfontbairrocidadeuf` int DEFAULT NULL,
  `tamfontcep` int DEFAULT NULL,
  `tamfontpontoref` int DEFAULT NULL,
  `tamfontemail` int DEFAULT NULL,
  `espacoaposcab` int DEFAULT NULL,
  `qtdhistorico` int DEFAULT NULL,
  `impnomeabaixologo` int DEFAULT NULL,
  `linhacnpj` decimal(18,4) DEFAULT NULL,
  `colunacnpj` decimal(18,4) DEFAULT NULL,
  `linharg` decimal(18,4) DEFAULT NULL,
  `colunarg` decimal(18,4) DEFAULT NULL,
  `linhalocalizacaopaciente` decimal(18,4) DEFAULT NULL,
  `colunalocalizacaopaciente` decimal(18,4) DEFAULT NULL,
  `linhanumeroquarto` decimal(18,4) DEFAULT NULL,
  `colunanumeroquarto` decimal(18,4) DEFAULT NULL,
  `linhamatricula` decimal(18,4) DEFAULT NULL,
  `colunamatricula` decimal(18,4) DEFAULT NULL,
  `tamfontecnpj` int DEFAULT NULL,
  `smsorcamento` text DEFAULT NULL,
  `smscobranca` text DEFAULT NULL,
  `smsentrega` text DEFAULT NULL,
  `smscoleta` text DEFAULT NULL,
  `celularempresasms` text DEFAULT NULL,
  `copiasms` tinyint(1) DEFAULT NULL,
  `paginarconsultapedidos` tinyint(1) DEFAULT NULL,
  `intervalosms` decimal(18,4) DEFAULT NULL,
  `metodoenviosms` int DEFAULT NULL,
  `chavesms1` text DEFAULT NULL,
  `chavesms2` text DEFAULT NULL,
  `chavesms3` text DEFAULT NULL,
  `usuariosms1` text DEFAULT NULL,
  `usuariosms2` text DEFAULT NULL,
  `usuariosms3` text DEFAULT NULL,
  `senhausuariosms1` text DEFAULT NULL,
  `senhausuariosms2` text DEFAULT NULL,
  `senhausuariosms3` text DEFAULT NULL,
  `portasms` text DEFAULT NULL,
  `numerosmsc` text DEFAULT NULL,
  `enviarsms` tinyint(1) DEFAULT NULL,
  `idadepacienteemanos` tinyint(1) DEFAULT NULL,
  `metodoarmazenamento` int DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  `logo` longblob DEFAULT NULL,
  `foto01` int DEFAULT NULL,
  `foto02` int DEFAULT NULL,
  `foto03` int DEFAULT NULL,
  `foto04` int DEFAULT NULL,
  PRIMARY KEY (`idparametro`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbpedidoexameslaudosass` (
  `idpedidosexameslaudosass` int NOT NULL AUTO_INCREMENT,
  `idpedidosexameslaudo` int DEFAULT NULL,
  `assinatura` longblob DEFAULT NULL,
  `numerocontrole` varchar(255) DEFAULT NULL,
  `datahora` datetime DEFAULT NULL,
  `usuariologin` varchar(255) DEFAULT NULL,
  `hashconteudo` text DEFAULT NULL,
  `assinaturadigital` text DEFAULT NULL,
  PRIMARY KEY (`idpedidosexameslaudosass`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbpedidos` (
  `idpedido` int NOT NULL AUTO_INCREMENT,
  `idpostodecoleta` int DEFAULT NULL,
  `idcliente` int DEFAULT NULL,
  `data` date DEFAULT NULL,
  `idrequisitante` int DEFAULT NULL,
  `idinstituicao` int DEFAULT NULL,
  `idconvenio` int DEFAULT NULL,
  `idpedido_p` int DEFAULT NULL,
  `idusuario` int DEFAULT NULL,
  `totalchs` decimal(15,2) DEFAULT NULL,
  `totalreal` decimal(15,2) DEFAULT NULL,
  `qtdexames` int DEFAULT NULL,
  `totaladicional` decimal(15,2) DEFAULT NULL,
  `totaldesconto` decimal(15,2) DEFAULT NULL,
  `totaladiantamento` decimal(15,2) DEFAULT NULL,
  `totalconvenio` decimal(15,2) DEFAULT NULL,
  `totaladicionalclie` decimal(15,2) DEFAULT NULL,
  `totaldescontoclie` decimal(15,2) DEFAULT NULL,
  `totaladicionalconv` decimal(15,2) DEFAULT NULL,
  `totaldescontoconv` decimal(15,2) DEFAULT NULL,
  `totalcliente` decimal(15,2) DEFAULT NULL,
  `horario` varchar(255) DEFAULT NULL,
  `numeroguiaautorizacao` varchar(255) DEFAULT NULL,
  `pacienteinternado` int DEFAULT NULL,
  `numeroguiaprincipal` varchar(255) DEFAULT NULL,
  `dataautorizacao` date DEFAULT NULL,
  `horaautorizacao` varchar(255) DEFAULT NULL,
  `previstaentrega` date DEFAULT NULL,
  `horarioentrega` varchar(255) DEFAULT NULL,
  `senhautorizacao` varchar(255) DEFAULT NULL,
  `validadesenha` date DEFAULT NULL,
  `dum` date DEFAULT NULL,
  `dataemissaoguia` date DEFAULT NULL,
  `idconvenioplano` int DEFAULT NULL,
  `caratersolicitacao` varchar(255) DEFAULT NULL,
  `cid10` varchar(255) DEFAULT NULL,
  `tipoatendimento` int DEFAULT NULL,
  `nivelprioridade` int DEFAULT NULL,
  `indicacaoacidente` int DEFAULT NULL,
  `tipodesaida` int DEFAULT NULL,
  `tipodedoenca` varchar(255) DEFAULT NULL,
  `tempodedoenca` int DEFAULT NULL,
  `undtempodoenca` varchar(255) DEFAULT NULL,
  `indicacaoclinica` text DEFAULT NULL,
  `observacoes` text DEFAULT NULL,
  `numeroquarto` varchar(255) DEFAULT NULL,
  `protocolo` varchar(255) DEFAULT NULL,
  `localizacaopaciente` varchar(255) DEFAULT NULL,
  `idadestr` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idpedido`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbpedidosexames` (
  `idpedidoexame` int NOT NULL AUTO_INCREMENT,
  `idpedido` int DEFAULT NULL,
  `idexame` int DEFAULT NULL,
  `idmaterial` int DEFAULT NULL,
  `idpostodecoleta` int DEFAULT NULL,
  `datacoleta` date DEFAULT NULL,
  `materialpendente` int DEFAULT NULL,
  `dataprevistaentreda` date DEFAULT NULL,
  `horariocoleta` varchar(255) DEFAULT NULL,
  `areacoleta` varchar(255) DEFAULT NULL,
  `valoracobrar` decimal(15,2) DEFAULT NULL,
  `valoracobrarcliente` decimal(15,2) DEFAULT NULL,
  `valoradicionalacobrar` decimal(15,2) DEFAULT NULL,
  `valorpago` decimal(15,2) DEFAULT NULL,
  `idfuncionariocoleta` int DEFAULT NULL,
  `idusuarioinfocoleta` int DEFAULT NULL,
  `senhaautorizacaoconvenio` varchar(255) DEFAULT NULL,
  `enviaremail` int DEFAULT NULL,
  `dataautorizacao` date DEFAULT NULL,
  `qtdch` decimal(15,2) DEFAULT NULL,
  `valorreal` decimal(15,2) DEFAULT NULL,
  `percentualpagoconvenio` decimal(15,2) DEFAULT NULL,
  PRIMARY KEY (`idpedidoexame`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbpedidosexameslaudos` (
  `idpedidoexamelaudo` int NOT NULL AUTO_INCREMENT,
  `idpedidoexame` int DEFAULT NULL,
  `idexamelaudo` int DEFAULT NULL,
  `idpostodecoleta_entrega` int DEFAULT NULL,
  `datadigitacao` date DEFAULT NULL,
  `usuariodigitacao` int DEFAULT NULL,
  `dataultimadigitacao` date DEFAULT NULL,
  `usuarioultimadigitacao` int DEFAULT NULL,
  `dataliberacao` date DEFAULT NULL,
  `usuarioliberacao` int DEFAULT NULL,
  `dataimpressao` date DEFAULT NULL,
  `usuarioimpressao` int DEFAULT NULL,
  `dataultimaimpressao` date DEFAULT NULL,
  `dataenviointernet` date DEFAULT NULL,
  `statusenviointernet` int DEFAULT NULL,
  `usuarioultimaimpressao` int DEFAULT NULL,
  `dataentrega` date DEFAULT NULL,
  `horarioentrega` varchar(255) DEFAULT NULL,
  `entreguepara` varchar(255) DEFAULT NULL,
  `dataenvioapoio` date DEFAULT NULL,
  `horarioenvioapoio` varchar(255) DEFAULT NULL,
  `arquivoapoio` varchar(255) DEFAULT NULL,
  `labapoio` varchar(255) DEFAULT NULL,
  `responsavelapoio` varchar(255) DEFAULT NULL,
  `numeroapoio` varchar(255) DEFAULT NULL,
  `dataretornoapoio` date DEFAULT NULL,
  `horarioretornoapoio` varchar(255) DEFAULT NULL,
  `tipodoc` int DEFAULT NULL,
  `idcaixamovimento` int DEFAULT NULL,
  `numdoc` varchar(255) DEFAULT NULL,
  `pagonaretirada` int DEFAULT NULL,
  `selecionado` int DEFAULT 0,
  `valorpago` decimal(15,2) DEFAULT NULL,
  `horarioliberacao` varchar(255) DEFAULT NULL,
  `idpedidoexamelaudopdf` int DEFAULT NULL,
  `arquivopdf` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idpedidoexamelaudo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbpedidosexameslaudosresultados` (
  `idpedidoexamelaudoresultado` int NOT NULL AUTO_INCREMENT,
  `idpedidoexamelaudo` int DEFAULT NULL,
  `idexamelaudopropriedade` int DEFAULT NULL,
  `resultadonumerico` decimal(18,4) DEFAULT NULL,
  `resultadotextopequeno` text DEFAULT NULL,
  `resultadotextogrande` text DEFAULT NULL,
  `resultadotextograndertf` text DEFAULT NULL,
  `resultadodata` date DEFAULT NULL,
  `textovalidacao` text DEFAULT NULL,
  `resultadoformula` decimal(18,4) DEFAULT NULL,
  `idimagem` int DEFAULT NULL,
  `datadigitacao` date DEFAULT NULL,
  PRIMARY KEY (`idpedidoexamelaudoresultado`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbpedidosmedicamento` (
  `idpedidomedicamento` int NOT NULL AUTO_INCREMENT,
  `medicamento` varchar(255) DEFAULT NULL,
  `idpedido` int DEFAULT NULL,
  PRIMARY KEY (`idpedidomedicamento`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbpostosdecoleta` (
  `idpostodecoleta` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `ativo` int DEFAULT NULL,
  PRIMARY KEY (`idpostodecoleta`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbracas` (
  `idraca` int NOT NULL AUTO_INCREMENT,
  `idespecie` int DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idraca`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbramoatuacao` (
  `idramoatuacao` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idramoatuacao`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbrelatorios` (
  `id_relatorio` int NOT NULL AUTO_INCREMENT,
  `ds_relatorio` varchar(255) DEFAULT NULL,
  `nm_rpt` varchar(255) DEFAULT NULL,
  `tp_selecao` varchar(255) DEFAULT NULL,
  `gp_relatorio` varchar(255) DEFAULT NULL,
  `nm_param01` varchar(255) DEFAULT NULL,
  `tp_param01` varchar(255) DEFAULT NULL,
  `nm_param02` varchar(255) DEFAULT NULL,
  `tp_param02` varchar(255) DEFAULT NULL,
  `nm_param03` varchar(255) DEFAULT NULL,
  `tp_param03` varchar(255) DEFAULT NULL,
  `nm_param04` varchar(255) DEFAULT NULL,
  `tp_param04` varchar(255) DEFAULT NULL,
  `nm_param05` varchar(255) DEFAULT NULL,
  `tp_param05` varchar(255) DEFAULT NULL,
  `nm_param06` varchar(255) DEFAULT NULL,
  `tp_param06` varchar(255) DEFAULT NULL,
  `nm_param07` varchar(255) DEFAULT NULL,
  `tp_param07` varchar(255) DEFAULT NULL,
  `nm_param08` varchar(255) DEFAULT NULL,
  `tp_param08` varchar(255) DEFAULT NULL,
  `nm_param09` varchar(255) DEFAULT NULL,
  `tp_param09` varchar(255) DEFAULT NULL,
  `nm_param10` varchar(255) DEFAULT NULL,
  `tp_param10` varchar(255) DEFAULT NULL,
  `bl_ativo` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`id_relatorio`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbrequisitantes` (
  `idrequisitante` int NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) DEFAULT NULL,
  `idconselho` int DEFAULT NULL,
  `numeronoconselho` varchar(255) DEFAULT NULL,
  `ufconselhodeclasse` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `cpf` varchar(255) DEFAULT NULL,
  `datanascimento` date DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `codmunibge` int DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `logradouro` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `dataatualizacao` date DEFAULT NULL,
  `telefonefixo` varchar(255) DEFAULT NULL,
  `telefonecelular` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `senhaweb` varchar(255) DEFAULT NULL,
  `idcbo` int DEFAULT NULL,
  PRIMARY KEY (`idrequisitante`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbrestatisticas` (
  `idestatistica` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idestatistica`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbsecoes` (
  `idsecao` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `codamb` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idsecao`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbsolictransf` (
  `idsolicita` int DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbtabeladeprecos` (
  `idtabeladeprecos` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `codigotiss` varchar(255) DEFAULT '',
  PRIMARY KEY (`idtabeladeprecos`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbtextoscodificados` (
  `idtextocodificado` int NOT NULL AUTO_INCREMENT,
  `texto` text DEFAULT NULL,
  `atalho` varchar(255) DEFAULT NULL,
  `cultura` int DEFAULT NULL,
  PRIMARY KEY (`idtextocodificado`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbtipologradouro` (
  `idtipologradouro` int NOT NULL AUTO_INCREMENT,
  `codigotiss` varchar(255) DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idtipologradouro`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbunidades` (
  `idunidade` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `sigla` varchar(255) DEFAULT NULL,
  `fracionado` int DEFAULT NULL,
  PRIMARY KEY (`idunidade`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbusuarios` (
  `idusuario` int NOT NULL AUTO_INCREMENT,
  `usuario` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `perfilsistema` int DEFAULT NULL,
  `idgrupousuario` int DEFAULT NULL,
  `dataativacao` date DEFAULT NULL,
  `databloqueio` date DEFAULT NULL,
  `motivobloqueio` varchar(255) DEFAULT NULL,
  `senhausuario` varchar(255) DEFAULT NULL,
  `dataexpiracaosenha` date DEFAULT NULL,
  `foto` longblob DEFAULT NULL,
  PRIMARY KEY (`idusuario`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenex`.`tbworkstations` (
  `idworkstation` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `ipatual` varchar(255) DEFAULT NULL,
  `datacadastro` date DEFAULT NULL,
  `dataultimoacesso` date DEFAULT NULL,
  `horarioultimoacesso` varchar(255) DEFAULT NULL,
  `horarioultimomovimento` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idworkstation`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- frmParametros fills its default-label combo from "tbetiquetas" (idetiqueta, descricao);
-- the label layouts are kept in tbetiquetas2.
CREATE OR REPLACE DEFINER = 'jalnenex'@'localhost' VIEW `jalnenex`.`tbetiquetas` AS
  SELECT `idetiqueta`, `descricao` FROM `jalnenex`.`tbetiquetas2`;

-- clsLimpezaBase calls these; each deletes what its counting query counts. The view and the
-- procedures belong to the program's user (DEFINER), so its backup (mysqldump --routines) can read
-- them and its restore can create them again.
DELIMITER //
CREATE OR REPLACE DEFINER = 'jalnenex'@'localhost' PROCEDURE `jalnenex`.`LimparPaciente`()
BEGIN
  DELETE p FROM tbpaciente p
   WHERE NOT EXISTS (SELECT 1 FROM tbexame_paciente e WHERE e.idpaciente = p.idpaciente)
     AND NOT EXISTS (SELECT 1 FROM tbatendimentos a WHERE a.idpaciente = p.idpaciente);
END //
CREATE OR REPLACE DEFINER = 'jalnenex'@'localhost' PROCEDURE `jalnenex`.`LimparSolicitacoes`()
BEGIN
  DELETE FROM tbexame_paciente WHERE idsolicita NOT IN (SELECT idsolicita FROM tbsolictransf);
END //
DELIMITER ;

-- ---------------------------------------------------------------------------
-- jalnenexweb: the web database (vNomeEsquemaWeb & ".tbX"). Same tables as jalnenex, plus the
-- pre-order (_p) tables that the web side fills and frmImportarPedidosPosto reads.
-- ---------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbalcadas` LIKE `jalnenex`.`tbalcadas`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbalcadasgrupo` LIKE `jalnenex`.`tbalcadasgrupo`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbaparelhos` LIKE `jalnenex`.`tbaparelhos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbatendimentos` LIKE `jalnenex`.`tbatendimentos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbbackups` LIKE `jalnenex`.`tbbackups`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbbancos` LIKE `jalnenex`.`tbbancos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbcaixa` LIKE `jalnenex`.`tbcaixa`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbcaixamovimento` LIKE `jalnenex`.`tbcaixamovimento`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbcbo` LIKE `jalnenex`.`tbcbo`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbcbogrupo` LIKE `jalnenex`.`tbcbogrupo`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbcep` LIKE `jalnenex`.`tbcep`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbclientes` LIKE `jalnenex`.`tbclientes`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbcodcontabil` LIKE `jalnenex`.`tbcodcontabil`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbconselhos` LIKE `jalnenex`.`tbconselhos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbcontacorrente` LIKE `jalnenex`.`tbcontacorrente`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbconveioexamepreco` LIKE `jalnenex`.`tbconveioexamepreco`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbconvenioplanos` LIKE `jalnenex`.`tbconvenioplanos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbconvenios` LIKE `jalnenex`.`tbconvenios`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbempresas` LIKE `jalnenex`.`tbempresas`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbespecie` LIKE `jalnenex`.`tbespecie`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbespecies` LIKE `jalnenex`.`tbespecies`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbestatisticaexames` LIKE `jalnenex`.`tbestatisticaexames`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbetiquetas2` LIKE `jalnenex`.`tbetiquetas2`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbetiquetastmp` LIKE `jalnenex`.`tbetiquetastmp`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexame_paciente` LIKE `jalnenex`.`tbexame_paciente`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexamemedicamento` LIKE `jalnenex`.`tbexamemedicamento`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexamepreco` LIKE `jalnenex`.`tbexamepreco`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexames` LIKE `jalnenex`.`tbexames`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexamesapoio` LIKE `jalnenex`.`tbexamesapoio`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexamesapoioalvaro` LIKE `jalnenex`.`tbexamesapoioalvaro`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexamesapoiodb` LIKE `jalnenex`.`tbexamesapoiodb`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexamesapoiohermes` LIKE `jalnenex`.`tbexamesapoiohermes`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexamesapoioparam` LIKE `jalnenex`.`tbexamesapoioparam`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexameslaudos` LIKE `jalnenex`.`tbexameslaudos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexameslaudosexcecoes` LIKE `jalnenex`.`tbexameslaudosexcecoes`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexameslaudospropriedades` LIKE `jalnenex`.`tbexameslaudospropriedades`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbexameslaudospropriedadesvlref` LIKE `jalnenex`.`tbexameslaudospropriedadesvlref`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbferiados` LIKE `jalnenex`.`tbferiados`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbformularios` LIKE `jalnenex`.`tbformularios`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbfornecedorcontatos` LIKE `jalnenex`.`tbfornecedorcontatos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbfornecedores` LIKE `jalnenex`.`tbfornecedores`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbfuncionarios` LIKE `jalnenex`.`tbfuncionarios`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbgrupoexames` LIKE `jalnenex`.`tbgrupoexames`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbgrupoexamesexames` LIKE `jalnenex`.`tbgrupoexamesexames`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbgrupousuarios` LIKE `jalnenex`.`tbgrupousuarios`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbimagens` LIKE `jalnenex`.`tbimagens`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbinstituicoes` LIKE `jalnenex`.`tbinstituicoes`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbinstituicoesrequisitantes` LIKE `jalnenex`.`tbinstituicoesrequisitantes`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbintegracaoresultados` LIKE `jalnenex`.`tbintegracaoresultados`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbintegracaoresultadospropriedades` LIKE `jalnenex`.`tbintegracaoresultadospropriedades`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tblaboratoriosapoio` LIKE `jalnenex`.`tblaboratoriosapoio`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tblaboratoriosapoioconf` LIKE `jalnenex`.`tblaboratoriosapoioconf`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tblog` LIKE `jalnenex`.`tblog`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tblogregistro` LIKE `jalnenex`.`tblogregistro`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tblotesdb` LIKE `jalnenex`.`tblotesdb`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbmateriais` LIKE `jalnenex`.`tbmateriais`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbmateriaisespeciais` LIKE `jalnenex`.`tbmateriaisespeciais`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbmedicamentos` LIKE `jalnenex`.`tbmedicamentos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbmetodologias` LIKE `jalnenex`.`tbmetodologias`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tborcamentos` LIKE `jalnenex`.`tborcamentos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tborcamentosexames` LIKE `jalnenex`.`tborcamentosexames`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpaciente` LIKE `jalnenex`.`tbpaciente`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbparametros` LIKE `jalnenex`.`tbparametros`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpedidoexameslaudosass` LIKE `jalnenex`.`tbpedidoexameslaudosass`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpedidos` LIKE `jalnenex`.`tbpedidos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpedidosexames` LIKE `jalnenex`.`tbpedidosexames`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpedidosexameslaudos` LIKE `jalnenex`.`tbpedidosexameslaudos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpedidosexameslaudosresultados` LIKE `jalnenex`.`tbpedidosexameslaudosresultados`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpedidosmedicamento` LIKE `jalnenex`.`tbpedidosmedicamento`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpostosdecoleta` LIKE `jalnenex`.`tbpostosdecoleta`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbracas` LIKE `jalnenex`.`tbracas`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbramoatuacao` LIKE `jalnenex`.`tbramoatuacao`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbrelatorios` LIKE `jalnenex`.`tbrelatorios`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbrequisitantes` LIKE `jalnenex`.`tbrequisitantes`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbrestatisticas` LIKE `jalnenex`.`tbrestatisticas`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbsecoes` LIKE `jalnenex`.`tbsecoes`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbsolictransf` LIKE `jalnenex`.`tbsolictransf`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbtabeladeprecos` LIKE `jalnenex`.`tbtabeladeprecos`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbtextoscodificados` LIKE `jalnenex`.`tbtextoscodificados`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbtipologradouro` LIKE `jalnenex`.`tbtipologradouro`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbunidades` LIKE `jalnenex`.`tbunidades`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbusuarios` LIKE `jalnenex`.`tbusuarios`;
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbworkstations` LIKE `jalnenex`.`tbworkstations`;

-- The web tbmunicipio has no idmunicipio: clnMunicipioWeb reads its columns by position
-- (codmunibge, descricao, coduf, nomeuf, siglauf).
CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbmunicipio` (
  `codmunibge` int NOT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  `coduf` varchar(255) DEFAULT NULL,
  `nomeuf` varchar(255) DEFAULT NULL,
  `siglauf` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`codmunibge`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbclientes_p` (
  `idcliente_p` int NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) DEFAULT NULL,
  `cpf` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `numcartaonacional` varchar(255) DEFAULT NULL,
  `nomeresponsavel` varchar(255) DEFAULT NULL,
  `parentesco` varchar(255) DEFAULT NULL,
  `vet` int DEFAULT NULL,
  `datanascimento` date DEFAULT NULL,
  `sexo` int DEFAULT NULL,
  `telefonefixo` varchar(255) DEFAULT NULL,
  `telefonecelular` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `logradouro` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `codmunibge` int DEFAULT NULL,
  `datacadastro` date DEFAULT NULL,
  `fumante` int DEFAULT NULL,
  `hipertenso` int DEFAULT NULL,
  `diabetico` int DEFAULT NULL,
  `idconvenio` int DEFAULT NULL,
  `idespecie` int DEFAULT NULL,
  `idraca` int DEFAULT NULL,
  `idadevet` int DEFAULT NULL,
  `peso` decimal(18,4) DEFAULT NULL,
  `altura` decimal(18,4) DEFAULT NULL,
  `relacaoconvenio` int DEFAULT NULL,
  `matriculaconvenio` varchar(255) DEFAULT NULL,
  `senhaweb` varchar(255) DEFAULT NULL,
  `validadecartao` date DEFAULT NULL,
  `gruposanguineo` varchar(255) DEFAULT NULL,
  `fatorrh` varchar(255) DEFAULT NULL,
  `nomemae` varchar(255) DEFAULT NULL,
  `nomesocial` varchar(255) DEFAULT NULL,
  `foto` longblob DEFAULT NULL,
  `codsistemaorigem` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idcliente_p`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbrequisitantes_p` (
  `idrequisitante_p` int NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) DEFAULT NULL,
  `idconselho` int DEFAULT NULL,
  `numeronoconselho` varchar(255) DEFAULT NULL,
  `ufconselhodeclasse` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `cpf` varchar(255) DEFAULT NULL,
  `datanascimento` date DEFAULT NULL,
  `cep` varchar(255) DEFAULT NULL,
  `codmunibge` int DEFAULT NULL,
  `bairro` varchar(255) DEFAULT NULL,
  `logradouro` varchar(255) DEFAULT NULL,
  `numero` varchar(255) DEFAULT NULL,
  `complemento` varchar(255) DEFAULT NULL,
  `uf` varchar(255) DEFAULT NULL,
  `dataatualizacao` date DEFAULT NULL,
  `telefonefixo` varchar(255) DEFAULT NULL,
  `telefonecelular` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `senhaweb` varchar(255) DEFAULT NULL,
  `idcbo` int DEFAULT NULL,
  PRIMARY KEY (`idrequisitante_p`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpedidos_p` (
  `idpedido_p` int NOT NULL AUTO_INCREMENT,
  `idpedido_lab` int DEFAULT NULL,
  `idcliente_p` int DEFAULT NULL,
  `idrequisitante_p` int DEFAULT NULL,
  `fechado` int DEFAULT NULL,
  `idpostodecoleta` int DEFAULT NULL,
  `idcliente` int DEFAULT NULL,
  `data` date DEFAULT NULL,
  `idrequisitante` int DEFAULT NULL,
  `idinstituicao` int DEFAULT NULL,
  `idconvenio` int DEFAULT NULL,
  `idusuario` int DEFAULT NULL,
  `totalchs` decimal(15,2) DEFAULT NULL,
  `totalreal` decimal(15,2) DEFAULT NULL,
  `qtdexames` int DEFAULT NULL,
  `totaladicional` decimal(15,2) DEFAULT NULL,
  `totaldesconto` decimal(15,2) DEFAULT NULL,
  `totaladiantamento` decimal(15,2) DEFAULT NULL,
  `totalconvenio` decimal(15,2) DEFAULT NULL,
  `totaladicionalclie` decimal(15,2) DEFAULT NULL,
  `totaldescontoclie` decimal(15,2) DEFAULT NULL,
  `totaladicionalconv` decimal(15,2) DEFAULT NULL,
  `totaldescontoconv` decimal(15,2) DEFAULT NULL,
  `totalcliente` decimal(15,2) DEFAULT NULL,
  `horario` varchar(255) DEFAULT NULL,
  `numeroguiaautorizacao` varchar(255) DEFAULT NULL,
  `pacienteinternado` int DEFAULT NULL,
  `numeroguiaprincipal` varchar(255) DEFAULT NULL,
  `dataautorizacao` date DEFAULT NULL,
  `horaautorizacao` varchar(255) DEFAULT NULL,
  `previstaentrega` date DEFAULT NULL,
  `horarioentrega` varchar(255) DEFAULT NULL,
  `senhautorizacao` varchar(255) DEFAULT NULL,
  `validadesenha` date DEFAULT NULL,
  `dum` date DEFAULT NULL,
  `dataemissaoguia` date DEFAULT NULL,
  `idconvenioplano` int DEFAULT NULL,
  `caratersolicitacao` varchar(255) DEFAULT NULL,
  `cid10` varchar(255) DEFAULT NULL,
  `tipoatendimento` int DEFAULT NULL,
  `nivelprioridade` int DEFAULT NULL,
  `indicacaoacidente` int DEFAULT NULL,
  `tipodesaida` int DEFAULT NULL,
  `tipodedoenca` varchar(255) DEFAULT NULL,
  `tempodedoenca` int DEFAULT NULL,
  `undtempodoenca` varchar(255) DEFAULT NULL,
  `indicacaoclinica` text DEFAULT NULL,
  `observacoes` text DEFAULT NULL,
  `numeroquarto` varchar(255) DEFAULT NULL,
  `protocolo` varchar(255) DEFAULT NULL,
  `localizacaopaciente` varchar(255) DEFAULT NULL,
  `idadestr` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idpedido_p`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpedidosexames_p` (
  `idpedidoexame_p` int NOT NULL AUTO_INCREMENT,
  `idpedido_p` int DEFAULT NULL,
  `idexame` int DEFAULT NULL,
  `idmaterial` int DEFAULT NULL,
  `idpostodecoleta` int DEFAULT NULL,
  `datacoleta` date DEFAULT NULL,
  `materialpendente` int DEFAULT NULL,
  `dataprevistaentreda` date DEFAULT NULL,
  `horariocoleta` varchar(255) DEFAULT NULL,
  `areacoleta` varchar(255) DEFAULT NULL,
  `valoracobrar` decimal(15,2) DEFAULT NULL,
  `valoracobrarcliente` decimal(15,2) DEFAULT NULL,
  `valoradicionalacobrar` decimal(15,2) DEFAULT NULL,
  `valorpago` decimal(15,2) DEFAULT NULL,
  `idfuncionariocoleta` int DEFAULT NULL,
  `idusuarioinfocoleta` int DEFAULT NULL,
  `senhaautorizacaoconvenio` varchar(255) DEFAULT NULL,
  `enviaremail` int DEFAULT NULL,
  `dataautorizacao` date DEFAULT NULL,
  `qtdch` decimal(15,2) DEFAULT NULL,
  `valorreal` decimal(15,2) DEFAULT NULL,
  `percentualpagoconvenio` decimal(15,2) DEFAULT NULL,
  PRIMARY KEY (`idpedidoexame_p`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpedidosmedicamento_p` (
  `idpedidomedicamento_p` int NOT NULL AUTO_INCREMENT,
  `idpedido_p` int DEFAULT NULL,
  `medicamento` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idpedidomedicamento_p`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ---------------------------------------------------------------------------
-- jalnenexmonitor: the monitor database of the *LM classes (jalnenexmonitor.tbX)
-- ---------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbalcadas` LIKE `jalnenex`.`tbalcadas`;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbclientes` (
  `idcliente` int NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) DEFAULT NULL,
  `cpf` varchar(255) DEFAULT NULL,
  `rg` varchar(255) DEFAULT NULL,
  `nomeresponsavel` varchar(255) DEFAULT NULL,
  `datanascimento` date DEFAULT NULL,
  `sexo` int DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `datacadastro` date DEFAULT NULL,
  `codsistemaorigem` varchar(255) DEFAULT NULL,
  `senhaweb` varchar(255) DEFAULT NULL,
  `idusuario` int DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  `nomesocial` varchar(255) DEFAULT NULL,
  `nomemae` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idcliente`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbempresas` (
  `idempresa` int NOT NULL AUTO_INCREMENT,
  `nomerazao` varchar(255) DEFAULT NULL,
  `nomefantasia` varchar(255) DEFAULT NULL,
  `cnpj` varchar(255) DEFAULT NULL,
  `siteweb` varchar(255) DEFAULT NULL,
  `chaveproduto` varchar(255) DEFAULT NULL,
  `qtdlicencas` int DEFAULT NULL,
  `enderecocompleto` varchar(255) DEFAULT NULL,
  `telefonescontato` varchar(255) DEFAULT NULL,
  `emailprincipal` varchar(255) DEFAULT NULL,
  `responsaveltecnico` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idempresa`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbexames` (
  `idexame` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `abreviacao` varchar(255) DEFAULT NULL,
  `codsistemaorigem` varchar(255) DEFAULT NULL,
  `material` varchar(255) DEFAULT NULL,
  `metodologia` varchar(255) DEFAULT NULL,
  `tiporesultadoweb` int DEFAULT NULL,
  `qtdparciais` int DEFAULT NULL,
  `idsecao` int DEFAULT NULL,
  `ativo` tinyint(1) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idexame`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbgrupousuarios` (
  `idgrupousuario` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `observacoes` text DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idgrupousuario`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbinstituicoes` (
  `idinstituicao` int NOT NULL AUTO_INCREMENT,
  `razaosocial` varchar(255) DEFAULT NULL,
  `cnpj` varchar(255) DEFAULT NULL,
  `cnes` varchar(255) DEFAULT NULL,
  `conselho` varchar(255) DEFAULT NULL,
  `numeroconselho` varchar(255) DEFAULT NULL,
  `ufconselho` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `senhaweb` varchar(255) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idinstituicao`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tblocaisdecoleta` (
  `idlocaldecoleta` int NOT NULL AUTO_INCREMENT,
  `idinstituicao` int DEFAULT NULL,
  `descricao` varchar(255) DEFAULT NULL,
  `ativo` tinyint(1) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idlocaldecoleta`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- The monitor's materials are the web database's (published by frmAtualizaTabelasWeb with the
-- laboratory's ids, read by frmImportarPedidosPosto as jalnenexweb.tbmateriais).
CREATE OR REPLACE DEFINER = 'jalnenex'@'localhost' VIEW `jalnenexmonitor`.`tbmateriais` AS
  SELECT * FROM `jalnenexweb`.`tbmateriais`;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbmicrorganismos` (
  `idmicrorganismo` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `ativo` tinyint(1) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idmicrorganismo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbpedidosweb` (
  `idpedidoweb` int NOT NULL AUTO_INCREMENT,
  `idusuario` int DEFAULT NULL,
  `tipoatendimento` int DEFAULT NULL,
  `indicacaoacidente` int DEFAULT NULL,
  `tipodesaida` int DEFAULT NULL,
  `tipodedoenca` varchar(255) DEFAULT NULL,
  `tempodedoenca` int DEFAULT NULL,
  `undtempodoenca` varchar(255) DEFAULT NULL,
  `indicacaoclinica` text DEFAULT NULL,
  `previstaentrega` date DEFAULT NULL,
  `horarioentrega` varchar(255) DEFAULT NULL,
  `data` date DEFAULT NULL,
  `horario` varchar(255) DEFAULT NULL,
  `idcliente` int DEFAULT NULL,
  `idadestr` varchar(255) DEFAULT NULL,
  `idrequisitante` int DEFAULT NULL,
  `observacoes` text DEFAULT NULL,
  `qtdexames` int DEFAULT NULL,
  `pacienteinternado` tinyint(1) DEFAULT NULL,
  `numeroquarto` varchar(255) DEFAULT NULL,
  `localizacaopaciente` varchar(255) DEFAULT NULL,
  `nivelprioridade` int DEFAULT NULL,
  `protocolo` varchar(255) DEFAULT NULL,
  `dataautorizacao` date DEFAULT NULL,
  `numeroguiaautorizacao` varchar(255) DEFAULT NULL,
  `horaautorizacao` varchar(255) DEFAULT NULL,
  `dataemissaoguia` date DEFAULT NULL,
  `numeroguiaprincipal` varchar(255) DEFAULT NULL,
  `senhautorizacao` varchar(255) DEFAULT NULL,
  `validadesenha` date DEFAULT NULL,
  `caratersolicitacao` varchar(255) DEFAULT NULL,
  `cid10` varchar(255) DEFAULT NULL,
  `dum` date DEFAULT NULL,
  `idinstituicao` int DEFAULT NULL,
  `idpedidosistemaorigem` varchar(255) DEFAULT NULL,
  `datarecebimentoped` date DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idpedidoweb`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbpedidoswebexames` (
  `idpedidowebexame` int NOT NULL AUTO_INCREMENT,
  `idpedidoweb` int DEFAULT NULL,
  `idexame` int DEFAULT NULL,
  `idmaterial` int DEFAULT NULL,
  `datacoleta` date DEFAULT NULL,
  `horariocoleta` varchar(255) DEFAULT NULL,
  `responsavelcoleta` varchar(255) DEFAULT NULL,
  `areacoleta` varchar(255) DEFAULT NULL,
  `materialpendente` tinyint(1) DEFAULT NULL,
  `priorizar` tinyint(1) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  `dataprevistaentreda` date DEFAULT NULL,
  PRIMARY KEY (`idpedidowebexame`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbpedidoswebexameslog` (
  `idpedidoswebexameslog` int NOT NULL AUTO_INCREMENT,
  `idpedidowebexame` int DEFAULT NULL,
  `recusado` tinyint(1) DEFAULT NULL,
  `log` text DEFAULT NULL,
  PRIMARY KEY (`idpedidoswebexameslog`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbprotocolo` (
  `idprotocolo` int NOT NULL AUTO_INCREMENT,
  `numprotocolo` varchar(255) DEFAULT NULL,
  `os` varchar(255) DEFAULT NULL,
  `data` date DEFAULT NULL,
  `idcliente` int DEFAULT NULL,
  `idinstituicao` int DEFAULT NULL,
  `idrequisitante` int DEFAULT NULL,
  `idlocalcoleta` int DEFAULT NULL,
  `responsavelcoleta` varchar(255) DEFAULT NULL,
  `datacoleta` date DEFAULT NULL,
  `horariocoleta` varchar(255) DEFAULT NULL,
  `origemcadastro` int DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idprotocolo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbprotocoloexames` (
  `idprotocoloexame` int NOT NULL AUTO_INCREMENT,
  `idprotocolo` int DEFAULT NULL,
  `idexame` int DEFAULT NULL,
  `idstatus` int DEFAULT NULL,
  `idstatusamostra` int DEFAULT NULL,
  `parc24` varchar(255) DEFAULT NULL,
  `parc48` varchar(255) DEFAULT NULL,
  `parc72` varchar(255) DEFAULT NULL,
  `parc96` varchar(255) DEFAULT NULL,
  `parcfinal` varchar(255) DEFAULT NULL,
  `gram` varchar(255) DEFAULT NULL,
  `microorganismo` varchar(255) DEFAULT NULL,
  `idmicrorganismo` int DEFAULT NULL,
  `observacoes` text DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  `enderecoarquivo` varchar(255) DEFAULT NULL,
  `responsavelcoleta` varchar(255) DEFAULT NULL,
  `datacoleta` date DEFAULT NULL,
  `horariocoleta` varchar(255) DEFAULT NULL,
  `resultado` text DEFAULT NULL,
  PRIMARY KEY (`idprotocoloexame`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbrequisitantes` (
  `idrequisitante` int NOT NULL AUTO_INCREMENT,
  `nome` varchar(255) DEFAULT NULL,
  `idusuario` int DEFAULT NULL,
  `profissao` varchar(255) DEFAULT NULL,
  `nomeconselho` varchar(255) DEFAULT NULL,
  `numeronoconselho` varchar(255) DEFAULT NULL,
  `ufconselhodeclasse` varchar(255) DEFAULT NULL,
  `email` varchar(255) DEFAULT NULL,
  `cnse` varchar(255) DEFAULT NULL,
  `senhaweb` varchar(255) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idrequisitante`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbsecoes` (
  `idsecao` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idsecao`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbstatus` (
  `idstatus` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idstatus`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbstatusamostra` (
  `idstatusamostra` int NOT NULL AUTO_INCREMENT,
  `descricao` varchar(255) DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idstatusamostra`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexmonitor`.`tbusuarios` (
  `idusuario` int NOT NULL AUTO_INCREMENT,
  `usuario` varchar(255) DEFAULT NULL,
  `nome` varchar(255) DEFAULT NULL,
  `perfilsistema` int DEFAULT NULL,
  `dataativacao` date DEFAULT NULL,
  `databloqueio` date DEFAULT NULL,
  `motivobloqueio` varchar(255) DEFAULT NULL,
  `senhausuario` varchar(255) DEFAULT NULL,
  `dataexpiracaosenha` date DEFAULT NULL,
  `idgrupousuario` int DEFAULT NULL,
  `trocarsenha` tinyint(1) DEFAULT NULL,
  `idinstituicao` int DEFAULT NULL,
  `idempresa` int DEFAULT NULL,
  PRIMARY KEY (`idusuario`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ---------------------------------------------------------------------------
-- jalnenexsite: the site database that strConexaoSiteWC points at
-- (frmvideotutoriais: tbvideos; modJalnenex.ExportaLeiaute.vb: tbjalnenexleiautes)
-- ---------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS `jalnenexsite`.`tbvideos` (
  `idvideo` int NOT NULL AUTO_INCREMENT,
  `data` date DEFAULT NULL,
  `descricao` text DEFAULT NULL,
  `idsistema` int DEFAULT NULL,
  `link` varchar(255) DEFAULT NULL,
  `tipo` int DEFAULT NULL,
  `titulo` varchar(255) DEFAULT NULL,
  PRIMARY KEY (`idvideo`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS `jalnenexsite`.`tbjalnenexleiautes` (
  `descricao` text DEFAULT NULL,
  `linkpdf` varchar(255) DEFAULT NULL,
  `linktxt` varchar(255) DEFAULT NULL,
  `descricaoleiaute` text DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ---------------------------------------------------------------------------
-- portalresultados: results portal (frmImpLaudos.AssinaturasFTP.vb, portalresultados.tbX)
-- ---------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS `portalresultados`.`tbjalnenex_resultados` (
  `idlaboratorio` int DEFAULT NULL,
  `laboratorio` varchar(255) DEFAULT NULL,
  `idpedido` int DEFAULT NULL,
  `idclciente` int DEFAULT NULL,
  `datapedido` date DEFAULT NULL,
  `dataenvio` date DEFAULT NULL,
  `horarioenvio` varchar(8) DEFAULT NULL,
  `usuario` varchar(255) DEFAULT NULL,
  `chaveacesso` varchar(255) DEFAULT NULL,
  `nomecliente` varchar(255) DEFAULT NULL,
  `idade` varchar(255) DEFAULT NULL,
  `arquivo` varchar(255) DEFAULT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ---------------------------------------------------------------------------
-- Rows the program needs to start
-- ---------------------------------------------------------------------------

-- Parameters, row 1. The web access data match the program's settings (My.Settings:
-- 127.0.0.1:3306, user jalnenex, database jalnenexweb). The result files are exported to the
-- folder exportacao in the program's current folder. The result page (frmImpLaudos, in 1/100
-- inch) fits A4: left edge 40, right edge 740 + 50, footer rule at 1000 + 60; the patient and
-- requester lines and the date, each with its label, above the results.
INSERT IGNORE INTO `jalnenex`.`tbparametros`
  (`idparametro`, `idempresa`, `nomerazao`, `nomefantasia`, `cnpj`, `logradouro`, `numero`, `bairro`,
   `complemento`, `pontoreferencia`, `municipio`, `cep`, `uf`, `telefone`, `celular`, `fax`,
   `inscestadual`, `inscmunicipal`, `emailprincipal`, `siteweb`,
   `versaosistema`, `versaobanco`,
   `validarcpfcnpj`, `prazovalidadeorcamento`, `aberturacaixa`, `atualizarcaixa`, `usarssl`,
   `trabsabados`, `trabdomingos`, `trabferiados`, `eassinatura`, `usarcabecalho`,
   `fichamestreporsecao`, `fichamestreresumo`, `mostrafotocabecalho`, `obrigarcpf`, `obrigarendereco`,
   `confirmacaoftp`, `usarfontepadraonomexame`, `rtrodape`, `usarprotocolo`, `usarcabinstituicoes`,
   `importarprepedidos`, `logaracesso`, `copiasms`, `paginarconsultapedidos`, `enviarsms`,
   `idadepacienteemanos`,
   `idpostocoletapadrao`, `idconveniopadrao`, `idsus`, `idcontabil`, `idetiqueta`, `idconselho`,
   `idfuncionariort`, `prazovenctoaposentrega`, `jurospadrao`, `multapadrao`,
   `margemesquerda`, `margemdireita`, `margemtopo`, `margeminferior`,
   `linhapaciente`, `colunapaciente`, `rotulopaciente`, `linhamedico`, `colunamedico`, `rotulomedico`,
   `linhadata`, `colunadata`, `rotulodata`,
   `agruparassinaturas`, `agruparendereco`, `modosimplificado`, `digitarprimeiroexame`,
   `imprimirliberacao`, `imprimircns`, `mostrarcod`, `ordemimpressaoexames`, `saidapadrao`,
   `larguracupom`, `nascimento`, `metodoarmazenamento`, `metodoenviosms`, `qtdhistorico`,
   `espacoaposcab`, `impnomeabaixologo`, `impfantasia`,
   `ipserverweb`, `portabaseweb`, `userbancoweb`, `pswbancoweb`, `databasenameweb`,
   `tamfontassinatura`, `tamfontfantasia`, `tamfontendereco`, `tamfonttelefone`, `tamfontrt`, `tamfontnumreg`, `tamfontidentificacao`, `tamfontsite`, `tamfontlogradouro`, `tamfontbairrocidadeuf`, `tamfontcep`, `tamfontpontoref`, `tamfontemail`, `tamfontecnpj`, `etiquetapadrao`,
   `foto01`, `foto02`, `foto03`, `foto04`, `pastaexportacao`)
VALUES
  (1, 0, 'LABORATORIO', 'LABORATORIO', '', '', '', '',
   '', '', '', '', '', '', '', '',
   '', '', '', '',
   '1.0.0.0', '1.0.0.0',
   0, 30, 0, 0, 0,
   0, 0, 0, 0, 0,
   0, 0, 0, 0, 0,
   0, 0, 0, 0, 0,
   0, 0, 0, 0, 0,
   0,
   1, 0, 0, 0, 0, 0,
   0, 0, 0, 0,
   40, 740, 100, 1000,
   60, 40, -1, 80, 40, -1,
   60, 600, -1,
   0, 0, 0, 0,
   0, 0, 0, 0, 0,
   0, 0, 0, 0, 0,
   0, 0, 0,
   '127.0.0.1', '3306', 'jalnenex', 'jalnenex', 'jalnenexweb',
   10, 10, 10, 10, 10, 10, 10, 10, 10, 10, 10, 10, 10, 10, '1',
   0, 0, 0, 0, 'exportacao');

-- The collection post that idpostocoletapadrao names (ativo holds VB True, -1).
INSERT IGNORE INTO `jalnenex`.`tbpostosdecoleta` (`idpostodecoleta`, `descricao`, `ativo`)
VALUES (1, 'POSTO PRINCIPAL', -1);

-- The administrator: user admin, password admin (plain text, as clnUsuarios stores it),
-- perfilsistema 3 = Administrador.
INSERT IGNORE INTO `jalnenex`.`tbgrupousuarios` (`idgrupousuario`, `descricao`, `observacoes`)
VALUES (1, 'ADMINISTRADORES', '');
INSERT IGNORE INTO `jalnenex`.`tbusuarios`
  (`idusuario`, `usuario`, `nome`, `perfilsistema`, `idgrupousuario`, `dataativacao`,
   `databloqueio`, `motivobloqueio`, `senhausuario`, `dataexpiracaosenha`)
VALUES (1, 'admin', 'ADMINISTRADOR', 3, 1, '2024-01-01', NULL, '', 'admin', '2099-12-31');

-- ---------------------------------------------------------------------------
-- Result files sent to the internet (frmImpLaudos): clsDados.gravaBlobResultado keeps the PDF in
-- the web database and tbpedidosexameslaudos.idpedidoexamelaudopdf names its row; the merged PDF
-- of a monitor protocol (MesclarPDFsEGravarNoBancoDeDados) goes to tbprotocolo.laudopdf.
-- ---------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS `jalnenexweb`.`tbpedidosexameslaudospdf` (
  `idpedidoexamelaudopdf` int NOT NULL AUTO_INCREMENT,
  `idpedidoexamelaudo` int DEFAULT NULL,
  `tipoleiaute` int DEFAULT NULL,
  `nomearquivo` varchar(255) DEFAULT NULL,
  `arquivo` longblob DEFAULT NULL,
  `datagravacao` datetime DEFAULT NULL,
  PRIMARY KEY (`idpedidoexamelaudopdf`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

ALTER TABLE `jalnenexmonitor`.`tbprotocolo` ADD COLUMN IF NOT EXISTS `laudopdf` longblob DEFAULT NULL;
