' Holds the program-wide state as public fields: connection strings, login data, feature flags,
' database server settings, header print positions, FTP and SMS settings, and form colors. Any
' code in the program can read or change these fields. ChecaVersao compares the program version in
' vVersao with the version stored in parameter row 1, using CompararVersoes to decide which is
' newer. When the program is newer, it runs the database update and then records the new version;
' when it is older, it ends the program. vVersao must be set before ChecaVersao runs.
' RemoveAlinhamentoCentralizado runs a single update statement through clsDados.
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports ClosedXML.Excel

Partial Module modJalnenex

    Public vParametrosAtivos As Boolean
    Public vSysPerf As String
    Public varCodUsuario As Integer
    Public strConexaoBanco As String
    Public strConexaoImporta As String
    Public strConexao As String
    Public strConexaoSiteWC As String
    Public strConexaoPostgres As String
    Public strConexaoMySql As String
    Public vUsuario As String
    Public vAdmin As String
    Public vOperador As String
    Public vSenha As String
    ''' <summary>
    ''' Fixed codes 1, 2 and 3 are set here as initial values, but they are ordinary public fields,
    ''' so any code can overwrite them.
    ''' </summary>
    Public vCodApoioDB As Integer = 1
    Public vCodApoioAlvaro As Integer = 2
    Public vCodApoioHermesPardini As Integer = 3
    Public vUsarProtocolo As Boolean
    Public vHabilitarSMS As Boolean
    Public vHabilitarVet As Boolean
    Public vHabilitarXML As Boolean
    Public vHabilitarWeb As Boolean
    Public vMostrarTextoMenuPrin As Boolean
    Public LoginSis As Boolean
    Public vAbortarDigitacao As Boolean
    Public vVersao As String
    Public vStatusServer As String
    Public vGerarCodigo As Boolean
    Public vCaixaAberto As Boolean
    Public vatualizarcaixa As Boolean
    Public vFazerbkpDireto As Boolean
    Public vStatusServ As String
    Public vRunAtServer As Boolean
    Public vFuncionarioLogado As Boolean
    Public vVendaConcretizada As Boolean
    Public vVersaoOs As String
    Public vLicenca As String
    Public vperfil As Integer
    Public vNomeRazao As String
    Public vNomeFantasia As String
    Public vValidadeCopia As String
    Public vValidadeWeb As String
    Public vObrigarCPF As Boolean
    Public vObrigarEndereco As Boolean
    Public vConfirmacaoftp As Boolean
    Public vimportarprepedidos As Boolean
    '*************************************************************************************************

    Public vIPServer As String
    Public vPortaBase As String
    Public vUserBanco As String
    Public vPswBanco As String
    Public vDataBaseName As String
    Public vIPServerWeb As String
    Public vPortaBaseWeb As String
    Public vUserBancoWeb As String
    Public vPswBancoWeb As String
    Public vDataBaseNameWeb As String
    Public vNomeEsquema As String
    Public vNomeEsquemaWeb As String
    Public vSGBD As Integer
    Public ValidarCPFeCNPJ As Boolean
    Public vPathRelatorios As String
    Public vPathImagens As String
    Public vAberturaCaixa As Integer
    ''' <summary>
    ''' There is no As clause, so the field is typed Object and takes whatever value is assigned to
    ''' it.
    ''' </summary>
    Public vQtdWsSistema
    Public vJurosPadrao As Decimal
    Public vMultaPadrao As Decimal
    Public vidpostocoletapadrao As Integer
    Public vidconveniopadrao As Integer
    Public vprazovalidadeorcamento As String
    Public vfichamestreporsecao As Boolean
    Public vfichamestreresumo As Boolean
    Public veassinatura As Boolean
    Public vusarcabelcalho As Boolean
    Public vufPadrao As String
    Public vCidadePadrao As String
    Public vHorarioEntrega As String
    Public vTrabSabados As Boolean
    Public vTrabDomingos As Boolean
    Public vTrabFeriados As Boolean
    Public vPastaUtilBackup As String
    Public vAgruparAssinaturas As Boolean
    Public vModoSimplificado As Boolean
    Public vDriverPdf As String
    Public vEtiquetaPadrao As Integer
    Public vidSUS As Integer
    Public vNumMaxExamesExibir As Integer
    Public vMostraFotoCabecalho As Boolean
    Public vPastaExportacaoLeiautes As String
    Public vNascimento As Boolean
    Public vDigitarPrimeiroExame As Boolean
    Public vImprimirLiberacao As Boolean
    Public vImprimirCNS As Boolean
    '---------------------------------------------------------
    Public vMargemDireita As Double
    Public vMargemEsquerda As Double
    Public vMargemTopo As Double
    Public vMargemInferior As Double
    '---------------------------------------------------------

    Public vLinhaLogo As Double
    Public vColunaLogo As Double

    Public vLinhaFantasia As Double
    Public vColunaFantasia As Double

    Public vLinhaEndereco As Double
    Public vColunaEndereco As Double

    Public vLinhaTelefone As Double
    Public vColunaTelefone As Double

    Public vLinhaRt As Double
    Public vColunaRt As Double

    Public vLinhaRegistro As Double
    Public vColunaRegistro As Double

    Public vLinhalogradouro As Double
    Public vColunalogradouro As Double

    Public vLinhabairrocidadeuf As Double
    Public vColunabairrocidadeuf As Double

    Public vLinhacep As Double
    Public vColunacep As Double

    Public vLinhapontoref As Double
    Public vColunapontoref As Double

    Public vLinhasite As Double
    Public vColunasite As Double

    Public vLinhaemail As Double
    Public vColunaemail As Double

    Public vLinhacnpj As Double
    Public vColunacnpj As Double

    Public vLinhaPaciente As Double
    Public vColunaPaciente As Double
    Public vRotuloPaciente As Boolean

    Public vImpFantasia As Boolean
    Public vLinhaIdade As Double
    Public vColunaIdade As Double
    Public vRotuloIdade As Boolean

    Public vLinhaRG As Double
    Public vLinhaCPF As Double
    Public vLinhaCelular As Double
    Public vColunaRG As Double
    Public vLinhaMatricula As Double
    Public vColunaMatricula As Double
    Public vColunaCelular As Double
    Public vColunaCPF As Double
    Public vRotuloRG As Boolean
    Public vRotuloCPF As Boolean
    Public vRotuloCelular As Boolean
    Public vRotuloMatricula As Boolean

    Public vLinhaCodigo As Double
    Public vColunaCodigo As Double
    Public vRotuloCodigo As Boolean

    Public vLinhaMedico As Double
    Public vColunaMedico As Double
    Public vRotuloMedico As Boolean

    Public vLinhaSexo As Double
    Public vColunaSexo As Double
    Public vRotuloSexo As Boolean

    Public vLinhaData As Double
    Public vColunaData As Double
    Public vRotuloData As Boolean

    Public vLinhaProtocolo As Double
    Public vColunaProtocolo As Double
    Public vRotuloProtocolo As Boolean

    Public vLinhaConvenio As Double
    Public vColunaConvenio As Double
    Public vRotuloConvenio As Boolean

    Public vLinhaPlano As Double
    Public vColunaPlano As Double
    Public vRotuloPlano As Boolean

    Public vQrCode As Boolean

    Public vRotuloLocalizacaopaciente As Boolean
    Public vLinhaLocalizacaopaciente As Double
    Public vColunaLocalizacaopaciente As Double

    Public vRotulonumeroquarto As Boolean
    Public vLinhanumeroquarto As Double
    Public vColunanumeroquarto As Double

    '**********resultados internos *******************
    Public vftpserver As String
    Public vusuarioftp As String
    Public vsenhaftp As String
    Public vMetodoArmazenamento As Integer
    Public vResultadoInternet As Boolean
    Public vqtdhistorico As Integer
    '**********twwiter**
    Public vUsuarioTwitter As String
    Public vSenhaTwitter As String
    Public vDDD As String
    Public vGerarImpressaoPdf As Boolean
    '***********************
    Public vIdTabelaDePrecosPadrao As Integer
    Public vTamanhoMaximoImagens As Integer

    ''' <summary>
    ''' These are System.Drawing.Color structures, so until assigned each holds the empty color
    ''' (Color.Empty), not a visible default.
    ''' </summary>
    Public vCorFundoFormulario As System.Drawing.Color
    Public vCorDestaqueCampo As System.Drawing.Color
    Public vCorPadraoCampo As System.Drawing.Color
    Public vcorFundoFormPesq As System.Drawing.Color
    Public vCorFontes As System.Drawing.Color
    Public vidpedidoatual As Integer
    Public vPortaModemSMS As String
    Public vSMS As Boolean
    Public vNumeroSMSC As String
    Public vIdadePacienteEmAnos As Boolean
    Public vidLaboratorio As Integer
    Public vNomeWebSiteResultados As String
    Public vPastaArquivosServidor As String
    Public vCaminhoRaizFTP As String
    Public vpaginarconsultapedidos As Boolean
    Public vUsarfontepadraonomexame As Boolean
    Public vIdempresa As Integer

    Public vInteracaoApoio As Boolean
    ''' <summary>
    ''' These fields start with defaults (5 exams per guide, a 1-day due date after delivery,
    ''' contabil id 1, logging off) that stay in force until other code replaces them.
    ''' </summary>
    Public vQtdExamesPorGuiaSadt As Integer = 5
    Public vEndPointEnvioDB As String
    Public vPrazoVenctoAposEntrega As Integer = 1
    Public vidcontabil As Integer = 1
    Public vLogarAcesso As Boolean = False
    Public vFlatForm As Boolean = False
    ''' <summary>
    ''' Default export folder, used as is until another value is assigned.
    ''' </summary>
    Public vPastaexportacao As String = "C:\resultados"
    Public vPermitirVariosLeiautes As Boolean
    ''' <summary>
    ''' Binds the ANSI entry point of the Windows sensapi function. It returns nonzero when the
    ''' address is reachable and fills the structure passed by reference with connection
    ''' information.
    ''' </summary>
    Private Declare Function IsDestinationReachable Lib "sensapi.dll" _
        Alias "IsDestinationReachableA" (ByVal destinationAddress As String, ByRef qocInfoStructure As qocStructure) _
        As Integer

    ''' <summary>
    ''' Returns True on every path that returns at all. The only exit without a return is the End
    ''' statement, which stops the whole application when the program version is older than the
    ''' database's.
    ''' </summary>
    Public Function ChecaVersao() As Boolean
        '********************Altera o registro do Parametro de acordo com a versão do sistema
        Dim vRetorno As Boolean
        vRetorno = True
        Dim vControle As New clnParametros
        Dim vvervisual As Integer = 0
        Dim vverbanco As Integer = 0
        ' Loads parameter row 1. Unless exactly one row comes back, no check is made and the
        ' function returns True.
        vControle.BuscarVersao("idparametro", 1)
        If vControle.NumRegistros = 1 Then
            vvervisual = Replace(vVersao.ToString.Trim, ".", "")
            vverbanco = Replace(vControle.versaosistema.Trim, ".", "")
            ' Only trimmed strings that differ lead to any further work, so matching versions skip
            ' the comparison and the update.
            If vVersao.ToString.Trim <> vControle.versaosistema.Trim Then
                ' A positive result means the program is newer. For example, "2.10" against "2.9"
                ' compares 2 = 2, then 10 > 9, and returns 1, even though "2.10" sorts lower as
                ' text.
                If CompararVersoes(vVersao.ToString, vControle.versaosistema) > 0 Then

                    ' If the update routine returns False, the parameter row is left unchanged, so
                    ' a later call finds the same mismatch and tries again.
                    If AtualizaVersaoBanco() Then
                        ' A fresh clnParametros instance is used for the write. Both versaosistema
                        ' and versaobanco on row 1 are set to the program version.
                        Dim cntParametro As New clnParametros
                        cntParametro.idparametro = 1
                        cntParametro.versaosistema = vVersao.ToString.Trim
                        cntParametro.versaobanco = vVersao.ToString.Trim
                        Try
                            cntParametro.AtualizaVersao()
                        Catch ex As Exception
                            ' A failed write only shows the message, with Chr(13) as line breaks,
                            ' and still returns True, so startup goes on with the old version
                            ' stored.
                            MsgBox("Erro ao tentar atualizar a versão do sistema na tabela de parâmetros" & Chr(13) & "Por favor, avise o desenvolvedor do sistema." & Chr(13) & ex.Message, MsgBoxStyle.Critical, "Atualiza versão")
                            Return vRetorno
                        End Try
                    Else
                    End If
                Else
                    ' The program is older than the version recorded in the database. After the
                    ' message, End stops the process at once, so no caller code runs after this.
                    MsgBox("A versão do seu sistema é inferior a versão mais atual já utilizada pelo banco de dados." & Chr(13) & "Atualize a versão de seu sistema!", MsgBoxStyle.Exclamation, "Atualiza versão")
                    End
                End If
            End If
        End If
        Return vRetorno
    End Function
    ''' <summary>
    ''' Splits both strings on dots and compares segment by segment as Long numbers. It returns 1 if
    ''' a is newer, -1 if b is newer, and 0 if they are equal. A missing or blank segment counts as
    ''' 0, so "3.2" equals "3.2.0". Tracing "3.2" against "3.10.1": 3 = 3, then 2 &lt; 10, giving
    ''' -1. A non-numeric segment makes CLng throw an InvalidCastException.
    ''' </summary>
    Private Function CompararVersoes(ByVal a As String, ByVal b As String) As Integer
        Dim pa() As String = a.Trim.Split("."c)
        Dim pb() As String = b.Trim.Split("."c)
        ' The loop runs to the longer of the two lengths, so the shorter version is padded with
        ' zeros.
        For i As Integer = 0 To Math.Max(pa.Length, pb.Length) - 1
            Dim na As Long = If(i < pa.Length AndAlso pa(i).Trim <> "", CLng(pa(i).Trim), 0L)
            Dim nb As Long = If(i < pb.Length AndAlso pb(i).Trim <> "", CLng(pb(i).Trim), 0L)
            If na <> nb Then Return If(na > nb, 1, -1)
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Sets alinhamentodescricao to 2 on every row with tipo 0 whose value is 0 or 1. Rows with
    ''' other tipo values or other alignments are left unchanged, so running it again changes
    ''' nothing further.
    ''' </summary>
    Public Sub RemoveAlinhamentoCentralizado()
        Dim strsql As String
        strsql = "update tbexameslaudospropriedades set alinhamentodescricao=2 where (alinhamentodescricao =0 and tipo=0) or (alinhamentodescricao =1 and tipo=0)"
        Dim cnt As New clsDados
        cnt.ExecutarComando(strsql.ToString)
        ' This only drops the local reference to clsDados; nothing else is released here.
        cnt = Nothing
    End Sub

End Module
