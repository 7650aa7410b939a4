' Handles edits in the document form's numeric and text boxes, checking each typed value and
' copying accepted ones into the working records LclLinea, LclDialler and LclPartizione. The
' TextChanged handlers exit until mInitialized is set, so filling the boxes while the form loads
' does not write back into those records. Control arrays are resolved with GetIndex, and the index
' picks which record field a box feeds. Rejected text is replaced with a bounded or previously
' stored value, and because assigning Text raises TextChanged again, the replacement goes through
' the same checks. Dialler option values live in the high nibble of LclDialler(1), with rules that
' depend on the panel family.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form

    'UPGRADE_NOTE: DefInt A-Z statement was removed. Variables were explicitly declared as type Short. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD8D8-231B-472E-B70D-B4244B81CC26"'
    'UPGRADE_NOTE: DefStr A-Z statement was removed. Variables were explicitly declared as type String. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFD8D8-231B-472E-B70D-B4244B81CC26"'

	Private Sub txtNumMax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNumMax.TextChanged
        'Se non inizializzata allora esce
        If Not mInitialized Then Exit Sub
        ' GetIndex maps the sender to its position in the txtNumMax array: 0 feeds MaxAllLinea, 1
        ' ImpulsiConferma and 2 TempoConferma, each bounded by the UpDownNumMax control with the
        ' same index.
        Dim Index As Short = txtNumMax.GetIndex(eventSender)
        Select Case Index
            Case 0
                If IsNumeric(txtNumMax(Index).Text) Then
                    ' An in-range value is stored and the box is rewritten from the stored field.
                    If CShort(txtNumMax(Index).Text) >= UpDownNumMax(Index).Minimum And CShort(txtNumMax(Index).Text) <= UpDownNumMax(Index).Maximum Then
                        LclLinea.MaxAllLinea = CShort(txtNumMax(Index).Text)
                        txtNumMax(Index).Text = LclLinea.MaxAllLinea
                    ElseIf CShort(txtNumMax(Index).Text) > UpDownNumMax(Index).Maximum Then
                        LclLinea.MaxAllLinea = UpDownNumMax(Index).Maximum
                        txtNumMax(Index).Text = LclLinea.MaxAllLinea
                    Else
                        ' Values below Minimum are not clamped: the box reverts to the last stored
                        ' value and takes focus back.
                        txtNumMax(Index).Text = LclLinea.MaxAllLinea
                        txtNumMax(Index).Focus()
                    End If
                Else
                    ' Non-numeric text, including an empty box, reverts to the stored value in the
                    ' same way.
                    txtNumMax(Index).Text = LclLinea.MaxAllLinea
                    txtNumMax(Index).Focus()
                End If
            ' The same three-way check as index 0, applied to ImpulsiConferma.
            Case 1
                If IsNumeric(txtNumMax(Index).Text) Then
                    If CShort(txtNumMax(Index).Text) >= UpDownNumMax(Index).Minimum And CShort(txtNumMax(Index).Text) <= UpDownNumMax(Index).Maximum Then
                        LclLinea.ImpulsiConferma = CShort(txtNumMax(Index).Text)
                        txtNumMax(Index).Text = LclLinea.ImpulsiConferma
                    ElseIf CShort(txtNumMax(Index).Text) > UpDownNumMax(Index).Maximum Then
                        LclLinea.ImpulsiConferma = UpDownNumMax(Index).Maximum
                        txtNumMax(Index).Text = LclLinea.ImpulsiConferma
                    Else
                        txtNumMax(Index).Text = LclLinea.ImpulsiConferma
                        txtNumMax(Index).Focus()
                    End If
                Else
                    txtNumMax(Index).Text = LclLinea.ImpulsiConferma
                    txtNumMax(Index).Focus()
                End If
            Case 2
                If IsNumeric(txtNumMax(Index).Text) Then
                    If CShort(txtNumMax(Index).Text) >= UpDownNumMax(Index).Minimum And CShort(txtNumMax(Index).Text) <= UpDownNumMax(Index).Maximum Then
                        LclLinea.TempoConferma = CShort(txtNumMax(Index).Text)
                        txtNumMax(Index).Text = LclLinea.TempoConferma
                    ElseIf CShort(txtNumMax(Index).Text) > UpDownNumMax(Index).Maximum Then
                        LclLinea.TempoConferma = UpDownNumMax(Index).Maximum
                        txtNumMax(Index).Text = LclLinea.TempoConferma
                    Else
                        txtNumMax(Index).Text = LclLinea.TempoConferma
                        txtNumMax(Index).Focus()
                    End If
                Else
                    txtNumMax(Index).Text = LclLinea.TempoConferma
                    txtNumMax(Index).Focus()
                End If
        End Select
    End Sub

    'UPGRADE_WARNING: Event txtOptDialler.TextChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub txtOptDialler_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptDialler.TextChanged
		Dim Tmp As Byte
		'Se non inizializzata allora esce
		If Not mInitialized Then Exit Sub
		' The accepted range and the fallback depend on the panel family, and other families are
		' ignored.
		Select Case fmainform.FamigliaCentrale
			Case Pelromex.Utils.PanelFamily.CE64
                If IsNumeric(txtOptDialler.Text) Then
                    Tmp = CByte(txtOptDialler.Text)
                    ' The count goes into the high nibble of LclDialler(1) and the low nibble is
                    ' kept: with LclDialler(1) = &H23 and Tmp = 5, And &HF gives &H03, and Or 5*16
                    ' gives &H53.
                    If Tmp >= 2 And Tmp <= 8 Then
                        LclDialler(1) = LclDialler(1) And &HF
                        LclDialler(1) = LclDialler(1) Or Tmp * 16
                    Else
                        ' On CE64 any rejected entry, including empty text, becomes 2 rather than
                        ' the stored value.
                        txtOptDialler.Text = 2
                        txtOptDialler.Focus()
                    End If
                Else
                    txtOptDialler.Text = 2
                    txtOptDialler.Focus()
                End If
			Case Pelromex.Utils.PanelFamily.CE168
                'UPGRADE_WARNING: Couldn't resolve default property of object txtOptDialler.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If IsNumeric(txtOptDialler.Text) Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object txtOptDialler.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Tmp = CByte(txtOptDialler.Text)
                    ' CE168 accepts 3 to 15, which all fit in the four high bits; a lone 1 leaves
                    ' both text and stored value untouched, so typing can continue toward a
                    ' two-digit value such as 12.
                    If Tmp >= 3 And Tmp <= 15 Then
                        LclDialler(1) = LclDialler(1) And &HF
                        LclDialler(1) = LclDialler(1) Or Tmp * 16
                    ElseIf Tmp = 1 Then
                        'Lasca e non blocco visualizzazione
                    Else
                        ' Other values revert to the stored nibble, so LclDialler(1) = &H7A gives
                        ' &H70 \ 16 = 7.
                        txtOptDialler.Text = (LclDialler(1) And &HF0) \ 16
                        txtOptDialler.Focus()
                    End If
                Else
                    txtOptDialler.Text = (LclDialler(1) And &HF0) \ 16
                    txtOptDialler.Focus()
                End If
        End Select
	End Sub
	''' <summary>
	''' Completes the CE168 check that TextChanged leaves open: a lone 1 accepted while typing is
	''' replaced on exit by the stored nibble. CE64 needs nothing here because TextChanged already
	''' rejects everything outside 2 to 8. This handler has no mInitialized guard.
	''' </summary>
	Private Sub txtOptDialler_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptDialler.Leave
		Dim Tmp As Byte
		Select Case fmainform.FamigliaCentrale
			Case Pelromex.Utils.PanelFamily.CE64
				
			Case Pelromex.Utils.PanelFamily.CE168
                If IsNumeric(txtOptDialler.Text) Then
                    Tmp = CByte(txtOptDialler.Text)
                    If Tmp >= 3 And Tmp <= 15 Then
                        LclDialler(1) = LclDialler(1) And &HF
                        LclDialler(1) = LclDialler(1) Or Tmp * 16
                    Else
                        txtOptDialler.Text = (LclDialler(1) And &HF0) \ 16
                    End If
                Else
                    txtOptDialler.Text = (LclDialler(1) And &HF0) \ 16
                End If
		End Select
	End Sub
	
	Private Sub txtOptTelegest_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptTelegest.TextChanged
        'Se non inizializzata allora esce
        If Not mInitialized Then Exit Sub
        ' Index 0 sets bits 8 to 10 of OpzioniArea, index 1 sets TempoBlocco (1 to 9) and index 2
        ' sets CodiceDTMF.
        Dim Index As Short = txtOptTelegest.GetIndex(eventSender)
        Select Case Index
            Case 0
                If IsNumeric(txtOptTelegest(Index).Text) Then
                    If CShort(txtOptTelegest(Index).Text) >= 1 And CShort(txtOptTelegest(Index).Text) <= 5 Then
                        ' &HF8FF clears bits 8 to 10 before the value is shifted into them by
                        ' multiplying by &H100: OpzioniArea &H0312 with 4 gives &H0012 Or &H400 =
                        ' &H0412.
                        LclDialler.OpzioniArea = (LclDialler.OpzioniArea And &HF8FFS) Or (CShort(txtOptTelegest(Index).Text) * &H100)
                    Else
                        ' Out-of-range values are clamped in the text only; the new text raises
                        ' TextChanged again, and that pass stores 5 or 1.
                        If CShort(txtOptTelegest(Index).Text) >= 5 Then
                            txtOptTelegest(Index).Text = VB6.Format(5, "0")
                        ElseIf CShort(txtOptTelegest(Index).Text) <= 1 Then
                            txtOptTelegest(Index).Text = VB6.Format(1, "0")
                        End If
                    End If
                Else
                    ' Non-numeric text is rebuilt from the stored bits, so &H0412 And &H700 gives
                    ' &H400, and \ &H100 gives 4.
                    txtOptTelegest(Index).Text = (LclDialler.OpzioniArea And &H700) \ &H100
                    txtOptTelegest(Index).Focus()
                End If
            Case 1
                If IsNumeric(txtOptTelegest(Index).Text) Then
                    If CShort(txtOptTelegest(Index).Text) >= 1 And CShort(txtOptTelegest(Index).Text) <= 9 Then
                        LclDialler.TempoBlocco = CShort(txtOptTelegest(Index).Text)
                    Else
                        ' Clamped the same way as index 0, with 9 as the upper limit.
                        If CShort(txtOptTelegest(Index).Text) >= 9 Then
                            txtOptTelegest(Index).Text = VB6.Format(9, "0")
                        ElseIf CShort(txtOptTelegest(Index).Text) <= 1 Then
                            txtOptTelegest(Index).Text = VB6.Format(1, "0")
                        End If
                    End If
                Else
                    txtOptTelegest(Index).Text = LclDialler.TempoBlocco
                    txtOptTelegest(Index).Focus()
                End If
            Case 2
                If IsNumeric(txtOptTelegest(Index).Text) Then
                    ' Any numeric text is stored with no range or length check; non-numeric text
                    ' is replaced by 000, which then passes this branch on the re-raised event.
                    LclDialler.CodiceDTMF = VB6.Format(txtOptTelegest(Index).Text, "")
                Else
                    txtOptTelegest(Index).Text = "000"
                End If
        End Select
	End Sub
	Private Sub txtPArtizione_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartizione.TextChanged
		'Se non inizializzata allora esce
		If Not mInitialized Then Exit Sub
        ' Index 1 edits Nome and index 2 edits Descrizione; any other index changes no field but
        ' still refreshes the tree label.
        Dim Index As Short = txtPartizione.GetIndex(eventSender)
        Select Case Index
            Case 1
                LclPartizione.Nome = Trim(txtPartizione(Index).Text)
            Case 2
                LclPartizione.Descrizione = Trim(txtPartizione(Index).Text)
        End Select
		' The label is P, the partition number padded to two digits, and the name: Numero 3 with
		' Nome Ingresso shows P03: Ingresso.
		NodoCorrente.Text = "P" & VB6.Format(LclPartizione.Numero, "00") & ": " & LclPartizione.Nome
	End Sub
End Class
