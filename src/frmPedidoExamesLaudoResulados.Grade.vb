' Handles editing, formatting and reading of the result grid Dgv2 on this form. When a result cell
' edit ends, a value beginning with "/" is replaced in one of two ways: by a stored coded text
' found by its shortcut, or by text a modal picker form leaves on the clipboard. In both cases the
' text is cut to the row's tamanho. Cell formatting colors column 4 by the row's editar and
' usaformula flags, and for editable rows it fills empty results and picks a number or date
' display format from tipodado and tamanho. retornaArrayGrid gathers one column into a String or
' Decimal array with one element per row, and in the Decimal case it rewrites blank cells as "0"
' in the grid as it goes.
Partial Public Class frmPedidoExamesLaudoResulados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after every edit of a row, but only a resultado starting with "/" is rewritten; the
    ''' row's error text is cleared in every case.
    ''' </summary>
    Private Sub Dgv2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgv2.CellEndEdit
        If Not IsDBNull(Dgv2.Rows(e.RowIndex).Cells("resultado").Value) Then
            ' Clearing first means any text on the clipboard after the picker closes can only have
            ' come from that picker, not from an earlier copy.
            My.Computer.Clipboard.Clear()
            If Mid(Dgv2.Rows(e.RowIndex).Cells("resultado").Value, 1, 1) = "/" Then
                ' Takes up to ten characters after the slash as the shortcut, e.g. "/hemo" gives
                ' "hemo"; a lone "/" opens the picker instead.
                If Mid(Dgv2.Rows(e.RowIndex).Cells("resultado").Value, 2, 10) <> "" Then
                    Dim vDtoTextoCodificado = New clnTextoscodificados
                    vDtoTextoCodificado.Buscar("atalho", Mid(Dgv2.Rows(e.RowIndex).Cells("resultado").Value, 2, 10))
                    ' Only a unique match is used; zero or several matches leave the typed value
                    ' unchanged.
                    If vDtoTextoCodificado.NumRegistros = 1 Then
                        If Not IsDBNull(Dgv2.Rows(e.RowIndex).Cells("tamanho").Value) Then
                            Dgv2.Rows(e.RowIndex).Cells("resultado").Value = Mid(vDtoTextoCodificado.texto, 1, Dgv2.Rows(e.RowIndex).Cells("tamanho").Value)
                        End If
                    End If
                Else
                    frmComboResultado.Owner = Me
                    frmComboResultado.chkcultura.Checked = Me.chkSomenteParciais.Checked
                    frmComboResultado.lblidexamelaudopropriedade.Text = Dgv2.Rows(e.RowIndex).Cells("idexamelaudopropriedade").Value
                    frmComboResultado.Text = Dgv2.Rows(e.RowIndex).Cells("descricao").Value
                    ' ShowDialog blocks until the picker closes, and the result is then read from
                    ' the clipboard, so nothing changes if the picker leaves it empty.
                    frmComboResultado.ShowDialog()
                    If My.Computer.Clipboard.ContainsText AndAlso Not IsDBNull(Dgv2.Rows(e.RowIndex).Cells("tamanho").Value) Then
                        Dgv2.Rows(e.RowIndex).Cells("resultado").Value = Mid(My.Computer.Clipboard.GetText(), 1, Dgv2.Rows(e.RowIndex).Cells("tamanho").Value)
                    End If
                End If
            End If
        End If
        Dgv2.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub
    Private Sub Dgv2_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles Dgv2.CellFormatting
        ' Any runtime error shows a message, and Resume Next continues with the statement after
        ' the failing one, so formatting of the cell carries on.
        On Error GoTo ErrorHandler
        ' And does not short-circuit, so both checks always run; only a non-null value in column 4
        ' gets the result formatting.
        If (Not IsDBNull(e.Value) And e.ColumnIndex = 4) Then
            If Not IsDBNull(Dgv2.Rows(e.RowIndex).Cells("editar").Value) Then
                Dim mMaximoDiferente As Decimal = 0
                If Dgv2.Rows(e.RowIndex).Cells("editar").Value = True Then
                    e.CellStyle.BackColor = vCorDestaqueCampo
                    ' An empty result is seeded with "0" for tipodado 0 and a single space for
                    ' tipodado 1; other types stay empty.
                    If IsNothing(Dgv2.Rows(e.RowIndex).Cells("resultado").Value) Then
                        If Dgv2.Rows(e.RowIndex).Cells("tipodado").Value = 0 Then
                            Dgv2.Rows(e.RowIndex).Cells("resultado").Value = "0"
                        Else
                            If Dgv2.Rows(e.RowIndex).Cells("tipodado").Value = 1 Then
                                Dgv2.Rows(e.RowIndex).Cells("resultado").Value = " "
                            End If
                        End If
                    End If
                    If Convert.ToString(Dgv2.Rows(e.RowIndex).Cells("resultado").Value).Trim <> "" Then
                        If Dgv2.Rows(e.RowIndex).Cells("tipodado").Value = 0 Then
                            If Not IsNumeric(Dgv2.Rows(e.RowIndex).Cells("resultado").Value.ToString) Then
                                Dgv2.Rows(e.RowIndex).Cells("resultado").Value = "0"
                            End If
                            If Not IsDBNull(Dgv2.Rows(e.RowIndex).Cells("tamanho").Value) Then
                                ' The decimal part of tamanho times ten gives the digit count:
                                ' tamanho 6.2 gives 2 and format "c2", while a whole tamanho gives
                                ' "n".
                                mMaximoDiferente = (Dgv2.Rows(e.RowIndex).Cells("tamanho").Value - Int(Dgv2.Rows(e.RowIndex).Cells("tamanho").Value)) * 10
                                If mMaximoDiferente > 0 Then
                                    e.CellStyle.Format = "c" & CInt(mMaximoDiferente).ToString
                                Else
                                    e.CellStyle.Format = "n"
                                End If
                            End If
                        Else
                            If Dgv2.Rows(e.RowIndex).Cells("tipodado").Value = 2 Then
                                If Not IsDate(Dgv2.Rows(e.RowIndex).Cells("resultado").Value.ToString) Then
                                    ' Text that is not a date keeps whatever format the cell
                                    ' already had.
                                    Exit Sub
                                End If
                                e.CellStyle.Format = "d"
                            End If
                        End If
                    End If
                Else
                    ' Rows not open for editing are shaded WhiteSmoke when computed by formula and
                    ' Yellow otherwise.
                    If Dgv2.Rows(e.RowIndex).Cells("usaformula").Value = True Then
                        e.CellStyle.BackColor = Color.WhiteSmoke
                    Else
                        e.CellStyle.BackColor = Color.Yellow
                    End If
                End If
            End If
        Else
            ' Other columns turn yellow only when the row is neither editable nor formula-based.
            If Not IsDBNull(Dgv2.Rows(e.RowIndex).Cells("editar").Value) And Not IsDBNull(Dgv2.Rows(e.RowIndex).Cells("usaformula").Value) Then
                If ((Dgv2.Rows(e.RowIndex).Cells("editar").Value = False) And (Dgv2.Rows(e.RowIndex).Cells("usaformula").Value = False)) Then
                    e.CellStyle.BackColor = Color.Yellow
                End If
            End If
        End If
        Exit Sub
ErrorHandler:
        MsgBox("Erro durante a edição: " & Err.Description, vbCritical, Me.Text)
        Resume Next
    End Sub
    ''' <summary>
    ''' pTipo "S" copies raw values into a String array; any other value builds a Decimal array.
    ''' </summary>
    Private Function retornaArrayGrid(ByVal pNomeCelula As String, ByVal pTipo As String) As Array
        If pTipo = "S" Then
            Dim vResultadoString As Array = Array.CreateInstance(GetType(String), Dgv2.RowCount)
            For i = 0 To Dgv2.Rows.Count - 1
                vResultadoString.SetValue(Dgv2.Rows(i).Cells(pNomeCelula).Value, i)
            Next
            Return vResultadoString
        Else
            Dim vResultadoNumeric As Array = Array.CreateInstance(GetType(Decimal), Dgv2.RowCount)
            For i = 0 To Dgv2.Rows.Count - 1
                Dim vCelulaResultado As Decimal = 0

                ' This path writes back to Dgv2 itself: empty cells, and "" or "NaN" in non-Int32
                ' cells, become "0".
                If IsNothing(Dgv2.Rows(i).Cells(pNomeCelula).Value) Then
                    Dgv2.Rows(i).Cells(pNomeCelula).Value = ""
                End If
                ' The type is read before any "0" replacement, so a cell holding Int32 skips the
                ' string comparison below.
                Dim vTipoValor As System.Type = Dgv2.Rows(i).Cells(pNomeCelula).Value.GetType
                If IsNothing(Dgv2.Rows(i).Cells(pNomeCelula).Value) Then
                    Dgv2.Rows(i).Cells(pNomeCelula).Value = "0"
                End If
                If vTipoValor.ToString <> "System.Int32" Then
                    If Dgv2.Rows(i).Cells(pNomeCelula).Value = "" Or Dgv2.Rows(i).Cells(pNomeCelula).Value = "NaN" Then
                        Dgv2.Rows(i).Cells(pNomeCelula).Value = "0"
                    End If
                End If
                ' Values that IsNumeric rejects stay 0, and a failed conversion also yields 0, so
                ' every row gets an element.
                Try
                    If IsNumeric(Dgv2.Rows(i).Cells(pNomeCelula).Value) Then
                        vCelulaResultado = Dgv2.Rows(i).Cells(pNomeCelula).Value
                    End If
                Catch ex As Exception
                    vCelulaResultado = 0
                End Try
                vResultadoNumeric.SetValue(vCelulaResultado, i)
            Next
            Return vResultadoNumeric
        End If
    End Function

End Class
