Partial Module modJalnenex
#Region "CONFIGURACAO DO FORMULARIO"

#Region "ALTERA AS CORES DE TODOS OS FORM, PAINEIS. E TABS PELA BD"
    Public Function ConfigForm(ByVal pForm As Form) As Boolean
        Dim c As Control
        For Each c In pForm.Controls
            If TypeOf c Is GroupBox Then
                CType(c, GroupBox).ForeColor = vCorFontes
                CType(c, GroupBox).BackColor = vCorFundoFormulario
                For Each cc As Control In c.Controls
                    If TypeOf cc Is TabControl Then
                        For Each ccc As Control In cc.Controls
                            If TypeOf ccc Is Button Then
                                CType(ccc, Button).BackColor = vCorFundoFormulario
                                CType(ccc, Button).FlatStyle = FlatStyle.Flat
                                CType(ccc, Button).FlatAppearance.BorderSize = 0
                            End If
                            If TypeOf ccc Is TabPage Then
                                CType(ccc, TabPage).ForeColor = vCorFontes
                                CType(ccc, TabPage).BackColor = vCorFundoFormulario
                                For Each cccc As Control In ccc.Controls
                                    If TypeOf cccc Is GroupBox Then
                                        CType(cccc, GroupBox).ForeColor = vCorFontes
                                        CType(cccc, GroupBox).BackColor = vCorFundoFormulario
                                        For Each ccccc As Control In cccc.Controls
                                            If TypeOf ccccc Is Button Then
                                                CType(ccccc, Button).BackColor = vCorFundoFormulario
                                                CType(ccccc, Button).FlatStyle = FlatStyle.Flat
                                                CType(ccccc, Button).FlatAppearance.BorderSize = 0
                                            End If
                                        Next
                                    End If
                                    If TypeOf cccc Is TabControl Then
                                        Call ConfigTab(CType(cccc, TabControl))
                                    End If


                                    If TypeOf cccc Is Button Then
                                        CType(cccc, Button).BackColor = vCorFundoFormulario
                                        CType(cccc, Button).FlatStyle = FlatStyle.Flat
                                        CType(cccc, Button).FlatAppearance.BorderSize = 0
                                    End If
                                Next
                            Else
                                If TypeOf ccc Is TabControl Then
                                    Call ConfigTab(CType(ccc, TabControl))
                                End If
                            End If
                        Next


                    Else
                        If TypeOf cc Is MenuStrip Then
                            CType(cc, MenuStrip).ForeColor = vCorFontes
                            CType(cc, MenuStrip).BackColor = vCorFundoFormulario
                            CType(cc, MenuStrip).RenderMode = ToolStripRenderMode.Professional
                            CType(cc, MenuStrip).Renderer = New ToolStripProfessionalRenderer(New CoresStrip)
                        End If
                    End If

                    If TypeOf cc Is Button Then
                        CType(cc, Button).BackColor = vCorFundoFormulario
                        CType(cc, Button).FlatStyle = FlatStyle.Flat
                        CType(cc, Button).FlatAppearance.BorderSize = 0
                    End If
                    If TypeOf cc Is DataGridView Then
                        CType(cc, DataGridView).ForeColor = Color.Black

                    End If
                    If TypeOf cc Is Label Then
                        If Mid(cc.Name.ToUpper, 1, 6) = "LABELV" Then
                            CType(cc, Label).ForeColor = Color.Black
                        End If
                    End If

                Next
            End If
            If TypeOf c Is Button Then
                CType(c, Button).BackColor = vCorFundoFormulario
                CType(c, Button).FlatStyle = FlatStyle.Flat
                CType(c, Button).FlatAppearance.BorderSize = 0
            End If
            If TypeOf c Is ToolStrip Then
                CType(c, ToolStrip).BackColor = vCorFundoFormulario
            End If
            If TypeOf c Is Label Then
                If Mid(c.Name.ToUpper, 1, 6) = "LABELV" Then
                    CType(c, Label).ForeColor = Color.Black
                End If
            End If
            If TypeOf c Is SplitContainer Then Call ConfigSplitContainer(CType(c, SplitContainer))

            If TypeOf c Is MenuStrip Then
                CType(c, MenuStrip).ForeColor = vCorFontes
                CType(c, MenuStrip).BackColor = vCorFundoFormulario
                CType(c, MenuStrip).RenderMode = ToolStripRenderMode.Professional
                CType(c, MenuStrip).Renderer = New ToolStripProfessionalRenderer(New CoresStrip)
            End If
            If TypeOf c Is DataGridView Then
                CType(c, DataGridView).ForeColor = Color.Black
            End If
        Next
        pForm.ForeColor = vCorFontes
        pForm.BackColor = vCorFundoFormulario
        Return True
    End Function

    Public Function ConfigTab(ByVal pTab As TabControl) As Boolean
        Dim c As Control
        For Each c In pTab.Controls
            If TypeOf c Is TabPage Then
                CType(c, TabPage).BackColor = vCorFundoFormulario
            Else
                If TypeOf c Is TabControl Then
                    Call ConfigTab(CType(c, TabControl))
                End If
            End If
            If TypeOf c Is Button Then
                CType(c, Button).BackColor = vCorFundoFormulario
                CType(c, Button).FlatStyle = FlatStyle.Flat
                CType(c, Button).FlatAppearance.BorderSize = 0
            End If
        Next
        Return True
    End Function
    Public Function ConfigSplitContainer(ByVal pSplit As SplitContainer) As Boolean
        Dim c As Control
        For Each p As Control In pSplit.Controls
        For Each c In p.Controls
            If TypeOf c Is TabPage Then
                CType(c, TabPage).BackColor = vCorFundoFormulario
            Else
                If TypeOf c Is TabControl Then
                    Call ConfigTab(CType(c, TabControl))
                End If
            End If
            If TypeOf c Is Button Then
                CType(c, Button).FlatStyle = FlatStyle.Flat
                CType(c, Button).FlatAppearance.BorderSize = 0
            End If
        Next
        Next
        Return True
    End Function
    Public Sub EscondeMostraTabpage(ByVal pTabControl As TabControl, ByVal pTabPage As TabPage, ByVal pTabPageTemporaria As TabPage, ByVal pEsconderOuMostrar As String)
    End Sub

#End Region


#End Region

    ''' <summary>
    ''' Computes the elapsed time between two clock times as "HH:mm:ss", treating an end earlier
    ''' than the start as falling on the next day. Both inputs are first normalised to the 24-hour
    ''' "HH:mm" short-time form, so seconds are discarded and the result always ends in ":00".
    ''' Example: 22:30 to 01:15 gives 81000 and 4500 seconds, the end becomes 90900, the difference
    ''' is 9900, and the result is "02:45:00".
    ''' </summary>
    Public Function difTempo(ByVal pHInicio As String, ByVal pHFim As String) As String
        Dim tmpSeg1 As Integer
        Dim TmpSeg2 As Integer
        Dim U As Integer
        Dim h As Integer
        Dim m As Integer
        Dim s As Integer
        Dim Tempo As Integer
        Dim TempoTotal As String
        ' CDate accepts any parseable date or time text, and the reformat gives segundos the fixed
        ' "HH:mm" layout it reads by position.
        pHInicio = FormatDateTime(CDate(pHInicio), DateFormat.ShortTime)
        pHFim = FormatDateTime(CDate(pHFim), DateFormat.ShortTime)

        tmpSeg1 = modJalnenex.segundos(pHInicio)
        TmpSeg2 = modJalnenex.segundos(pHFim)
        ' One day in seconds, added to the end time when it is smaller than the start, so spans
        ' across midnight stay positive.
        U = 86400
        'tratamento para horario final menor q inicial
        If TmpSeg2 < tmpSeg1 Then
            TmpSeg2 = TmpSeg2 + U
        End If
        Tempo = TmpSeg2 - tmpSeg1

        ' Integer division gives whole hours. The minute and second fields are taken from the same
        ' total with Mod 60, so 9900 seconds yields 165 minutes, shown as 45.
        h = Tempo \ 3600
        m = CInt(Tempo / 60)
        s = Tempo
        TempoTotal = (Format(h Mod 24, "00") & ":" & Format(m Mod 60, "00") & ":" & Format(s Mod 60, "00")).ToString

        Return TempoTotal
    End Function

    ''' <summary>
    ''' Converts "HH:mm:ss" text to seconds since midnight by reading fixed positions 1-2, 4-5 and
    ''' 7-8. Val returns 0 for a missing part, so "08:30" gives 30600 and "08:30:15" gives 30615.
    ''' </summary>
    Public Function segundos(ByVal pHora As String) As Integer
        Dim tmp As String
        tmp = Val(Left(pHora, 2)) * 3600 + Val(Mid(pHora, 4, 2)) * 60 + Val(Mid(pHora, 7, 2))
        Return CInt(tmp)
    End Function
    ''' <summary>
    ''' Accepts a time only if it is at least five characters after trimming, its hour field is at
    ''' most 23 and its minute field at most 59. "24:00" and "12:60" fail, and so does a bare ":" or
    ''' blank text. Non-numeric fields read as 0 through Val, so only the length check rejects them.
    ''' </summary>
    Public Function horarioValido(ByVal pHorario As String) As Boolean
        If Val(Left(pHorario, 2)) > 23 Or Val(Mid(pHorario, 4, 2)) > 59 Or pHorario.Trim = ":" Or pHorario.Trim = "" Or pHorario.Trim.Length < 5 Then
            Return False
        Else
            Return True
        End If

    End Function
    'Função para calcular Horas
    Public Function CalculaHora(ByVal HrIni, ByVal HrFim) As Double
        ' When either argument is Nothing the result is 0. Otherwise the whole minutes between the
        ' two values are divided by 60. For example, 08:00 to 09:30 is 90 minutes, giving 1.5
        ' hours.
        If HrIni = Nothing Or HrFim = Nothing Then
            CalculaHora = 0
        Else
            Dim dif As Double = DateDiff("n", HrIni, HrFim)
            CalculaHora = dif / 60
        End If
    End Function

#Region "FUNCOES"

    ''' <summary>
    ''' Tells whether a unit of measure allows fractional quantities. An empty code is allowed by
    ''' default. Otherwise the unit is looked up, and the answer is True only when exactly one
    ''' record is found and its fracionado flag is nonzero. No match, or several matches, returns
    ''' False.
    ''' </summary>
    Public Function aceitaFracionamento(ByVal pCodUnidade As String) As Boolean
        If pCodUnidade.Trim = "" Then Return True
        Dim logic As New clnUnidades
        ' Prefixing "0" turns a numeric code such as "12" into "012", which CInt reads as 12.
        logic.idunidade = CInt("0" & pCodUnidade)
        logic.Buscar("idunidade", pCodUnidade)
        If logic.NumRegistros = 1 Then
            If logic.fracionado <> 0 Then
                Return True
            Else
                Return False
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Inserts punctuation into a bare digit string by position. Person type "1" or "F" uses the
    ''' 11-digit pattern, so "12345678901" becomes "123.456.789-01". Any other type uses the
    ''' 14-digit pattern, so "12345678000190" becomes "12.345.678/0001-90". Mid returns empty text
    ''' past the end, so shorter input keeps the separators with empty groups.
    ''' </summary>
    Public Function MascaraCpfCnpj(ByVal CpfCnpj As String, ByVal pTipoPessoa As String) As String
        If CpfCnpj.Trim = "" Then Return ""
        If pTipoPessoa = "1" Or pTipoPessoa = "F" Then
            CpfCnpj = Mid(CpfCnpj, 1, 3) & "." & Mid(CpfCnpj, 4, 3) & "." & Mid(CpfCnpj, 7, 3) & "-" & Mid(CpfCnpj, 10, 2)
        Else
            CpfCnpj = Mid(CpfCnpj, 1, 2) & "." & Mid(CpfCnpj, 3, 3) & "." & Mid(CpfCnpj, 6, 3) & "/" & Mid(CpfCnpj, 9, 4) & "-" & Mid(CpfCnpj, 13, 2)
        End If
        Return CpfCnpj
    End Function
    ''' <summary>
    ''' Builds a fixed-width field from a value, with the width given by Tamanho and the formatting
    ''' chosen by the type code (N, I, T, C, D, B). An unknown type code returns an empty string.
    ''' </summary>
    Public Function MontString(ByVal Valor As String, ByVal Tamanho As Integer, ByVal TipoDeDados As String) As String
        Dim JogarNaTabela As String
        Dim Usado As Integer
        Dim Picture As String

        If Valor = Nothing Then Valor = ""
        Valor = Trim(Valor)
        JogarNaTabela = ""

        ' Truncation happens before the padding count is computed, so text never exceeds Tamanho.
        If Len(Valor) > Tamanho Then
            Valor = Mid(Valor, 1, Tamanho)
        End If

        ' Empty input becomes a single space plus Tamanho-1 padding spaces, so blank text fields
        ' keep their full width.
        If Valor = "" Then
            Valor = " "
            Usado = Tamanho - 1
        Else
            Usado = Tamanho - Len(Trim(Valor))
        End If
        '-999999900000.00 - CAMPO COMPORTAR
        If TipoDeDados = "N" Then       'MOEDA
            ' Money is stored as zero-padded cents. "12.5" at width 8 gives "00001250". For a
            ' negative value one digit position is given up to the minus sign, so "-3" at width 5
            ' gives "-0300".
            If IsNumeric(Valor) Then
                If (Val(Valor)) < 0 Then Tamanho -= 1
            End If
            Picture = StrDup(Tamanho, "0")
            ' Non-numeric money or integer input is written as all zeros of the field width rather
            ' than failing.
            If IsNumeric(Valor) Then
                JogarNaTabela = Format(CDbl(Valor) * 100, Picture)
            Else
                JogarNaTabela = Format(0, Picture)
            End If
        ElseIf TipoDeDados = "I" Then       'INTEIRO
            Picture = StrDup(Tamanho, "0")
            If IsNumeric(Valor) Then
                JogarNaTabela = Format(CDbl(Valor) * 1, Picture)
            Else
                JogarNaTabela = Format(0, Picture)
            End If
        ElseIf TipoDeDados = "T" Then       'TEXTO
            ' Double and single quotes are replaced with spaces, which keeps the padded length
            ' unchanged. For example, "ab" at width 5 becomes "ab" followed by three spaces.
            Valor = Replace(Valor, """", " ")
            Valor = Replace(Valor, "'", " ")
            JogarNaTabela = Valor & Space(Usado)
        ElseIf TipoDeDados = "C" Then       'CARACTER
            Valor = Replace(Valor, """", " ")
            Valor = Replace(Valor, "'", " ")
            JogarNaTabela = Valor & Space(Usado)
        ElseIf TipoDeDados = "D" Then       'DATA
            ' A valid date is returned exactly as typed, with no padding. Invalid date text is
            ' padded like plain text.
            If IsDate(Valor) Then
                JogarNaTabela = Valor
            Else
                JogarNaTabela = Valor & Space(Usado)
            End If
        ElseIf TipoDeDados = "B" Then       'BOOLEANO
            ' Only the exact value "F" maps to "N". Every other value, including a blank, maps to
            ' "S".
            If Valor = "F" Then
                JogarNaTabela = "N"
            Else
                JogarNaTabela = "S"
            End If
        End If

        Return JogarNaTabela
    End Function

    ''' <summary>
    ''' Guesses sex from a full name by substring search: "M" for a known male name, "F" for a
    ''' female one, and "N" when nothing matches. Entries with a trailing space only match when more
    ''' of the name follows them.
    ''' </summary>
    Public Function SexoPeloNome(ByVal pNome As String) As String
        Dim mnome() As Object = {"JOSE", "JOAO", "ROBERTO", "WILLIAN", "PAULO", "WILSON", "RENATO", "CARLOS", "DAVI ", "EMERSON", "AMILTON", "FRANCISCO", "FERNANDO", "ANDRE", "MARCIO", "ANTONIO", "REGINALDO", "HUMBERTO", "MIGUEL ", "PEDRO", "DANIEL ", "DOMINGOS", "VINICIUS", "MANOEL", "TIAGO", "THYAGO", "LUIS ", "LUIZ ", "OSVALDO", "OSWALDO", "RAIMUNOD", "CHARLES", "CLAUDIO", "FLAVIO", "WESLEY", "WESLEI", "CIRINEU", "SEBASTIAO", "ADRIANO", "LEANDRO", "MARCELO", "GILBERTO", "OSMAR ", "ROGERIO", "ALEXANDRE", "MILTON", "CESAR ", "LUCIANO", "RAIMUNDO", "FABIO ", "ELIAS ", "ADALBERTO", "WAGNER", "TOMAS ", "GABRIEL", "VICTOR ", "MAURICIO", "DOUGLAS", "CARLOS", "MARCO ", "MARCOS ", "MARCUS ", "JOSÉ", "JOÃO", "WILLIAM", "ANDRÉ", "MÁRCIO", "ANTÔNIO", "VINÍCIUS", "LUÍS ", "LUÍZ ", "CLÁUDIO", "FLÁVIO", "SEBASTIÃO", "ROGÉRIO", "CÉSAR ", "FÁBIO ", "TOMÁS ", "MAURÍCIO", "JOÃO MARIA", "JOAO MARIA", "JOSE MARIA", "JOSÉ MARIA"}
        Dim fnome() As Object = {"MARIA", "MARIÁ ", "MIRIÃ ", "MARCIA", "MÁRCIA", "JOANA", "ROBERTA", "PAULA", "RENATA", "CARLA", "FRANCISCA", "FERNANDA", "ANTONIA", "ANTÔNIA", "SUELY", "DANIELA", "DOMINGAS", "ELIENE", "ELIANA", "MARTA ", "ROSILENE", "ELAINE", "ELISABETH", "ELIZABETH", "ELISABETE", "ELISABETE", "IVANA ", "TANIA", "TÂNIA", "IRENE ", "CREUZA", "CRISTHYANE", "LUCIENE", "CLAUDIA", "CLÁUDIA", "FLAVIA", "FLÁVIA", "SEBASTIANA", "ADRIANA", "PATRICIA", "PATRÍCIA", "MARCELA", "VANIA", "ROGERIA", "ROGÉRIA", "HELENA", "LUCIANA", "CRISTIANE", "ALICE", "MARIA JOSE", "MARIA JOSÉ"}
        Dim i As Integer

        Dim tmp As String
        tmp = "N"
        ' Every entry is tested with no early exit. Because the female list is scanned after the
        ' male list, a name containing both kinds ends as "F". Substring matching also means
        ' "MARIANA" counts as female through "MARIA".
        For i = 0 To mnome.Length - 1
            If InStr(pNome.ToUpper, mnome(i), vbTextCompare) > 0 Then
                tmp = "M"
            End If
        Next
        For i = 0 To fnome.Length - 1
            If InStr(pNome.ToUpper, fnome(i), vbTextCompare) > 0 Then
                tmp = "F"
            End If
        Next
        ' The compound names are checked last so they override the single-name scans, and "JOSE
        ' MARIA" is tested after "MARIA JOSE" so it wins. For example, "JOSE MARIA SILVA" goes M,
        ' then F, then M.
        If InStr(pNome.ToUpper, "MARIA JOSÉ", vbTextCompare) > 0 Or _
            InStr(pNome.ToUpper, "MARIA JOSE", vbTextCompare) > 0 Then
            tmp = "F"
        End If
        If InStr(pNome.ToUpper, "JOSÉ MARIA", vbTextCompare) > 0 Or _
           InStr(pNome.ToUpper, "JOSE MARIA", vbTextCompare) > 0 Then
            tmp = "M"
        End If
        Return tmp
    End Function

    ''' <summary>
    ''' Turns parallel arrays of column names and values into SQL and hands it to GravaDados.
    ''' TipoAtu "I" inserts, "A" updates, and "E" deletes using Condicao. An empty TipoAtu returns
    ''' False, and any other code returns True without writing. Values are concatenated as given, so
    ''' text values must already be SQL literals.
    ''' </summary>
    Public Function GravaArrayDeDados(ByVal TipoAtu As String, ByVal ArrayComCampos As Array, ByVal ArrayComDados As Array, ByVal QtdElementos As Integer, ByVal Condicao As String, ByVal TabelaAAtualizar As String) As Boolean
        Dim Cont As Integer
        Dim DadosTabela As String
        Dim CamposForm As String
        Dim CamposDad As String
        DadosTabela = ""
        CamposForm = ""
        CamposDad = ""
        If TipoAtu <> "E" Then
            ' Only the first QtdElementos entries are used. Three lists are built in one pass:
            ' columns, values, and column=value pairs for updates.
            For Cont = 0 To QtdElementos - 1

                If Cont = 0 Then
                    DadosTabela = ArrayComCampos(0)
                Else
                    DadosTabela = DadosTabela & ", " & ArrayComCampos(Cont)
                End If

                If Cont = 0 Then
                    CamposForm = ArrayComDados(0)
                Else
                    CamposForm = CamposForm & ", " & ArrayComDados(Cont)
                End If

                If Cont = 0 Then
                    CamposDad = ArrayComCampos(0) & "=" & ArrayComDados(0)
                Else
                    CamposDad = CamposDad & ", " & ArrayComCampos(Cont) & "=" & ArrayComDados(Cont)
                End If
                ' A trailing comma is dropped from the column and value lists on each pass. The
                ' pair list is not trimmed.
                If Mid(DadosTabela, DadosTabela.Trim.Length, 1) = "," Then
                    DadosTabela = Mid(DadosTabela, 1, DadosTabela.Trim.Length - 1)
                End If
                If Mid(CamposForm, CamposForm.Trim.Length, 1) = "," Then
                    CamposForm = Mid(CamposForm, 1, CamposForm.Trim.Length - 1)
                End If


            Next
        End If
        If TipoAtu = "" Then
            Return False
        End If
        If TipoAtu = "I" Then
            If Not GravaDados(TabelaAAtualizar, TipoAtu, DadosTabela, CamposForm, Condicao) Then
                Return False
            End If
        ElseIf TipoAtu = "A" Then
            ' An update needs only the pair list, so the column list is cleared before the call.
            DadosTabela = ""
            If Not GravaDados(TabelaAAtualizar, TipoAtu, DadosTabela, CamposDad, Condicao) Then
                Return False
            End If
        ElseIf TipoAtu = "E" Then
            If Not GravaDados(TabelaAAtualizar, TipoAtu, "", "", Condicao) Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Builds an INSERT, UPDATE or DELETE statement for ATabela and executes it through clsDados.
    ''' Any runtime error jumps to Trataerro, so callers see only True or False, with no exception.
    ''' </summary>
    Private Function GravaDados(ByVal ATabela As String, ByVal Acao As String, ByVal DadosTabela As String, ByVal CamposForm As String, ByVal Condicao As String) As Boolean
        On Error GoTo Trataerro
        Dim Comando As String
        Dim cls As New clsDados
        Dim oErr As New FuncoesModulo
        Comando = ""
        If Acao = "I" Then
            Comando = "INSERT into " & ATabela & " (" & DadosTabela & ")  VALUES (" & CamposForm & ") "
        Else
            If Acao = "A" Then
                Comando = "UPDATE " & ATabela & " set " & CamposForm & " where " & Condicao
            Else
                If Acao = "E" Then
                    Comando = "DELETE from " & ATabela & " where " & Condicao
                End If
            End If
        End If
        cls.ExecutarComando(Comando)
        Return True
Trataerro:
        Return False
    End Function

    ''' <summary>
    ''' Every permission check follows the same pattern. Profile "3" in vAdmin passes at once.
    ''' Otherwise the permission record for the current user and the named form is loaded, and the
    ''' answer comes from the matching flag. A missing record means no permission. PodeAcessar alone
    ''' also shows a message explaining a refusal.
    ''' </summary>
    Public Function PodeAcessar(ByVal Formulario As String) As Boolean
        If vAdmin = "3" Then Return True
        PodeAcessar = False
        Dim logic As New clnAlcada
        logic.idusuario = varCodUsuario
        logic.buscar(Formulario)
        If logic.numregistros > 0 Then
            If logic.acessar Then
                PodeAcessar = True
            Else
                MsgBox(vOperador & vbCr & "Você não tem acesso a este formulário", MsgBoxStyle.Information, "Acesso ao sistema")
            End If
        Else
            MsgBox(vOperador & vbCr & "Este formulário não está cadastrado para você.", MsgBoxStyle.Information, "Acesso ao sistema")
        End If

    End Function
    ''' <summary>
    ''' Returns whether the current user may add records on the form. A missing permission record
    ''' returns False without any message.
    ''' </summary>
    Public Function PodeIncluir(ByVal Formulario As String) As Boolean
        If vAdmin = "3" Then Return True
        Dim logic As New clnAlcada
        logic.idusuario = varCodUsuario
        logic.buscar(Formulario)
        If logic.numregistros > 0 Then
            If logic.incluir Then
                Return True
            Else
                Return False
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns whether the current user may print from the form. The result stays False unless a
    ''' record exists and its print flag is set.
    ''' </summary>
    Public Function PodeImprimir(ByVal Formulario As String) As Boolean
        If vAdmin = "3" Then Return True
        PodeImprimir = False
        Dim logic As New clnAlcada
        logic.idusuario = varCodUsuario
        logic.buscar(Formulario)
        If logic.numregistros > 0 Then
            If logic.imprimir Then
                PodeImprimir = True
            Else
                PodeImprimir = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns whether the current user may edit records on the form. Like the other checks, a
    ''' missing record silently denies.
    ''' </summary>
    Public Function PodeAlterar(ByVal Formulario As String) As Boolean
        If vAdmin = "3" Then Return True
        PodeAlterar = False
        Dim logic As New clnAlcada
        logic.idusuario = varCodUsuario
        logic.buscar(Formulario)
        If logic.numregistros > 0 Then
            If logic.alterar Then
                PodeAlterar = True
            Else
                PodeAlterar = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns whether the current user may delete records on the form, based on the excluirreg
    ''' flag of the permission record.
    ''' </summary>
    Public Function PodeExcluir(ByVal Formulario As String) As Boolean
        If vAdmin = "3" Then Return True
        Dim logic As New clnAlcada
        logic.idusuario = varCodUsuario
        logic.buscar(Formulario)
        If logic.numregistros > 0 Then
            If logic.excluirreg Then
                Return True
            Else
                Return False
            End If
        End If
        Return False
    End Function
#End Region
End Module
