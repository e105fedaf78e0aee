''' <summary>
''' Offers a list of result texts to pick from and hands the choice back through the clipboard. On
''' load it looks up the report property whose id is in lblidexamelaudopropriedade. If that property
''' has edit options, the list holds those options plus the current result from lblresultado.
''' Otherwise it lists every coded text, or only those with non-zero cultura when chkcultura is
''' checked. Both labels and the checkbox must be set before the form loads.
''' </summary>
Public Class frmComboResultado
    Private Sub frmComboResultado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)

        cboResultado.Items.Clear()
        Dim preenchecom_exclusivamente_opcoesdefault As Boolean = True
        Dim opcoesdefaultedicaoresult As String = ""
        Dim objExamesLaudosPropriedades As New clnExameslaudospropriedades
        objExamesLaudosPropriedades.Buscar("idexamelaudopropriedade", lblidexamelaudopropriedade.Text)
        ' Only a single matching record counts; zero or several matches fall back to the
        ' coded-text list.
        If objExamesLaudosPropriedades.NumRegistros = 1 Then
            If IsDBNull(objExamesLaudosPropriedades.opcoesedicao) <> True Then
                If objExamesLaudosPropriedades.opcoesedicao <> "" Then
                    preenchecom_exclusivamente_opcoesdefault = False
                    opcoesdefaultedicaoresult = objExamesLaudosPropriedades.opcoesedicao
                End If
            End If
        End If
        If preenchecom_exclusivamente_opcoesdefault Then
            Dim obTextosCodificados As New clnTextoscodificados
            Dim dsPesquisarObj As DataSet
            If chkcultura.Checked Then
                dsPesquisarObj = obTextosCodificados.Pesquisar("cultura", "<>", 0, "", True)
            Else
                dsPesquisarObj = obTextosCodificados.Pesquisar("idtextocodificado", ">", 0, "", True)
            End If

            For Item = 0 To dsPesquisarObj.Tables(0).Rows.Count - 1
                cboResultado.Items.Add(dsPesquisarObj.Tables(0).Rows(Item).Item("texto"))
            Next

        Else
            Dim result() As String
            ' For example "Normal; Altered;;" splits into "Normal" and " Altered", which are
            ' trimmed before being added.
            result = opcoesdefaultedicaoresult.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            For i = 0 To result.Length - 1
                If result(i).ToString <> "" Then
                    cboResultado.Items.Add(result(i).ToString.Trim)
                End If
            Next
            If lblresultado.Text.ToString <> "" Then
                cboResultado.Items.Add(lblresultado.Text)
                ' The last index is the just-appended current result, so it starts selected even
                ' if it repeats one of the options.
                cboResultado.SelectedIndex = cboResultado.Items.Count - 1
            End If
        End If
    End Sub

    Private Sub cboResultado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboResultado.SelectedIndexChanged
    End Sub

    Private Sub cboResultado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboResultado.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            If cboResultado.Text <> "" Then
                btnOk_Click(sender, e)
            Else
                ' Marking the key handled stops the Return keystroke from being processed further
                ' before Tab moves focus away.
                e.Handled = True
                SendKeys.Send("{TAB}")
            End If

        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        If cboResultado.Text <> "" Then
            ' Empty text leaves the clipboard unchanged, but the form still closes.
            My.Computer.Clipboard.SetText(cboResultado.Text)
        End If
        Me.Close()

    End Sub
End Class
