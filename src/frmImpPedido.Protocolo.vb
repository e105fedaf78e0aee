' Draws one page of an exam-order receipt from the rows of `dsPrint.Tables(0)`, where each row is
' one exam of the same order. The patient, doctor and billing header comes from the row at
' `registroAtual`. The exam rows are then listed from that index until the page's line budget runs
' out. `registroAtual`, the running grand totals and `paginaAtual` are form-level state that
' survive between calls, so the handler resumes where the previous page stopped. The closing block
' (totals, barcode or QR code, billing, advance and footer messages) is drawn only on the page
' where the last row is consumed. `HasMorePages` is set from the same line count used by the exam
' loop.
Imports System.Drawing.Printing

Partial Public Class frmImpPedido
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' PrintPage handler. Every vertical position is `alturaMinima` plus `paginaRelativa` times the
	''' height of `fonteArial10`; `paginaRelativa` counts text lines used on this page, starting at
	''' 0.
	''' </summary>
	Private Sub rptProtocolo(ByVal sender As System.Object, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs)
		'Define as margens
		Dim margemX As Single = Relatorio.MarginBounds.Left - 50
		Dim margemY As Single = Relatorio.MarginBounds.Top - 50
		Dim margemXdir As Single = Relatorio.MarginBounds.Right + 30
		Dim margebot As Single = Relatorio.MarginBounds.Bottom

		' Right-to-left direction makes DrawString end the text at the given X, so the money
		' columns come out right-aligned at +570, +640 and +705.
		Dim texto As New System.Drawing.StringFormat
		texto.FormatFlags = StringFormatFlags.DirectionRightToLeft
		'Criar uma Caneta, neste caso, preta
		Dim caneta As New System.Drawing.Pen(Color.Black, 1)

		'Tamanho das fontes
		Dim fonteArial8 As System.Drawing.Font
		' The fields are named after fonts, but 37-41 build them from `nomeF8` and `nomef10`, so
		' "Arial" fields use Verdana and "Tahoma" fields use Arial.
		Dim fonteArial10 As System.Drawing.Font
		Dim FonteTahoma8 As System.Drawing.Font
		Dim FonteTahoma10Bold As System.Drawing.Font
		Dim fonteBarcode As System.Drawing.Font

		Dim contaLin As Integer = 1
		Dim linha As Object

		Dim paginaRelativa As Integer = 0
		Dim alturaMinima As Object
		Dim alturaAtual As Integer = 0
		Dim nomeF8 As String = "Verdana"
		Dim nomef10 As String = "Arial"
		Dim NomeFontebarCode As String = "BARCOD39"

		'Definir as fontes
		fonteArial8 = New System.Drawing.Font(nomeF8, 8)
		fonteArial10 = New System.Drawing.Font(nomeF8, 10)
		FonteTahoma8 = New System.Drawing.Font(nomef10, 8)
		FonteTahoma10Bold = New System.Drawing.Font(nomeF8, 10, FontStyle.Bold)
		fonteBarcode = New System.Drawing.Font(NomeFontebarCode, 30)

		' If a previous print job left the index past the last row, printing restarts from the
		' first row.
		If registroAtual >= dsPrint.Tables(0).Rows.Count Then registroAtual = 0

		' Name and (below) requester are cut to their first 40 characters by `Mid` so they fit
		' before the age column at `margemXdir - 215`.
		Dim vNome As String = Mid(dsPrint.Tables(0).Rows(registroAtual).Item("nomecliente"), 1, 40)
		Dim vTelefone As String = ""
		Dim strCPF As String = ""
		Dim strRG As String = ""
		Dim vSenhaWeb As String = ""

		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("telefonecelular")) Then vTelefone = dsPrint.Tables(0).Rows(registroAtual).Item("telefonecelular")

		' CPF is only shown when present, formatted by `MascaraCpfCnpj` with the "F" argument.
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("CPF")) Then strCPF = modJalnenex.MascaraCpfCnpj(dsPrint.Tables(0).Rows(registroAtual).Item("CPF"), "F")

		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("rg")) Then strRG = dsPrint.Tables(0).Rows(registroAtual).Item("rg")

		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("senhaweb")) Then vSenhaWeb = dsPrint.Tables(0).Rows(registroAtual).Item("senhaweb")

		Dim idade As String = ""
		Dim vNumeroFicha As String = dsPrint.Tables(0).Rows(registroAtual).Item("idpedido")
		Dim vSexo As String = dsPrint.Tables(0).Rows(registroAtual).Item("sexostr")
		Dim vMedico As String = Mid(dsPrint.Tables(0).Rows(registroAtual).Item("nomerequisitante"), 1, 40)
		Dim vData As String = dsPrint.Tables(0).Rows(registroAtual).Item("datapedido")
		Dim vConvenio As String = dsPrint.Tables(0).Rows(registroAtual).Item("nomeconvenio")
		Dim vPlano As String = dsPrint.Tables(0).Rows(registroAtual).Item("descricaoplano")
		Dim nquarto As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("numeroquarto")) = True, dsPrint.Tables(0).Rows(registroAtual).Item("numeroquarto"), "")
		Dim localPaciente As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("localizacaopaciente")) = True, dsPrint.Tables(0).Rows(registroAtual).Item("localizacaopaciente"), "")
		Dim numguia As String = ""
		Dim Dtguia As String = ""
		Dim ExamesDoc As String = ""
		Dim percPag As Double = 0
		Dim obs As String = ""
		Dim linkMaterialColeta As String = ""
		Dim CIP As String = ""
		Dim DataHoraEntrega As String = ""
		Dim vcodPaciente As String = dsPrint.Tables(0).Rows(registroAtual).Item("idcliente")
		Dim vIsVet As Boolean = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("vet")), dsPrint.Tables(0).Rows(registroAtual).Item("vet"), False)
		Dim especie As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("especie")), dsPrint.Tables(0).Rows(registroAtual).Item("especie"), "")
		Dim raca As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("raca")), dsPrint.Tables(0).Rows(registroAtual).Item("raca"), "")
		Dim protocolo As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("protocolo")), dsPrint.Tables(0).Rows(registroAtual).Item("protocolo"), "")


		' In veterinary mode the stored human gender words are swapped for animal terms; any other
		' value is printed unchanged.
		If vIsVet = True Then
			If vSexo = "Masculino" Then : vSexo = "Macho"
			ElseIf vSexo = "Feminino" Then : vSexo = "Fêmea"
			End If
		End If

		' Form-level per-row values are zeroed before the header; they are zeroed again right
		' before the exam loop.
		vValorACobrar = 0
		vTotalCliente = 0
		vTotalConvenio = 0
		vTotalAdiantamento = 0

		' Delivery text is the long-date form of `previstaentrega` followed by " às ", the form's
		' `vHorarioEntrega` and "h".
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("previstaentrega")) Then DataHoraEntrega = FormatDateTime(dsPrint.Tables(0).Rows(registroAtual).Item("previstaentrega"), DateFormat.LongDate) & " às " & vHorarioEntrega & "h"

		' A stored age string wins. Otherwise the age is computed from the birth date, and a birth
		' year of 1900 or earlier is treated as no date, leaving `idade` empty.
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("idadestr")) Then
			idade = dsPrint.Tables(0).Rows(registroAtual).Item("idadestr")
		Else
			If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento")) Then
				If CDate(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento")).Year > 1900 Then [idade] = CalcularIdade(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento"), Date.Today)
			End If
		End If

		' The guide date follows the same 1900 cutoff, so placeholder dates print as blank.
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("dataemissaoguia")) AndAlso CDate(dsPrint.Tables(0).Rows(registroAtual).Item("dataemissaoguia")).Year > 1900 Then Dtguia = dsPrint.Tables(0).Rows(registroAtual).Item("dataemissaoguia")


		' When `vNascimento` is set, the birth date itself replaces whatever age text was chosen
		' above.
		If vNascimento = True And Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento")) Then [idade] = FormatDateTime(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento"), DateFormat.GeneralDate)

		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("numeroguiaautorizacao")) Then numguia = dsPrint.Tables(0).Rows(registroAtual).Item("numeroguiaautorizacao")

		Dim posto As String = ""
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("postocoleta")) Then posto = dsPrint.Tables(0).Rows(registroAtual).Item("postocoleta")

		' `CabecalhoLab` draws the lab header and returns the Y where body text starts; "Posto
		' Coleta" is drawn 18 units above that Y, beside the header.
		linha = CabecalhoLab(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES")


		Relatorio.Graphics.DrawString("Posto Coleta: ", FonteTahoma8, Brushes.Black, margemX + 400, linha - 18, New StringFormat)
		Relatorio.Graphics.DrawString(posto, FonteTahoma8, Brushes.Black, margemX + 500, linha - 18, New StringFormat)

		alturaMinima = linha

		alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))

		Relatorio.Graphics.DrawString(IIf(vIsVet = False, "Paciente: ", "Animal: ") & vNome, FonteTahoma10Bold, Brushes.Black, margemX, alturaAtual, New StringFormat)
		Relatorio.Graphics.DrawString(idade, fonteArial10, Brushes.Black, margemXdir - 215, alturaAtual, New StringFormat)
		Relatorio.Graphics.DrawString("Número: " & vNumeroFicha, fonteArial10, Brushes.Black, margemXdir - 125, alturaAtual, New StringFormat)

		paginaRelativa += 1
		' Veterinary orders add two lines (responsible person, then species and breed), pushing
		' everything below down by two line heights.
		If vIsVet = True Then
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Responsável: " & dsPrint.Tables(0).Rows(registroAtual).Item("nomeresponsavel"), FonteTahoma10Bold, Brushes.Black, margemX, alturaAtual, New StringFormat)

			paginaRelativa += 1
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Espécie: " & especie, fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)
			Relatorio.Graphics.DrawString("Raça: " & raca, fonteArial10, Brushes.Black, margemXdir - 215, alturaAtual, New StringFormat)
			paginaRelativa += 1
		End If

		' The protocol line appears only when the row has one and `vUsarProtocolo` is on.
		If protocolo <> "" And vUsarProtocolo Then
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Protocolo: " & protocolo, fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)
			paginaRelativa += 1
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
		End If

		' RG is printed only on the CPF line, so an RG without a CPF is never shown.
		If strCPF <> "" Then
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("CPF: " & strCPF, fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)
			If strRG <> "" Then
				Relatorio.Graphics.DrawString("RG: " & strRG, fonteArial10, Brushes.Black, margemXdir - 215, alturaAtual, New StringFormat)
			End If
			paginaRelativa += 1
		End If

		' "(  )      -" is the empty mask of a phone field and is treated like no phone;
		' `vLinhaCelular` must also be positive.
		If vTelefone <> "" And vTelefone <> "(  )      -" And vLinhaCelular > 0 Then
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString(IIf(vRotuloCelular = True, "Telefone: ", "") & vTelefone, fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)
			paginaRelativa += 1
		End If

		' Web credentials print only when the patient has a password and `vHabilitarWeb` is on;
		' the CIP shown is `idcliente`.
		If vSenhaWeb <> "" And vHabilitarWeb = True Then
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("CIP: " & vcodPaciente & " Senha resultados internet: " & vSenhaWeb, fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)
			paginaRelativa += 1
		End If

		' Room number is appended only when a location exists; a room without a location is not
		' printed.
		If localPaciente <> "" Then
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Localização Paciente: " & localPaciente & IIf(nquarto <> "", "   Nº Quarto/Enfermaria: " & nquarto, ""), fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)
			paginaRelativa += 1
		End If

		alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
		Relatorio.Graphics.DrawString("Dr.(a)  : " & vMedico, fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)
		Relatorio.Graphics.DrawString(vSexo, fonteArial10, Brushes.Black, margemXdir - 215, alturaAtual, New StringFormat)
		Relatorio.Graphics.DrawString("Data: " & vData, fonteArial10, Brushes.Black, margemXdir - 125, alturaAtual, New StringFormat)

		paginaRelativa += 1

		' Requesting institution is printed only when `razaosocial` is not null.
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("razaosocial")) Then
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Instituição requisitante: " & dsPrint.Tables(0).Rows(registroAtual).Item("razaosocial"), FonteTahoma10Bold, Brushes.Black, margemX, alturaAtual, New StringFormat)

			paginaRelativa += 1
		End If

		alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
		Relatorio.Graphics.DrawLine(caneta, margemX, alturaAtual, margemXdir, alturaAtual)

		alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))

		' Money columns are shown only when `vidSUS` differs from `vidconveniopadrao`; otherwise
		' only exam names and collection dates are listed.
		Dim valores As Boolean = IIf(vidSUS <> vidconveniopadrao, True, False)

		If valores = True Then
			Relatorio.Graphics.DrawString("V A L O R E S", FonteTahoma8, Brushes.Black, margemX + 520, alturaAtual, New StringFormat)
			paginaRelativa += 1
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
		End If

		Relatorio.Graphics.DrawString("EXAME(S)", FonteTahoma8, Brushes.Black, margemX, alturaAtual, New StringFormat)
		Relatorio.Graphics.DrawString("COLETA", FonteTahoma8, Brushes.Black, margemX + 390, alturaAtual, New StringFormat)

		If valores = True Then
			' The header omits the CONVÊNIO column only for PARTICULAR, while the grand-total line
			' further down also omits it for SUS.
			If vConvenio.Trim <> "PARTICULAR" Then Relatorio.Graphics.DrawString("CONVÊNIO", FonteTahoma8, Brushes.Black, margemX + 500, alturaAtual, New StringFormat)

			Relatorio.Graphics.DrawString("CLIENTE", FonteTahoma8, Brushes.Black, margemX + 585, alturaAtual, New StringFormat)
			Relatorio.Graphics.DrawString("TOTAL", FonteTahoma8, Brushes.Black, margemX + 665, alturaAtual, New StringFormat)
		End If

		paginaRelativa += 1

		alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
		Relatorio.Graphics.DrawLine(caneta, margemX, alturaAtual, margemXdir, alturaAtual)

		' Line budget for exam rows: margin height over line height, minus 10 lines reserved. For
		' example, 900 / 15.5 = 58.06, minus 10 gives 48.06, which the Integer conversion rounds
		' to 48.
		Dim linMax As Integer = (Relatorio.MarginBounds.Height / fonteArial10.GetHeight(Relatorio.Graphics)) - 10

		qtdRegistros = dsPrint.Tables(0).Rows.Count

		vValorACobrar = 0
		vTotalCliente = 0
		vTotalConvenio = 0
		' Grand totals reset only when this page starts at the first row, so they keep
		' accumulating across continuation pages of the same order.
		If registroAtual = 0 Then
			vTotalGCliente = 0
			vTotalGConvenio = 0
		End If
		vTotalAdiantamento = 0

		Dim exibeNota As Boolean = False

		' Each pass prints one exam row and advances both the line counter and `registroAtual`;
		' the loop stops at the line budget or after the last row.
		Do While paginaRelativa < linMax And registroAtual <= (qtdRegistros - 1)
			Dim codigooperadora As String = ""

			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Dim Dtcoleta As String
			Dim exame As String = dsPrint.Tables(0).Rows(registroAtual).Item("descricaoexame")
			Dtcoleta = dsPrint.Tables(0).Rows(registroAtual).Item("datacoleta") & " " & dsPrint.Tables(0).Rows(registroAtual).Item("horariocoleta")
			vTotalAdiantamento = dsPrint.Tables(0).Rows(registroAtual).Item("totaladiantamento")
			Dim nota As String

			vValorACobrar = dsPrint.Tables(0).Rows(registroAtual).Item("valoracobrar")
			percPag = dsPrint.Tables(0).Rows(registroAtual).Item("percentualpagoconvenio")

			' A non-zero `materialpendente` marks the collection date with "*" and turns on the
			' "(*) Materiais Pendentes." footnote.
			If dsPrint.Tables(0).Rows(registroAtual).Item("materialpendente") = 0 Then
				nota = " "
			Else
				nota = "*"
				exibeNota = True
			End If

			' Splits the row value by the insurer's paid percentage. For example, `valoracobrar`
			' 100 with `percentualpagoconvenio` 30 gives 70 to the client and 30 to the insurer.
			vTotalCliente = vValorACobrar - ((vValorACobrar * percPag) / 100)
			vTotalConvenio = vValorACobrar - (vValorACobrar - ((vValorACobrar * percPag) / 100))

			vTotalGConvenio = vTotalGConvenio + vTotalConvenio
			vTotalGCliente = vTotalGCliente + vTotalCliente

			' Exam label is the first 40 characters of its description plus "(order id.exam id)".
			exame = Mid(exame, 1, 40) & " - (" & vNumeroFicha & "." & dsPrint.Tables(0).Rows(registroAtual).Item("idexame") & ")"
			Relatorio.Graphics.DrawString(exame, FonteTahoma8, Brushes.Black, margemX, alturaAtual, New StringFormat)
			Relatorio.Graphics.DrawString(nota & Dtcoleta, FonteTahoma8, Brushes.Black, margemX + 390, alturaAtual, New StringFormat)
			If valores = True Then
				If vConvenio.Trim <> "PARTICULAR" Then Relatorio.Graphics.DrawString(FormatNumber(vTotalConvenio, 2), FonteTahoma8, Brushes.Black, margemX + 570, alturaAtual, texto)
				Relatorio.Graphics.DrawString(FormatNumber(vTotalCliente, 2), FonteTahoma8, Brushes.Black, margemX + 640, alturaAtual, texto)
				Relatorio.Graphics.DrawString(FormatNumber(vValorACobrar, 2), FonteTahoma8, Brushes.Black, margemX + 705, alturaAtual, texto)
			End If
			paginaRelativa += 1
			registroAtual += 1
		Loop

		' One blank line follows the list. If the loop stopped exactly at `linMax`, this makes
		' `paginaRelativa` exceed `linMax`, which the page-break test below relies on.
		paginaRelativa += 1
		alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
		Dim valor As Decimal
		Dim valorC As Decimal
		' The closing block (totals, codes, billing, messages) is drawn only once registroAtual
		' has gone past the last index.
		If registroAtual > (qtdRegistros - 1) Then
			If valores = True Then
				' The insurer grand total is hidden for both PARTICULAR and SUS, while the
				' combined total always prints.
				If vConvenio.Trim <> "PARTICULAR" And vConvenio.Trim <> "SUS" Then

					Relatorio.Graphics.DrawString(FormatNumber(vTotalGConvenio, 2), FonteTahoma8, Brushes.Black, margemX + 570, alturaAtual, texto)
				End If

				Relatorio.Graphics.DrawString(FormatNumber(vTotalGCliente, 2), FonteTahoma8, Brushes.Black, margemX + 640, alturaAtual, texto)

				Relatorio.Graphics.DrawString(FormatNumber(vTotalGConvenio + vTotalGCliente, 2), FonteTahoma8, Brushes.Black, margemX + 705, alturaAtual, texto)
				paginaRelativa += 1
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))

				' With `vQrCode` on, the image of `frmPedidos.picImagem` is drawn at its on-screen
				' pixel size. Otherwise, when `vMostrarCB` is on, the barcode font is loaded and
				' `lblNumero` is drawn with it.
				If vQrCode = True Then
					Dim destRect As New Rectangle(margemX, alturaAtual, frmPedidos.picImagem.Width, frmPedidos.picImagem.Height)
					Relatorio.Graphics.DrawImage(frmPedidos.picImagem.Image, destRect)
				Else
					If vMostrarCB = True Then
						carregaFonte("BARCOD39.TTF")
						Relatorio.Graphics.DrawString(lblNumero.Text, fonteBarcode, Brushes.Black, margemX, alturaAtual, New StringFormat)
					End If
				End If
				Relatorio.Graphics.DrawString("Total Adicional: ", FonteTahoma8, Brushes.Black, margemX + 450, alturaAtual, New StringFormat)
				' Order-level amounts (additional, discount, advance) are read from the first row
				' only, not summed over rows.
				Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0).Item("totaladicional"), 2), FonteTahoma8, Brushes.Black, margemX + 705, alturaAtual, texto)
				paginaRelativa += 1
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
				Relatorio.Graphics.DrawString("Total Descontos: ", FonteTahoma8, Brushes.Black, margemX + 450, alturaAtual, New StringFormat)
				Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0).Item("totaldesconto"), 2), FonteTahoma8, Brushes.Black, margemX + 705, alturaAtual, texto)
				paginaRelativa += 1
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
				Relatorio.Graphics.DrawString("Adiantamento: ", FonteTahoma8, Brushes.Black, margemX + 450, alturaAtual, New StringFormat)
				Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0).Item("totaladiantamento"), 2), FonteTahoma8, Brushes.Black, margemX + 705, alturaAtual, texto)

				paginaRelativa += 1
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
				If vQrCode = False Then
					' The readable order number is drawn 8 units above this line, under the
					' barcode area, only when no QR code was used.
					Relatorio.Graphics.DrawString(lblNumero.Text, FonteTahoma8, Brushes.Black, margemX + 45, alturaAtual - 8, New StringFormat)
				End If

				' Client balance is the client total minus the advance and client discounts, plus
				' client additions, floored at zero. For example, 120 - 50 - 10 + 5 = 65. The
				' insurer figure subtracts the same advance and its own discounts and additions.
				valor = vTotalGCliente - dsPrint.Tables(0).Rows(0).Item("totaladiantamento") - dsPrint.Tables(0).Rows(0).Item("totaldescontoclie") + dsPrint.Tables(0).Rows(0).Item("totaladicionalclie")
				valorC = vTotalGConvenio - dsPrint.Tables(0).Rows(0).Item("totaladiantamento") - dsPrint.Tables(0).Rows(0).Item("totaldescontoconv") + dsPrint.Tables(0).Rows(0).Item("totaladicionalconv")
				If valor < 0 Then valor = 0

				Relatorio.Graphics.DrawString("A pagar (cliente): ", FonteTahoma8, Brushes.Black, margemX + 450, alturaAtual, New StringFormat)

				Relatorio.Graphics.DrawString(FormatNumber(valor, 2), FonteTahoma8, Brushes.Black, margemX + 705, alturaAtual, texto)

				paginaRelativa += 1
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
				If vConvenio.Trim <> "PARTICULAR" And vConvenio.Trim <> "SUS" Then
					Relatorio.Graphics.DrawString("A pagar (convênio): ", FonteTahoma8, Brushes.Black, margemX + 450, alturaAtual, New StringFormat)
					Relatorio.Graphics.DrawString(FormatNumber(valorC, 2), FonteTahoma8, Brushes.Black, margemX + 705, alturaAtual, texto)
				End If
			Else
				' Without money columns the barcode or QR code is still drawn. The three line
				' advances reserve its height before the readable number is printed.
				If vQrCode = True Then
					Dim destRect As New Rectangle(margemX, alturaAtual, frmPedidos.picImagem.Width, frmPedidos.picImagem.Height)
					Relatorio.Graphics.DrawImage(frmPedidos.picImagem.Image, destRect)
				Else
					If vMostrarCB = True Then
						carregaFonte("BARCOD39.TTF")
						Relatorio.Graphics.DrawString(lblNumero.Text, fonteBarcode, Brushes.Black, margemX, alturaAtual, New StringFormat)
					End If

				End If

				paginaRelativa += 1
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
				paginaRelativa += 1
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
				paginaRelativa += 1
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))

				If vQrCode = False Then
					Relatorio.Graphics.DrawString(lblNumero.Text, FonteTahoma8, Brushes.Black, margemX + 45, alturaAtual - 8, New StringFormat)
				End If
			End If

			' Leaves two lines below the code area, and two more when a QR image was drawn, since
			' the image is taller than the barcode text.
			paginaRelativa += 2
			If vQrCode = True Then paginaRelativa += 2
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Tipo Faturamento/Convênio: " & vConvenio & " / " & vPlano, FonteTahoma8, Brushes.Black, margemX, alturaAtual, New StringFormat)

			' Insured orders (neither PARTICULAR nor SUS) get the authorization guide number and
			' its date.
			If vConvenio.Trim <> "PARTICULAR" And vConvenio <> "SUS" Then
				paginaRelativa += 1
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
				Relatorio.Graphics.DrawString("Nº da Guia: " & numguia, FonteTahoma8, Brushes.Black, margemX, alturaAtual, New StringFormat)
				Relatorio.Graphics.DrawString("Data: " & Dtguia, FonteTahoma8, Brushes.Black, margemX + 200, alturaAtual, New StringFormat)
				alturaAtual = margemY + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			End If

			paginaRelativa += 1
			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawLine(caneta, margemX, alturaAtual, margemXdir, alturaAtual)

			' The footnote shares the separator's Y and is placed at +550 so it does not cover the
			' line's left part.
			If exibeNota = True Then
				Relatorio.Graphics.DrawString("(*) Materiais Pendentes.", FonteTahoma8, Brushes.Black, margemX + 550, alturaAtual, New StringFormat)
				paginaRelativa += 1
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			End If

			' An advance receipt sentence with the amount in digits and in the `Extenso` text is
			' printed when the first row's advance is positive and the plan is not SUS. The
			' remaining-balance line is added only when the client total exceeds that advance.
			If dsPrint.Tables(0).Rows(0).Item("totaladiantamento") > 0 And vConvenio <> "SUS" Then
				alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
				Relatorio.Graphics.DrawString("Recebemos a quantia de R$ " & FormatNumber(dsPrint.Tables(0).Rows(0).Item("totaladiantamento"), 2) & " (" & Extenso(dsPrint.Tables(0).Rows(0).Item("totaladiantamento")) & ") .", fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)
				If vTotalGCliente > dsPrint.Tables(0).Rows(0).Item("totaladiantamento") Then
					paginaRelativa += 1
					alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
					Relatorio.Graphics.DrawString("Ficando o restante para pagamento na retirada dos resultados.", fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)
					paginaRelativa += 1
					alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
					Relatorio.Graphics.DrawLine(caneta, margemX, alturaAtual, margemXdir, alturaAtual)
				End If
			End If
			paginaRelativa += 1

			alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Data/Horário previsto para entrega:  " & DataHoraEntrega, fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)

			' Footer messages come from parameter record 1 and are printed only when exactly one
			' record is found.
			Dim clnparam As New clnParametros
			clnparam.Buscar("idparametro", 1)
			If clnparam.NumRegistros = 1 Then
				If Not IsDBNull(clnparam.msgrodaperecibopedido) Then
					If clnparam.msgrodaperecibopedido <> "" Then
						paginaRelativa = paginaRelativa + 2
						alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
						Relatorio.Graphics.DrawString(clnparam.msgrodaperecibopedido, fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)

					End If
				End If
				' The results link follows the same password and `vHabilitarWeb` condition as the
				' credentials line above.
				If vSenhaWeb <> "" And vHabilitarWeb = True Then
					If Not IsDBNull(clnparam.linkpaginaresultados) Then
						paginaRelativa += 1
						alturaAtual = alturaMinima + (paginaRelativa * fonteArial10.GetHeight(Relatorio.Graphics))
						Relatorio.Graphics.DrawString("Resultado internet. Acesse: " & clnparam.linkpaginaresultados, fonteArial10, Brushes.Black, margemX, alturaAtual, New StringFormat)
						paginaRelativa = paginaRelativa + 1
					End If
				End If
			End If


		End If

		' The lab footer is drawn on every page, placed from the last Y used.
		RodapeLab(Relatorio, alturaAtual)

		' Another page is requested only when the line count passed the budget and rows remain;
		' `paginaAtual` counts those continuation pages.
		If paginaRelativa > linMax And registroAtual <= (qtdRegistros - 1) Then
			Relatorio.HasMorePages = True
			paginaAtual += 1
		Else
			Relatorio.HasMorePages = False
		End If
		' Fonts and pen are created on every call, so they are disposed here to avoid leaking GDI
		' handles per printed page.
		fonteArial8.Dispose()
		fonteArial10.Dispose()
		FonteTahoma8.Dispose()
		FonteTahoma10Bold.Dispose()
		fonteBarcode.Dispose()
		caneta.Dispose()
	End Sub


End Class
