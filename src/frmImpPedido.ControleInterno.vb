' Draws the internal control sheet for an exam order with GDI+, one printed page per PrintPage
' call, from the rows in dsPrint.Tables(0) (one row per exam, each carrying the patient and order
' fields). Each page repeats the patient header, then lists exams under section headings, then the
' medicines, and finally the barcode or QR image, signature line and notes. The form-level fields
' registroAtual and vMedicamentosRestantes hold progress between calls, and HasMorePages tells the
' print system whether to call again. CabecalhoLab and RodapeLab draw the shared lab header and
' footer around this content.
Imports System.Drawing.Printing
Imports System.IO.Ports

Partial Public Class frmImpPedido
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' PrintPage handler that draws one page per call; registroAtual carries the next exam row
	''' between calls, and vMedicamentosRestantes the medicines not yet printed, so each
	''' continuation page resumes where the previous one stopped.
	''' </summary>
	Private Sub rptControle(ByVal sender As System.Object, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs)
		' Margins are widened past MarginBounds by 50 on the left and top and by 30 on the right;
		' every x offset below is relative to leftMargin or RightMargin.
		Dim leftMargin As Single
		Dim TopMargin As Single
		Dim RightMargin As Single
		Dim BottomMargin As Single
		Dim stringFormat As New StringFormat()
		Dim objPen As New Pen(Color.Black, 1)
		leftMargin = Relatorio.MarginBounds.Left - 50
		TopMargin = Relatorio.MarginBounds.Top - 50
		RightMargin = Relatorio.MarginBounds.Right + 30
		BottomMargin = Relatorio.MarginBounds.Bottom
		stringFormat.FormatFlags = StringFormatFlags.DirectionRightToLeft
		Dim objFont6b, objFont8, objFont8b, objFont8n As Font
		Dim objFontBarCode As Font
		Dim LinhasPorPagina As Integer = 1
		Dim LinhaAtual As Integer = 0
		Dim yPos As Integer = 0
		Dim xPos As Integer = 0
		Dim fonteNome As String = "Verdana"
		Dim fonteNormal As String = "Arial"
		Dim fonteCB As String = "BARCOD39"
		' These fonts, and the pen created above, are made fresh on every page call and disposed
		' at the end of the handler.
		objFont6b = New Font(fonteNome, 6)
		objFont8 = New Font(fonteNormal, 8)
		objFont8b = New Font(fonteNormal, 8)
		objFont8n = New Font(fonteNormal, 8, FontStyle.Bold)
		objFontBarCode = New Font(fonteCB, 30)
		' When vUsaBarra is set, the handler busy-waits on the clock for 0.02 minutes (about 1.2
		' seconds) before drawing anything.
		If vUsaBarra Then
			Dim sleepTime = DateTime.Now.AddMinutes(0.02)

			While DateTime.Now < sleepTime
			End While
		End If

		' An index at or past the row count means the previous call used up every exam row. This
		' happens on a medicine-only continuation page or when a new print job starts after a
		' finished one. Wrapping to 0 keeps the header reads below in range; a medicine-only page
		' moves the index past the exams again before the exam loop.
		If registroAtual >= dsPrint.Tables(0).Rows.Count Then
			registroAtual = 0
		End If
		' Header values are read from the row at registroAtual. On continuation pages that is the
		' first exam not yet printed (the first row on a page that only continues the medicines).
		Dim nome As String = Mid(dsPrint.Tables(0).Rows(registroAtual).Item("nomecliente"), 1, 40)
		' CPF and RG stay empty when the column is null, and the CPF/RG line below is then
		' skipped.
		Dim cpfpaciente As String = ""
		Dim rgpaciente As String = ""
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("CPF")) Then
			cpfpaciente = MascaraCpfCnpj(dsPrint.Tables(0).Rows(registroAtual).Item("CPF"), "F")
		End If
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("rg")) Then
			rgpaciente = dsPrint.Tables(0).Rows(registroAtual).Item("rg")
		End If
		Dim idade As String = ""
		Dim pedido As String = dsPrint.Tables(0).Rows(registroAtual).Item("idpedido")
		Dim generoPedido As String = dsPrint.Tables(0).Rows(registroAtual).Item("sexostr")
		Dim nomerequisitante As String = Mid(dsPrint.Tables(0).Rows(registroAtual).Item("nomerequisitante"), 1, 40)
		Dim dataemissao As String = dsPrint.Tables(0).Rows(registroAtual).Item("datapedido")
		Dim nomeconvenio As String = dsPrint.Tables(0).Rows(registroAtual).Item("nomeconvenio")
		Dim nomeplano As String = dsPrint.Tables(0).Rows(registroAtual).Item("descricaoplano")
		Dim observacoes As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("observacoes")), dsPrint.Tables(0).Rows(registroAtual).Item("observacoes"), "")
		Dim vIsVet As Boolean = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("vet")), dsPrint.Tables(0).Rows(registroAtual).Item("vet"), False)
		Dim especie As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("especie")), dsPrint.Tables(0).Rows(registroAtual).Item("especie"), "")
		Dim raca As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("raca")), dsPrint.Tables(0).Rows(registroAtual).Item("raca"), "")
		Dim numeroQuarto As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("numeroquarto")), dsPrint.Tables(0).Rows(registroAtual).Item("numeroquarto"), "")
		Dim protocolo As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("protocolo")), dsPrint.Tables(0).Rows(registroAtual).Item("protocolo"), "")
		Dim localizacaopaciente As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("localizacaopaciente")), dsPrint.Tables(0).Rows(registroAtual).Item("localizacaopaciente"), "")

		' Only the two exact strings are renamed for animals; any other value is printed
		' unchanged.
		If vIsVet Then
			If generoPedido = "Masculino" Then
				generoPedido = "Macho"
			ElseIf generoPedido = "Feminino" Then
				generoPedido = "Fêmea"
			End If
		End If

		Dim NumeroAutorizacao As String = ""
		Dim DataEmissaoGuia As String = ""
		' These shared totals are zeroed on every page. vDescSecao is cleared so the first exam on
		' each page always differs from it, and its section heading is printed again on every
		' page.
		vValorACobrar = 0
		vTotalCliente = 0
		vTotalConvenio = 0
		vTotalGCliente = 0
		vTotalGConvenio = 0
		vTotalAdiantamento = 0
		Dim dadoTabela1 As String = ""
		Dim dadoTabela2 As String = ""
		Dim dadoTabela3 As String = ""
		Dim dadoTabela4 As String = ""
		Dim dadoTabela5 As String = ""
		Dim dadoTabela6 As String = ""
		Dim nomeMae As String = ""
		Dim nomeSocial As String = ""
		vDescSecao = ""

		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("nomemae")) Then
			nomeMae = dsPrint.Tables(0).Rows(registroAtual).Item("nomemae")
		End If

		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("nomesocial")) Then
			nomeSocial = dsPrint.Tables(0).Rows(registroAtual).Item("nomesocial")
		End If

		' Age text comes from idadestr when present. Otherwise it is calculated from
		' datanascimento, but only when that year is after 1900; earlier years are treated as no
		' date and leave the age blank.
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("idadestr")) Then
			idade = dsPrint.Tables(0).Rows(registroAtual).Item("idadestr")
		Else
			If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento")) Then
				If CDate(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento")).Year > 1900 Then
					idade = CalcularIdade(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento"), DateTime.Today)
				End If
			End If
		End If
		' When vNascimento is set, the birth date replaces the age text whenever a date exists,
		' even if idadestr was filled.
		If vNascimento And Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento")) Then
			idade = FormatDateTime(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento"))
		End If
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("dataemissaoguia")) Then
			If CDate(dsPrint.Tables(0).Rows(registroAtual).Item("dataemissaoguia")).Year > 1900 Then
				DataEmissaoGuia = dsPrint.Tables(0).Rows(registroAtual).Item("dataemissaoguia")
			End If
		End If
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("numeroguiaautorizacao")) Then
			NumeroAutorizacao = dsPrint.Tables(0).Rows(registroAtual).Item("numeroguiaautorizacao")
		End If
		' The value returned by the header routine is the vertical origin for every row on the
		' page. Rows are placed at yNumero + LinhaAtual × line height.
		Dim yNumero As Object = CabecalhoLab(Relatorio, "CONTROLE INTERNO DE PEDIDO DE EXAMES")

		Dim nomePosto = ""
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("postocoleta")) Then
			nomePosto = dsPrint.Tables(0).Rows(registroAtual).Item("postocoleta")
		End If
		' The collection site is drawn 18 units above the origin, to the right of the header area,
		' not on a counted row.
		Relatorio.Graphics.DrawString("Posto Coleta: ", objFont8, Brushes.Black, leftMargin + 400, yNumero - 18, New StringFormat)
		Relatorio.Graphics.DrawString(nomePosto, objFont8, Brushes.Black, leftMargin + 500, yNumero - 18, New StringFormat)

		' 2 linhas da cabeça
		LinhaAtual += 2
		' Two rows are skipped below the origin first. For example, with yNumero 100 and a line
		' height of 12.5, the patient row lands at 100 + 2 × 12.5 = 125.
		yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))

		Relatorio.Graphics.DrawString(IIf(vIsVet = False, "Paciente: ", "Animal: ") & nome, objFont8n, Brushes.Black, leftMargin, yPos, New StringFormat)
		Relatorio.Graphics.DrawString(idade, objFont8, Brushes.Black, RightMargin - 215, yPos, New StringFormat)
		Relatorio.Graphics.DrawString("Número: " & pedido, objFont8, Brushes.Black, RightMargin - 125, yPos, New StringFormat)

		LinhaAtual += 1
		' The protocol row is used only when the order has a protocol and vUsarProtocolo is on;
		' otherwise no row is consumed.
		If protocolo <> "" And vUsarProtocolo Then
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Protocolo: " & protocolo, objFont8, Brushes.Black, leftMargin, yPos, New StringFormat)

			LinhaAtual += 1
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
		End If

		' RG is printed only next to a CPF, so a patient with an RG but no CPF shows neither.
		If cpfpaciente <> "" Then
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("CPF: " & cpfpaciente, objFont8, Brushes.Black, leftMargin, yPos, New StringFormat)
			If rgpaciente <> "" Then
				Relatorio.Graphics.DrawString("RG: " & rgpaciente, objFont8, Brushes.Black, RightMargin - 215, yPos, New StringFormat)
			End If
			LinhaAtual += 1
		End If
		' D.U.M. takes no row of its own. It shares the next row with the location line or,
		' without a location, with the doctor line, at RightMargin − 345.
		yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
		' The D.U.M. check compares the raw sexostr value, not the renamed generoPedido, so it
		' matches "Feminino" for animals too; dates with a year up to 1900 are ignored.
		If dsPrint.Tables(0).Rows(registroAtual).Item("sexostr") = "Feminino" Then
			If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("dum")) Then
				If Year(CDate(dsPrint.Tables(0).Rows(registroAtual).Item("dum"))) > 1900 Then
					Relatorio.Graphics.DrawString("D.U.M.: " & dsPrint.Tables(0).Rows(registroAtual).Item("dum"), objFont8, Brushes.Black, RightMargin - 345, yPos, New StringFormat)
				End If
			End If
		End If

		' The room number is appended only when present, and only as part of the location row.
		If localizacaopaciente <> "" Then
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Localização Paciente: " & localizacaopaciente & IIf(numeroQuarto <> "", "   Nº Quarto/Enfermaria: " & numeroQuarto, ""), objFont8, Brushes.Black, leftMargin, yPos, New StringFormat)
			LinhaAtual += 1
		End If

		yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
		Relatorio.Graphics.DrawString("Dr.(a)  : " & nomerequisitante, objFont8, Brushes.Black, leftMargin, yPos, New StringFormat)
		Relatorio.Graphics.DrawString(generoPedido, objFont8, Brushes.Black, RightMargin - 215, yPos, New StringFormat)
		Relatorio.Graphics.DrawString("Data: " & dataemissao, objFont8, Brushes.Black, RightMargin - 125, yPos, New StringFormat)

		LinhaAtual += 1
		' The requesting institution row appears only when razaosocial is not null.
		If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("razaosocial")) Then
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Instituição requisitante: " & dsPrint.Tables(0).Rows(registroAtual).Item("razaosocial"), objFont8n, Brushes.Black, leftMargin, yPos, New StringFormat)
			LinhaAtual += 1
		End If

		' Animal orders add two rows: the responsible person, then species and breed.
		If vIsVet Then
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Responsável: " & dsPrint.Tables(0).Rows(registroAtual).Item("nomeresponsavel"), objFont8n, Brushes.Black, leftMargin, yPos, New StringFormat)
			LinhaAtual += 1

			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Espécie: " & especie, objFont8, Brushes.Black, leftMargin, yPos, New StringFormat)
			Relatorio.Graphics.DrawString("Raça: " & raca, objFont8, Brushes.Black, RightMargin - 215, yPos, New StringFormat)
			LinhaAtual += 1
		End If

		' For human patients, the four flag columns are printed exactly as the row holds them, and
		' then the mother's name gets a row if it is known.
		If vIsVet = False Then
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtual).Item("diabetico"), objFont8, Brushes.Black, leftMargin, yPos, New StringFormat)
			Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtual).Item("fumante"), objFont8, Brushes.Black, RightMargin - 425, yPos, New StringFormat)
			Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtual).Item("internado"), objFont8, Brushes.Black, RightMargin - 225, yPos, New StringFormat)
			Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtual).Item("hipertenso"), objFont8, Brushes.Black, RightMargin - 90, yPos, New StringFormat)
			LinhaAtual += 1

			If nomeMae <> "" Then
				yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
				Relatorio.Graphics.DrawString("Nome mãe: " & nomeMae, objFont8, Brushes.Black, leftMargin, yPos, New StringFormat)
				LinhaAtual += 1
			End If

		End If
		yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))

		' The column header sits between two rules: one 2 units below the current row, the labels
		' 6 units below it, and a second rule 4 units above the first exam row, two rows further
		' down.
		Relatorio.Graphics.DrawLine(objPen, leftMargin, yPos + 2, RightMargin, yPos + 2)

		yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
		Relatorio.Graphics.DrawString("ATALHO", objFont8, Brushes.Black, leftMargin, yPos + 6, New StringFormat)
		Relatorio.Graphics.DrawString("EXAME(S)", objFont8, Brushes.Black, leftMargin + 62, yPos + 6, New StringFormat)
		Relatorio.Graphics.DrawString("MATERIAL", objFont8, Brushes.Black, leftMargin + 402, yPos + 6, New StringFormat)
		Relatorio.Graphics.DrawString("COLETA", objFont8, Brushes.Black, leftMargin + 540, yPos + 6, New StringFormat)
		Relatorio.Graphics.DrawString("PREV.ENT.", objFont8, Brushes.Black, leftMargin + 640, yPos + 6, New StringFormat)
		LinhaAtual += 2
		yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))

		Relatorio.Graphics.DrawLine(objPen, leftMargin, yPos - 4, RightMargin, yPos - 4)

		' The page limit is the number of line heights that fit in the margin height, minus ten.
		' For example, 900 / 12.5 − 10 = 62. The Double result is rounded when it is assigned to
		' the Integer.
		LinhasPorPagina = Relatorio.MarginBounds.Height / objFont8b.GetHeight(Relatorio.Graphics) - 10
		qtdRegistros = dsPrint.Tables(0).Rows.Count
		' A page that only continues the medicines skips the exam rows, all printed already.
		If vMedicamentosRestantes > 0 Then registroAtual = qtdRegistros
		Dim achouPendencia As Boolean = False
		' The limit is checked only at the top of each pass. A section heading and a
		' collection-area line in the same pass can push LinhaAtual up to two rows past
		' LinhasPorPagina.
		Do While LinhaAtual < LinhasPorPagina And registroAtual <= qtdRegistros - 1

			dadoTabela1 = ""
			dadoTabela4 = ""
			' A heading is drawn whenever descsecao differs from the previous row's value, so
			' exams of one section must be adjacent to share a heading.
			If vDescSecao <> dsPrint.Tables(0).Rows(registroAtual).Item("descsecao") Then
				vDescSecao = dsPrint.Tables(0).Rows(registroAtual).Item("descsecao")

				yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
				Relatorio.Graphics.DrawString(vDescSecao, objFont8n, Brushes.Black, leftMargin, yPos, New StringFormat)
				LinhaAtual += 1
			End If
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))

			dadoTabela3 = dsPrint.Tables(0).Rows(registroAtual).Item("datacoleta") & " " & dsPrint.Tables(0).Rows(registroAtual).Item("horariocoleta")
			' The exam description is cut to 47 characters and the material to 16 so that each
			' stays inside its column.
			dadoTabela5 = Mid(dsPrint.Tables(0).Rows(registroAtual).Item("descricaoexame"), 1, 47)
			dadoTabela1 = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("material")), dsPrint.Tables(0).Rows(registroAtual).Item("material"), "")

			If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("dataprevistaentreda")) Then
				' A predicted delivery date with a year up to 1900 is left blank.
				If CDate(dsPrint.Tables(0).Rows(registroAtual).Item("dataprevistaentreda")).Year > 1900 Then
					dadoTabela4 = dsPrint.Tables(0).Rows(registroAtual).Item("dataprevistaentreda")
				End If
			End If

			' Exams with pending material get a "*" prefixed to their collection date and time;
			' all others get a space, which keeps the text aligned.
			If dsPrint.Tables(0).Rows(registroAtual).Item("materialpendente") = 0 Then
				dadoTabela6 = " "
			Else
				dadoTabela6 = "*"
				achouPendencia = True
			End If

			' The shortcut column joins the order and exam ids. For example, order 1234 and exam
			' 56 print as "1234.56".
			Relatorio.Graphics.DrawString(pedido & "." & dsPrint.Tables(0).Rows(registroAtual).Item("idexame"), objFont8, Brushes.Black, leftMargin, yPos, New StringFormat)
			Relatorio.Graphics.DrawString(dadoTabela5, objFont8, Brushes.Black, leftMargin + 62, yPos, New StringFormat)
			Relatorio.Graphics.DrawString(Mid(dadoTabela1, 1, 16), objFont8, Brushes.Black, leftMargin + 402, yPos, New StringFormat)
			Relatorio.Graphics.DrawString(dadoTabela6 & dadoTabela3, objFont8, Brushes.Black, leftMargin + 540, yPos, New StringFormat)
			Relatorio.Graphics.DrawString(dadoTabela4, objFont8, Brushes.Black, leftMargin + 640, yPos, New StringFormat)

			' A non-empty collection area takes an extra row under the exam, starting near the
			' material column.
			If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("areacoleta")) Then
				If dsPrint.Tables(0).Rows(registroAtual).Item("areacoleta") <> "" Then
					LinhaAtual += 1
					yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
					Relatorio.Graphics.DrawString("Local coleta (anatomia patológica): " & dsPrint.Tables(0).Rows(registroAtual).Item("areacoleta"), objFont8, Brushes.Black, leftMargin + 400, yPos, New StringFormat)
				End If
			End If

			LinhaAtual += 1
			registroAtual += 1

		Loop

		' Medicines start on the page where the last exam row was printed. The code, signatures
		' and notes are drawn only on the page that prints the last medicine.
		If Not registroAtual <= qtdRegistros - 1 Then

			' medicamentos
			Dim objMedicamento As New clnPedidosmedicamento
			' Medicines are fetched again on every page that reaches this block, always by the
			' order id of the first exam row.
			Dim dsMedicamento = objMedicamento.Pesquisar("idpedido", "=", dsPrint.Tables(0).Rows(0).Item("idpedido"), "System.Integer")
			' The resume index is the total minus what remains. For example, with 10 medicines and
			' 4 left from the previous page, drawing starts at index 6.
			Dim contaMedicamento As Integer = IIf(vMedicamentosRestantes > 0, dsMedicamento.Tables(0).Rows.Count - vMedicamentosRestantes, 0)
			Dim qtdMedicamento As Integer = dsMedicamento.Tables(0).Rows.Count
			If dsMedicamento.Tables(0).Rows.Count > 0 Then
				' One blank row and then the title row come before the list.
				LinhaAtual += 1
				yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))

				LinhaAtual += 1
				yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
				Relatorio.Graphics.DrawString("O PACIENTE ESTÁ TOMANDO O(S) SEGUINTE(S) MEDICAMENTO(S)", objFont8, Brushes.Black, leftMargin, yPos, New StringFormat)

				yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))

				LinhaAtual += 1

				' Medicines are drawn only while the page limit allows; the rest go on the next page.
				Do While LinhaAtual < LinhasPorPagina And contaMedicamento <= qtdMedicamento - 1
					' Spacing here uses objFont8, which is built exactly like objFont8b (Arial 8,
					' regular), so its rows line up with the rest of the page.
					yPos = yNumero + (LinhaAtual * objFont8.GetHeight(Relatorio.Graphics))

					Relatorio.Graphics.DrawString("- " & dsMedicamento.Tables(0).Rows(contaMedicamento).Item("medicamento"), objFont8, Brushes.Black, leftMargin + 10, yPos, New StringFormat)
					LinhaAtual += 1
					contaMedicamento += 1
				Loop

			End If
			' The remaining count is 0 when the order has no medicines or when every medicine fit
			' on this page. Any other value forces another page and holds back the closing block.
			vMedicamentosRestantes = qtdMedicamento - contaMedicamento
		End If
		If Not registroAtual <= qtdRegistros - 1 And vMedicamentosRestantes = 0 Then

			' The closing block is placed two rows after the last exam or medicine.
			LinhaAtual += 2
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))

			If vQrCode Then

				' The QR image is copied from the picImagem control on frmPedidos and scaled to
				' that control's width and height.
				Dim rectImagem As New Rectangle(leftMargin, yPos, frmPedidos.picImagem.Width, frmPedidos.picImagem.Height)
				Relatorio.Graphics.DrawImage(frmPedidos.picImagem.Image, rectImagem)
				LinhaAtual += 2

			Else
				' Without a QR code, the number in lblNumero is drawn in the BARCOD39 font at size
				' 30 when vMostrarCB is set; carregaFonte is called with the TTF file name just
				' before drawing.
				If vMostrarCB Then
					carregaFonte("BARCOD39.TTF")
					Relatorio.Graphics.DrawString(lblNumero.Text, objFontBarCode, Brushes.Black, leftMargin, yPos, New StringFormat)
				End If
			End If
			' Six rows are kept for the image or barcode. The plain-text number is drawn 8 units
			' above the next row, offset 45, only when no QR is used.
			LinhaAtual += 6
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
			If Not vQrCode Then Relatorio.Graphics.DrawString(lblNumero.Text, objFont8, Brushes.Black, leftMargin + 45, yPos - 8, New StringFormat)
			LinhaAtual += 1

			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
			Relatorio.Graphics.DrawString("Coletado por:                                           Conferido por:                                               Liberado por:", objFont8, Brushes.Black, leftMargin, yPos, New StringFormat)
			yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
			' yPos still points at the signature row, which is what the footer receives when there
			' are no notes.
			LinhaAtual += 1

			' Notes are placed two rows below the signatures.
			If observacoes <> "" Then
				LinhaAtual += 2
				yPos = yNumero + (LinhaAtual * objFont8b.GetHeight(Relatorio.Graphics))
				Relatorio.Graphics.DrawString("Observações: " & observacoes, objFont8, Brushes.Black, leftMargin + 10, yPos, New StringFormat)
				LinhaAtual += 1
			End If

		End If

		' The footer is drawn on every page and receives the y of the last row placed, whether
		' that is an exam, a medicine, the signatures or the notes.
		RodapeLab(Relatorio, yPos)

		' Another page is requested when this page filled up and exam rows remain, or when
		' medicines remain. It is never requested when the footer block was drawn.
		If LinhaAtual >= LinhasPorPagina And registroAtual <= qtdRegistros - 1 Or vMedicamentosRestantes > 0 Then
			' And binds tighter than Or here, so the test reads as (page full And exams left) Or
			' medicines left. paginaAtual counts each extra page that is requested.
			Relatorio.HasMorePages = True
			paginaAtual += 1
		Else
			Relatorio.HasMorePages = False
		End If

		' The fonts and pen made in this call are released here. The StringFormat objects passed
		' to DrawString are not disposed in this handler.
		objPen.Dispose()
		objFont6b.Dispose()
		objFont8.Dispose()
		objFont8b.Dispose()
		objFont8n.Dispose()
		objFontBarCode.Dispose()

	End Sub

End Class
