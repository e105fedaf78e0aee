' Makes sure a result record exists for each property of one ordered exam report, then shows those
' results for entry. checaResultados picks the layout from the properties found. With per-property
' rows, it creates a blank record for each missing one and opens the first tab. Otherwise it uses
' the single sheet property, seeding or reloading its text and RTF into txtresultadofolha, and
' opens the second tab. carregaGridResultados then sets the edit state and refills the grid; it
' reads gbFolha.Enabled, so checaResultados must run first.
Imports MySql.Data.MySqlClient
Imports PdfSharp
Imports PdfSharp.Pdf
Imports System.Drawing.Printing
Imports MessagingToolkit.QRCode.Codec
Imports System.Security.AccessControl
Partial Public Class frmPedidoExamesLaudoResulados
    Inherits System.Windows.Forms.Form

    Private Sub frmPedidoExamesLaudoResulados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)

        ' The group box follows the form's size with fixed margins; for example, an 800x600 form
        ' gives a 763x443 box.
        gbGeral.Width = Me.Width - 37
        gbGeral.Height = Me.Height - 157

        Dgv2.ForeColor = Color.Black

        ' This order matters because checaResultados sets gbFolha.Enabled, which
        ' carregaGridResultados reads when deciding whether the sheet text box can be edited.
        checaResultados()
        carregaGridResultados(False)

        ' The click handler is called directly with the Load event's own sender and arguments.
        btnEditar_Click(sender, e)
        ' Runs last, so Label3 ends hidden whatever the earlier calls left it as.
        Label3.Visible = False


    End Sub

    Private Sub checaResultados()

        ' Without an order report id there is nothing to look up, so the fields keep their current
        ' contents.
        If lblidpedidoexamelaudo.Text = "" Then Exit Sub

        ' The sheet box and image id are cleared before the lookup, so an error path below leaves
        ' them empty rather than showing the previous report.
        txtresultadofolha.Text = ""
        txtresultadofolha.Rtf = ""
        vidpedidoexamelaudoresultadoImg = ""
        Dim cExameslaudospropriedades As New clnExameslaudospropriedades, dsExameslaudospropriedades As DataSet

        dsExameslaudospropriedades = cExameslaudospropriedades.Pesquisar("idexamelaudo", "=", lblidexamelaudo.Text, "System.Integer", "ESPECÍFICO")
        Dim Item As Integer

        ' Any rows from the ESPECÍFICO query mean per-property entry; none means the FOLHA sheet
        ' layout is tried instead.
        If dsExameslaudospropriedades.Tables(0).Rows.Count > 0 Then
            ' With gbFolha disabled, carregaGridResultados keeps txtresultadofolha disabled even
            ' in edit mode.
            gbFolha.Enabled = False
            For Item = 0 To dsExameslaudospropriedades.Tables(0).Rows.Count - 1
                Dim cPedidosexameslauosresultados As New clnPedidosexameslaudosresultados

                cPedidosexameslauosresultados.Buscar2("idpedidoexamelaudo", CInt(lblidpedidoexamelaudo.Text), "idexamelaudopropriedade", dsExameslaudospropriedades.Tables(0).Rows(Item)("idexamelaudopropriedade"))

                ' A record is created only when Buscar2 found none for this report and property
                ' pair, so running this again adds no duplicates.
                If cPedidosexameslauosresultados.NumRegistros = 0 Then
                    cPedidosexameslauosresultados.idpedidoexamelaudo = lblidpedidoexamelaudo.Text
                    cPedidosexameslauosresultados.idexamelaudopropriedade = dsExameslaudospropriedades.Tables(0).Rows(Item)("idexamelaudopropriedade")
                    cPedidosexameslauosresultados.resultadonumerico = 0
                    cPedidosexameslauosresultados.resultadotextogrande = ""
                    cPedidosexameslauosresultados.resultadotextopequeno = ""
                    cPedidosexameslauosresultados.resultadoformula = 0
                    Try
                        cPedidosexameslauosresultados.Gravar()
                    Catch ex As Exception
                        ' Records written in earlier passes of the loop stay saved, and the tab
                        ' switch below is skipped.
                        MsgBox("Erro gerando planilha para digitação do resultado" & vbCr & ex.Message, MsgBoxStyle.Critical, Text)
                        cPedidosexameslauosresultados = Nothing
                        dsExameslaudospropriedades.Dispose()
                        dsExameslaudospropriedades = Nothing
                        Exit Sub
                    End Try
                End If
                cPedidosexameslauosresultados = Nothing
            Next
            dsExameslaudospropriedades.Dispose()
            dsExameslaudospropriedades = Nothing

            TabControl1.TabPages(0).Focus()
            TabControl1.SelectedTab = TabControl1.TabPages(0)
        Else
            dsExameslaudospropriedades = cExameslaudospropriedades.Pesquisar("idexamelaudo", "=", lblidexamelaudo.Text, "System.Integer", "FOLHA")

            ' With no sheet property either, the user only gets an error; no record is created and
            ' the tabs are left as they were.
            If dsExameslaudospropriedades.Tables(0).Rows.Count = 0 Then
                MsgBox("Erro! Não existe a propriedade cadastrada para digitação desse leiaute de exame", MsgBoxStyle.Critical, Text)
            Else
                If IsDBNull(dsExameslaudospropriedades.Tables(0).Rows(0)("resultadofolha")) Then
                    MsgBox("Erro! O leiaute tipo folha não contém nenhum texto" & vbCr & "Edite-o e inclua algum caractere.", MsgBoxStyle.Critical, Text)
                Else
                    Dim cPedidosexameslauosresultados As New clnPedidosexameslaudosresultados
                    ' Item is still 0 here because only the loop above assigns it, so Rows(Item)
                    ' reads the same first row as Rows(0).
                    cPedidosexameslauosresultados.Buscar2("idpedidoexamelaudo", CInt(lblidpedidoexamelaudo.Text), "idexamelaudopropriedade", dsExameslaudospropriedades.Tables(0).Rows(Item)("idexamelaudopropriedade"))

                    If cPedidosexameslauosresultados.NumRegistros = 0 Then
                        cPedidosexameslauosresultados.idpedidoexamelaudo = lblidpedidoexamelaudo.Text
                        cPedidosexameslauosresultados.idexamelaudopropriedade = dsExameslaudospropriedades.Tables(0).Rows(Item)("idexamelaudopropriedade")
                        cPedidosexameslauosresultados.resultadonumerico = 0
                        cPedidosexameslauosresultados.resultadotextogrande = dsExameslaudospropriedades.Tables(0).Rows(0)("resultadofolha")
                        ' The stored RTF uses "£" for backslash and "¥" for apostrophe; for
                        ' example, "£b ¥e9" becomes "\b 'e9" before saving.
                        cPedidosexameslauosresultados.resultadotextograndertf = Replace(Replace(dsExameslaudospropriedades.Tables(0).Rows(0)("resultadofolhartf"), "£", "\"), "¥", "'")
                        cPedidosexameslauosresultados.resultadotextopequeno = ""
                        cPedidosexameslauosresultados.resultadoformula = 0
                        Try
                            cPedidosexameslauosresultados.Gravar()

                        Catch ex As Exception
                            MsgBox("Erro gerando folha para digitação do resultado" & vbCr & ex.Message, MsgBoxStyle.Critical, Text)
                            cPedidosexameslauosresultados = Nothing
                            dsExameslaudospropriedades.Dispose()
                            dsExameslaudospropriedades = Nothing
                            Exit Sub
                        End Try

                        ' BuscarCod returns the id of the last record, the one just saved.
                        lblidpedidoexamelaudoresultado.Text = CStr(cPedidosexameslauosresultados.BuscarCod)
                        txtresultadofolha.Text = dsExameslaudospropriedades.Tables(0).Rows(0)("resultadofolha")
                        txtresultadofolha.Text = txtresultadofolha.Text.Trim
                        ' Setting Rtf replaces the box's contents, so the formatted sheet is what
                        ' finally shows.
                        txtresultadofolha.Rtf = Replace(Replace(dsExameslaudospropriedades.Tables(0).Rows(0)("resultadofolhartf"), "£", "\"), "¥", "'")

                    Else
                        lblidpedidoexamelaudoresultado.Text = cPedidosexameslauosresultados.idpedidoexamelaudoresultado
                        txtresultadofolha.Text = cPedidosexameslauosresultados.resultadotextogrande
                        txtresultadofolha.Text = txtresultadofolha.Text.Trim
                        ' When the saved record has no RTF, the box falls back to the plain text
                        ' version.
                        If IsNothing(cPedidosexameslauosresultados.resultadotextograndertf) = False Then
                            txtresultadofolha.Rtf = Replace(Replace(cPedidosexameslauosresultados.resultadotextograndertf, "£", "\"), "¥", "'")
                        Else
                            txtresultadofolha.Rtf = ""
                            txtresultadofolha.Text = cPedidosexameslauosresultados.resultadotextogrande
                        End If
                    End If
                    cPedidosexameslauosresultados = Nothing

                    TabControl1.Enabled = True

                    TabControl1.TabPages(1).Focus()
                    TabControl1.SelectedTab = TabControl1.TabPages(1)

                    gbFolha.Enabled = True
                    ' The sheet property's id is stored on the form only in this branch; the
                    ' per-property branch leaves this label untouched.
                    lblidexamelaudopropriedade.Text = dsExameslaudospropriedades.Tables(0).Rows(0)("idexamelaudopropriedade")
                End If
            End If
        End If

    End Sub

    Private Sub carregaGridResultados(pEditar As Boolean)
        Dim dsResultados As New DataSet, cPedidosexameslauosresultados As New clnPedidosexameslaudosresultados


        ' A non-numeric id is never sent; the fixed value is queried instead, so a DataSet still
        ' reaches the grid.
        If IsNumeric(lblidpedidoexamelaudo.Text) Then
            dsResultados = cPedidosexameslauosresultados.PesquisarGridResultados("tbpedidosexameslaudos.idpedidoexamelaudo", "=", lblidpedidoexamelaudo.Text, "System.Integer")
        Else
            dsResultados = cPedidosexameslauosresultados.PesquisarGridResultados("tbpedidosexameslaudos.idpedidoexamelaudo", "=", "99999990", "System.Integer")
        End If

        ' vEdita records the mode at form level alongside the button and text box states set here.
        vEdita = pEditar
        btnGravar.Enabled = pEditar
        ' Both flags must be true: in edit mode with per-property entry, gbFolha is disabled, so
        ' the sheet box stays locked.
        txtresultadofolha.Enabled = pEditar And gbFolha.Enabled

        Label3.Visible = pEditar
        If pEditar = True Then
            GroupBox1.BackColor = Color.Bisque
        Else
            GroupBox1.BackColor = gbGeral.BackColor
        End If
        GroupBox1.ForeColor = Color.Black

        ' The grid is filled before the DataSet is disposed just below.
        mostraGridResultados(dsResultados, pEditar)

        dsResultados.Dispose()
        cPedidosexameslauosresultados = Nothing
    End Sub

End Class
