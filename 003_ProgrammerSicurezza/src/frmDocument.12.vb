' Handles a change of line type in the line editor. It stores the chosen type in LclLinea, then
' shows, hides, enables or disables the editor's controls according to the panel family and the
' type. In each family, a Select on the type sets two bitmasks, one for line options and one for
' key options, and sets each type's own visibility. Loops then apply those masks to the checkbox
' and radio-button arrays. On DEFENDER it also breaks pairings (InAndCon) with partner lines of an
' incompatible type, on both lines. For type 8 it moves the key controls into another frame, and
' it rebuilds the pairing list last.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Reconfigures the line editor for the line type just picked: CE64 (types 0 to 9, as
	''' InitComboBoxes lists them) and DEFENDER (types up to 10); for any other family the new type
	''' is stored but no control changes.
	''' </summary>
	Private Sub cmbTipoLinea_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTipoLinea.SelectedIndexChanged

		Dim j As Short
		Dim ii As Short
		' Bit n of bOkMaskLinea enables chkOpzioniLinea(n), and bit n of bOkMaskChiave enables
		' optOpzioniLinea(n). Both stay 0 unless a type case sets them.
		Dim bOkMaskLinea As Byte
		Dim bOkMaskChiave As Byte

		' Until mInitialized is set, selection changes return here at once, so presetting or
		' filling the combo leaves LclLinea and the controls untouched.
		If Not mInitialized Then Exit Sub

		Dim lin As CLinea
		' mdl starts as Nothing, so when the module lookup below fails, the NLinee tests are
		' skipped and the balancing options keep their current state.
		Dim mdl As CModuloInOut = Nothing

		' The type code is the key k of the selected keyItem, not the item's position in the list.
		j = CShort(CType(cmbTipoLinea.SelectedItem, keyItem).k)
		' The type is stored before any branching, so a family matched by neither case still
		' records the new type.
		LclLinea.Tipo = CByte(j)

		Select Case modCE64.fmainform.FamigliaCentrale
			Case Pelromex.Utils.PanelFamily.CE64
				Select Case j
					'NC,NA,Monostabile
					Case 0, 1, 2

						' 31 is binary 11111, which enables line options 0 to 4. For monostable (j
						' = 2) the mask becomes 30 (11110), so the loop below disables and
						' unchecks option 0.
						bOkMaskLinea = 31
						bOkMaskChiave = 0 'NO BIT
						' With OptSens 0 the pulse-count and time controls are hidden. With any
						' other value this case leaves them as they were.
						If LclLinea.OptSens = 0 Then
							lblLinea(5).Visible = False
							UpDownLinea(0).Visible = False
							lblLinea(6).Visible = False
							UpDownLinea(1).Visible = False
							lblLinea(7).Visible = False
						End If
						lblLinea(8).Visible = True
						cmbInAndCon.Visible = True
						lblLinea(13).Visible = False
						cmbUtenteChiave.Visible = False

						fraTempiLinea.Visible = True
						fraSensibilità.Visible = True
						fraTipoComando.Visible = False

						lblLinea(10).Visible = True
						UpDownLinea(2).Visible = True
						lblTimeLinea(0).Visible = True

						lblLinea(11).Visible = True
						UpDownLinea(3).Visible = True
						lblTimeLinea(1).Visible = True

						lblLinea(12).Visible = False
						UpDownLinea(4).Visible = False
						lblTimeLinea(2).Visible = False

						' NC (0) hides the whole times frame, NA (1) hides only the first time
						' row, and monostable keeps both rows.
						If j = 0 Then
							fraTempiLinea.Visible = False
						End If

						If j = 1 Then
							lblLinea(10).Visible = False
							UpDownLinea(2).Visible = False
							lblTimeLinea(0).Visible = False
						End If

						If j = 2 Then
							bOkMaskLinea = 30
						End If

						' The input module is read at index ModuloIngressi + 1, and the Count
						' check keeps that index no larger than Count. For example, ModuloIngressi
						' 2 needs Count of at least 3 and reads item 3.
						If Not modCE64.CentraleCorrente Is Nothing Then
							If modCE64.CentraleCorrente.ModuliInput.Count >= LclLinea.ModuloIngressi + 1 Then
								mdl = CType(modCE64.CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
							End If
						End If
						' Sensitivity and balancing options are changed only for a module that was
						' found and whose NLinee is not 2.
						If Not mdl Is Nothing AndAlso mdl.NLinee <> 2 Then
							optSensibilità(0).Visible = True
							optSensibilità(1).Visible = True
							optSensibilità(2).Visible = True
							optBilanciamento(0).Enabled = True
							optBilanciamento(1).Enabled = True
							' On CE64, balancing options 2 and 3 are enabled only while OptSens is
							' 0, and option 4 is always disabled for these types.
							optBilanciamento(2).Enabled = CBool(IIf(LclLinea.OptSens = 0, True, False))
							optBilanciamento(3).Enabled = CBool(IIf(LclLinea.OptSens = 0, True, False))
							optBilanciamento(4).Enabled = False
						End If
						' The frame title comes from the locale string whose number is the frame's
						' Tag. This restores the title after type 9 has replaced it with string
						' 1629.
						fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))

						'condensatore analogo e sole e/c e chiave Condensatore, cablaggio doppio
					Case 3, 4, 5, 6, 7
						' Types 3 to 7 use no line or key options, so both masks are 0 and the
						' loop below disables and unchecks every line option.
						bOkMaskLinea = 0
						bOkMaskChiave = 0 'NO BIT
						lblLinea(8).Visible = False
						cmbInAndCon.Visible = False
						fraTempiLinea.Visible = False
						fraSensibilità.Visible = False
						fraTipoComando.Visible = False
						lblLinea(13).Visible = False
						cmbUtenteChiave.Visible = False

						fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))
						If Not modCE64.CentraleCorrente Is Nothing Then
							If modCE64.CentraleCorrente.ModuliInput.Count >= LclLinea.ModuloIngressi + 1 Then
								mdl = CType(modCE64.CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
							End If
						End If
						If Not mdl Is Nothing AndAlso mdl.NLinee <> 2 Then
							If j = 5 Then
								' Before option 2 is disabled for type 5, a checked option 2 is
								' moved to option 1, so no disabled choice stays selected.
								If optBilanciamento(2).Checked Then optBilanciamento(1).Checked = True
								optBilanciamento(0).Enabled = True
								optBilanciamento(1).Enabled = True
								optBilanciamento(2).Enabled = False
								optBilanciamento(3).Enabled = True
							Else
								optBilanciamento(0).Enabled = True
								optBilanciamento(1).Enabled = True
								optBilanciamento(2).Enabled = True
								optBilanciamento(3).Enabled = True
							End If
						End If
						' Type 3 brings back the times frame but shows only its third row.
						If j = 3 Then
							fraTempiLinea.Visible = True
							lblLinea(10).Visible = False
							UpDownLinea(2).Visible = False
							lblTimeLinea(0).Visible = False
							lblLinea(11).Visible = False
							UpDownLinea(3).Visible = False
							lblTimeLinea(1).Visible = False
							lblLinea(12).Visible = True
							UpDownLinea(4).Visible = True
							lblTimeLinea(2).Visible = True
						End If

						'chiave libera
					Case 8
						bOkMaskLinea = 0
						' 255 sets every bit, so each key radio button up to N_OPT_CHIAVE is
						' enabled and shown.
						bOkMaskChiave = 255
						lblLinea(8).Visible = False
						cmbInAndCon.Visible = False
						lblLinea(13).Visible = True
						cmbUtenteChiave.Visible = True

						fraTempiLinea.Visible = False
						fraSensibilità.Visible = False
						' The key line has no sensitivity, so OptSens is forced to 0 and the first
						' sensitivity option is checked to match it.
						LclLinea.OptSens = 0
						optSensibilità(0).Checked = True
						optSensibilità(1).Checked = False
						optSensibilità(2).Checked = False

						' UtenteCMD and OptChiave are used directly as indexes into the radio
						' arrays, so they must lie within those arrays' bounds.
						optTipoComando(LclLinea.UtenteCMD).Checked = True
						optOpzioniLinea(LclLinea.OptChiave).Checked = True

						fraTipoComando.Visible = True
						fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))
						If Not modCE64.CentraleCorrente Is Nothing Then
							If modCE64.CentraleCorrente.ModuliInput.Count >= LclLinea.ModuloIngressi + 1 Then
								mdl = CType(modCE64.CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
							End If
						End If
						If Not mdl Is Nothing AndAlso mdl.NLinee <> 2 Then
							optBilanciamento(0).Enabled = True
							optBilanciamento(1).Enabled = True
							optBilanciamento(2).Enabled = True
							optBilanciamento(3).Enabled = True
						End If

						'impulsiva
					Case 9

						bOkMaskLinea = 0
						bOkMaskChiave = 0 'NO BIT
						lblLinea(8).Visible = False
						lblLinea(13).Visible = False
						cmbInAndCon.Visible = False
						' The impulsive line hides all three sensitivity choices but checks option
						' 0. The frame stays visible to hold the pulse controls instead.
						optSensibilità(0).Visible = False
						optSensibilità(0).Checked = True
						optSensibilità(1).Visible = False
						optSensibilità(1).Checked = False
						optSensibilità(2).Visible = False
						optSensibilità(2).Checked = False
						fraTempiLinea.Visible = False
						fraSensibilità.Visible = True
						fraTipoComando.Visible = False
						lblLinea(11).Visible = False
						cmbUtenteChiave.Visible = False
						' A pulse count of 0 or 5 and above is reset to 2. For example, 7 becomes
						' 2, while 3 is kept and shown as it is.
						If LclLinea.Impulsi >= 5 Or LclLinea.Impulsi = 0 Then
							LclLinea.Impulsi = 2
							UpDownLinea(0).Value = LclLinea.Impulsi
						Else
							UpDownLinea(0).Value = LclLinea.Impulsi
						End If
						' An integration time of 0 is replaced with 20, so the impulsive line
						' never keeps a zero time.
						If LclLinea.TempoIntegrazione = 0 Then
							LclLinea.TempoIntegrazione = 20 'default
						End If
						lblLinea(7).Visible = True
						lblLinea(5).Visible = True
						UpDownLinea(0).Visible = True
						lblLinea(6).Visible = True
						UpDownLinea(1).Visible = True
						' For this type the frame gets the fixed string 1629 instead of the
						' Tag-based title used by the other types.
						fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & 1629)
						If Not modCE64.CentraleCorrente Is Nothing Then
							If modCE64.CentraleCorrente.ModuliInput.Count >= LclLinea.ModuloIngressi + 1 Then
								mdl = CType(modCE64.CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
							End If
						End If
						If Not mdl Is Nothing AndAlso mdl.NLinee <> 2 Then
							optBilanciamento(0).Enabled = True
							optBilanciamento(1).Enabled = True
							optBilanciamento(2).Enabled = True
							optBilanciamento(3).Enabled = True
						End If
				End Select

				' On CE64 every line option stays visible. Options whose bit is clear are
				' disabled and unchecked, so no stale option survives a type change.
				For ii = 0 To N_OPT_LINEA - 1
					' Every line checkbox is set back to the same left and width before its
					' enabled state is decided.
					chkOpzioniLinea(ii).Left = VB6.TwipsToPixelsX(100)
					chkOpzioniLinea(ii).Width = VB6.TwipsToPixelsX(3000)
					' For example, with mask 30 and ii = 0, 30 And 1 is 0, so option 0 is
					' disabled. With ii = 1, 30 And 2 is 2, so option 1 is enabled.
					If (bOkMaskLinea And 2 ^ ii) = 2 ^ ii Then
						chkOpzioniLinea(ii).Enabled = True
						chkOpzioniLinea(ii).Visible = True
					Else
						chkOpzioniLinea(ii).Enabled = False
						chkOpzioniLinea(ii).CheckState = System.Windows.Forms.CheckState.Unchecked
						chkOpzioniLinea(ii).Visible = True
					End If
				Next ii

				' Key radio buttons 0 to 4 form a left column at 100 twips, and those from 5 on
				' form a second column at 2800. A clear bit also unchecks and hides the button.
				For ii = 0 To N_OPT_CHIAVE - 1
					If ii <= 4 Then
						optOpzioniLinea(ii).Left = VB6.TwipsToPixelsX(100)
					Else
						optOpzioniLinea(ii).Left = VB6.TwipsToPixelsX(2800)
					End If
					optOpzioniLinea(ii).Width = VB6.TwipsToPixelsX(2600)
					If (bOkMaskChiave And 2 ^ ii) = 2 ^ ii Then
						optOpzioniLinea(ii).Enabled = True
						optOpzioniLinea(ii).Visible = True
					Else
						optOpzioniLinea(ii).Checked = False
						optOpzioniLinea(ii).Visible = False
					End If
				Next ii
				' The key line hides checkbox 0 even though the loop above left it visible.
				If j = 8 Then
					chkOpzioniLinea(0).Visible = False
				Else
					chkOpzioniLinea(0).Visible = True
				End If

			Case Pelromex.Utils.PanelFamily.DEFENDER

				' The DEFENDER cases also reconcile the InAndCon pairing, on both the edited line
				' and its partner, whenever the new type cannot be paired.
				Select Case j

					'NC,NA,Monostabile,c.esteso
					Case 0, 1, 2, 10
						' 63 is binary 111111 (options 0 to 5). NC uses 61 (111101, no option 1),
						' monostable uses 62 (111110, no option 0), and type 10 keeps all six.
						bOkMaskLinea = 63
						If j = 0 Then
							bOkMaskLinea = 61
						End If
						bOkMaskChiave = 0 'NO BIT
						If LclLinea.OptSens = 0 Then
							lblLinea(5).Visible = False
							UpDownLinea(0).Visible = False
							lblLinea(6).Visible = False
							UpDownLinea(1).Visible = False
							lblLinea(7).Visible = False
						End If

						' Only these types enable the maximum-alarm count. The other DEFENDER
						' types disable it.
						lblTempoAllarme(0).Enabled = True
						lblTempoAllarme(1).Enabled = True
						txtTempoAllarme(0).Enabled = True
						txtTempoAllarme(1).Enabled = True
						lblNumMax(0).Enabled = True
						UpDownNumMax(0).Enabled = True

						lblLinea(8).Visible = True
						cmbInAndCon.Visible = True
						'Disabilito eventuale associazione NC-NA e variante
						If Not LclLinea Is Nothing Then
							' The partner line is read at index InAndCon. A lookup that throws
							' counts as no partner and leaves the pairing as it is.
							If LclLinea.InAndCon <> 0 And Not modCE64.CentraleCorrente Is Nothing Then
								Try
									lin = CType(modCE64.CentraleCorrente.Linee(LclLinea.InAndCon), CLinea)
								Catch ex As Exception
									lin = Nothing
								End Try
								If Not lin Is Nothing Then
									' The pairing survives only if the partner's type is 0, 1, 2
									' or 10. A partner of type 4, for example, is unpaired on both
									' sides.
									If lin.Tipo > 2 And lin.Tipo <> 10 Then
										LclLinea.InAndCon = 0
										lin.InAndCon = 0
									End If
								End If
							End If
						End If
						lblLinea(13).Visible = False
						cmbUtenteChiave.Visible = False

						fraTempiLinea.Visible = True
						fraSensibilità.Visible = True
						fraTipoComando.Visible = False

						lblLinea(10).Visible = True
						UpDownLinea(2).Visible = True
						lblTimeLinea(0).Visible = True

						lblLinea(11).Visible = True
						UpDownLinea(3).Visible = True
						lblTimeLinea(1).Visible = True

						lblLinea(12).Visible = False
						UpDownLinea(4).Visible = False
						lblTimeLinea(2).Visible = False

						If j = 0 Then
							fraTempiLinea.Visible = False
						End If

						If j = 2 Then
							bOkMaskLinea = 62
						End If

						'2009.04.16: inserisco gestione dei dip-switch per questa linea
						If Not modCE64.CentraleCorrente Is Nothing Then
							If modCE64.CentraleCorrente.ModuliInput.Count >= LclLinea.ModuloIngressi + 1 Then
								mdl = CType(modCE64.CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
							End If
						End If
						' Unlike on CE64, balancing options 2 and 3 are enabled here whatever
						' OptSens holds.
						If Not mdl Is Nothing AndAlso mdl.NLinee <> 2 Then
							optSensibilità(0).Visible = True
							optSensibilità(1).Visible = True
							optSensibilità(2).Visible = True
							optBilanciamento(0).Enabled = True
							optBilanciamento(1).Enabled = True
							optBilanciamento(2).Enabled = True
							optBilanciamento(3).Enabled = True
							optBilanciamento(4).Enabled = False
						End If
						fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))


						'condensatore analogo e sole e/c
					Case 3, 5, 6, 7
						bOkMaskLinea = 0
						bOkMaskChiave = 0 'NO BIT
						lblLinea(8).Visible = False
						cmbInAndCon.Visible = False
						'2007-11-14 bug#437
						If Not LclLinea Is Nothing Then
							' Types 3, 5, 6 and 7 never keep a pairing, so any partner found loses
							' it along with this line.
							If LclLinea.InAndCon <> 0 And Not modCE64.CentraleCorrente Is Nothing Then
								Try
									lin = CType(modCE64.CentraleCorrente.Linee(LclLinea.InAndCon), CLinea)
								Catch ex As Exception
									lin = Nothing
								End Try
								If Not lin Is Nothing Then
									LclLinea.InAndCon = 0
									lin.InAndCon = 0
								End If
							End If
						End If
						If (LclLinea.Tipo = 5) And (LclLinea.Numero = NMAX_LINEE + 1) Then
							lblTempoAllarme(0).Enabled = False 'per l'S&C del modulo Telecamere non devono esserci
							lblTempoAllarme(1).Enabled = False 'tempi di allarme e comunque sono gia' gestite a 0
							txtTempoAllarme(0).Enabled = False
							txtTempoAllarme(1).Enabled = False
						Else
							lblTempoAllarme(0).Enabled = True
							lblTempoAllarme(1).Enabled = True
							txtTempoAllarme(0).Enabled = True
							txtTempoAllarme(1).Enabled = True
						End If
						' The alarm count is disabled for these types, while the alarm times stay
						' enabled except in the type 5 case above.
						lblNumMax(0).Enabled = False
						UpDownNumMax(0).Enabled = False '“Numero max. allarmi in 3 minuti” e “Livello sonoro” sono validi solo per class. A Volo, NC, NA e variante
						fraTempiLinea.Visible = False
						fraSensibilità.Visible = False
						fraTipoComando.Visible = False
						lblLinea(13).Visible = False
						cmbUtenteChiave.Visible = False
						fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))
						If Not modCE64.CentraleCorrente Is Nothing Then
							If modCE64.CentraleCorrente.ModuliInput.Count >= LclLinea.ModuloIngressi + 1 Then
								mdl = CType(modCE64.CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
							End If
						End If
						If Not mdl Is Nothing AndAlso mdl.NLinee <> 2 Then
							optBilanciamento(0).Enabled = True
							optBilanciamento(1).Enabled = True
							If (j = 5) And (LclLinea.Numero = NMAX_LINEE + 1) Then
								optBilanciamento(2).Enabled = False 'per l'S&C del modulo Telecamere non possono
								optBilanciamento(3).Enabled = False 'essere inizializzati a 2
							Else
								optBilanciamento(2).Enabled = True
								optBilanciamento(3).Enabled = True
							End If
						End If
						If j = 3 Then
							fraTempiLinea.Visible = True
							lblLinea(10).Visible = False
							UpDownLinea(2).Visible = False
							lblTimeLinea(0).Visible = False
							lblLinea(11).Visible = False
							UpDownLinea(3).Visible = False
							lblTimeLinea(1).Visible = False
							lblLinea(12).Visible = True
							UpDownLinea(4).Visible = True
							lblTimeLinea(2).Visible = True
						End If

					' Type 4 keeps the pairing controls visible and may be paired, but only with
					' another type 4 line.
					Case 4
						bOkMaskLinea = 0
						bOkMaskChiave = 0 'NO BIT
						lblLinea(8).Visible = True
						cmbInAndCon.Visible = True
						If Not LclLinea Is Nothing Then
							If LclLinea.InAndCon <> 0 And Not modCE64.CentraleCorrente Is Nothing Then
								Try
									lin = CType(modCE64.CentraleCorrente.Linee(LclLinea.InAndCon), CLinea)
								Catch ex As Exception
									lin = Nothing
								End Try
								If Not lin Is Nothing Then
									' A partner of any type other than 4 is unpaired on both
									' lines.
									If lin.Tipo <> 4 Then
										LclLinea.InAndCon = 0
										lin.InAndCon = 0
									End If
								End If
							End If
						End If
						fraTempiLinea.Visible = False
						fraSensibilità.Visible = False
						fraTipoComando.Visible = False
						lblTempoAllarme(0).Enabled = True
						lblTempoAllarme(1).Enabled = True
						txtTempoAllarme(0).Enabled = True
						txtTempoAllarme(1).Enabled = True
						lblNumMax(0).Enabled = False
						UpDownNumMax(0).Enabled = False
						lblLinea(13).Visible = False
						cmbUtenteChiave.Visible = False
						fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))
						If Not modCE64.CentraleCorrente Is Nothing Then
							If modCE64.CentraleCorrente.ModuliInput.Count >= LclLinea.ModuloIngressi + 1 Then
								mdl = CType(modCE64.CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
							End If
						End If
						If Not mdl Is Nothing AndAlso mdl.NLinee <> 2 Then
							optBilanciamento(0).Enabled = True
							optBilanciamento(1).Enabled = True
							optBilanciamento(2).Enabled = True
							optBilanciamento(3).Enabled = True
						End If

						'chiave libera
					Case 8
						' A key line cannot be paired, so any existing partner is released on both
						' sides.
						bOkMaskLinea = 0
						bOkMaskChiave = 255
						lblLinea(8).Visible = False
						cmbInAndCon.Visible = False
						If Not LclLinea Is Nothing Then
							If LclLinea.InAndCon <> 0 And Not modCE64.CentraleCorrente Is Nothing Then
								Try
									lin = CType(modCE64.CentraleCorrente.Linee(LclLinea.InAndCon), CLinea)
								Catch ex As Exception
									lin = Nothing
								End Try
								If Not lin Is Nothing Then
									LclLinea.InAndCon = 0
									lin.InAndCon = 0
								End If
							End If
						End If
						lblLinea(13).Visible = True
						cmbUtenteChiave.Visible = True

						fraTempiLinea.Visible = False
						fraSensibilità.Visible = False
						' As on CE64, sensitivity is forced to 0. Here, however, OptChiave is not
						' applied to the radio buttons but unpacked into chkoptlineachiave further
						' down.
						LclLinea.OptSens = 0
						optSensibilità(0).Checked = True
						optSensibilità(1).Checked = False
						optSensibilità(2).Checked = False

						optTipoComando(LclLinea.UtenteCMD).Checked = True

						fraTipoComando.Visible = True
						fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))
						If Not modCE64.CentraleCorrente Is Nothing Then
							If modCE64.CentraleCorrente.ModuliInput.Count >= LclLinea.ModuloIngressi + 1 Then
								mdl = CType(modCE64.CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
							End If
						End If
						If Not mdl Is Nothing AndAlso mdl.NLinee <> 2 Then
							optBilanciamento(0).Enabled = True
							optBilanciamento(1).Enabled = True
							optBilanciamento(2).Enabled = True
							optBilanciamento(3).Enabled = True
						End If



						'impulsiva
					Case 9
						bOkMaskLinea = 0
						bOkMaskChiave = 0 'NO BIT
						lblLinea(8).Visible = False
						cmbInAndCon.Visible = False
						If Not LclLinea Is Nothing Then
							If LclLinea.InAndCon <> 0 And Not modCE64.CentraleCorrente Is Nothing Then
								Try
									lin = CType(modCE64.CentraleCorrente.Linee(LclLinea.InAndCon), CLinea)
								Catch ex As Exception
									lin = Nothing
								End Try
								If Not lin Is Nothing Then
									LclLinea.InAndCon = 0
									lin.InAndCon = 0
								End If
							End If
						End If
						lblTempoAllarme(0).Enabled = True
						lblTempoAllarme(1).Enabled = True
						txtTempoAllarme(0).Enabled = True
						txtTempoAllarme(1).Enabled = True
						lblNumMax(0).Enabled = False
						UpDownNumMax(0).Enabled = False '“Numero max. allarmi in 3 minuti” e “Livello sonoro” sono validi solo per class. A Volo, NC, NA e variante
						' Type 9 shows the times frame, with only the third row, and no
						' sensitivity frame.
						fraTempiLinea.Visible = True
						fraSensibilità.Visible = False
						fraTipoComando.Visible = False
						lblLinea(13).Visible = False
						cmbUtenteChiave.Visible = False
						fraSensibilità.Text = modMain.GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))
						If Not modCE64.CentraleCorrente Is Nothing Then
							If modCE64.CentraleCorrente.ModuliInput.Count >= LclLinea.ModuloIngressi + 1 Then
								mdl = CType(modCE64.CentraleCorrente.ModuliInput(LclLinea.ModuloIngressi + 1), CModuloInOut)
							End If
						End If
						If Not mdl Is Nothing AndAlso mdl.NLinee <> 2 Then
							optBilanciamento(0).Enabled = True
							optBilanciamento(1).Enabled = True
							optBilanciamento(2).Enabled = True
							optBilanciamento(3).Enabled = True
						End If
						' The DEFENDER impulsive line shows only the third time, which is the
						' reverse of NC, NA and monostable.
						lblLinea(10).Visible = False
						UpDownLinea(2).Visible = False
						lblTimeLinea(0).Visible = False

						lblLinea(11).Visible = False
						UpDownLinea(3).Visible = False
						lblTimeLinea(1).Visible = False

						lblLinea(12).Visible = True
						UpDownLinea(4).Visible = True
						lblTimeLinea(2).Visible = True
				End Select

				For ii = 0 To N_OPT_LINEA - 1
					'"Passante" e "Condensatore analogico" non utilizzano più lo stesso
					'bit della variante per cui se sono tra i primi 5 parametri della
					'linea devo rimettere le impostazioni originali
					If ii < 5 Then
						chkOpzioniLinea(ii).Left = VB6.TwipsToPixelsX(100)
						chkOpzioniLinea(ii).Width = VB6.TwipsToPixelsX(3000)
					End If

					' Any set bit also shows the alarm time and count controls. With a zero mask,
					' only type 8 hides them here, and the block after the loop settles them again
					' by type.
					If (bOkMaskLinea And 2 ^ ii) = 2 ^ ii Then
						chkOpzioniLinea(ii).Enabled = True
						chkOpzioniLinea(ii).Visible = True
						txtTempoAllarme(0).Visible = True
						txtTempoAllarme(1).Visible = True
						UpDownNumMax(0).Visible = True
						lblTempoAllarme(0).Visible = True
						lblTempoAllarme(1).Visible = True
						lblNumMax(0).Visible = True
					Else
						chkOpzioniLinea(ii).Enabled = False
						chkOpzioniLinea(ii).CheckState = System.Windows.Forms.CheckState.Unchecked
						Select Case j
							Case 8
								chkOpzioniLinea(ii).Visible = False
								txtTempoAllarme(0).Visible = False
								txtTempoAllarme(1).Visible = False
								UpDownNumMax(0).Visible = False
								lblTempoAllarme(0).Visible = False
								lblTempoAllarme(1).Visible = False
								lblNumMax(0).Visible = False
							Case Else
								chkOpzioniLinea(ii).Visible = True
						End Select
					End If
				Next ii


				' On DEFENDER the key-option radio buttons are never shown. Key settings are shown
				' as the chkoptlineachiave bits below.
				For ii = 0 To N_OPT_CHIAVE - 1
					optOpzioniLinea(ii).Visible = False
				Next ii

				' Checkboxes 0 and 4 are hidden on DEFENDER whatever the mask says, after the loop
				' has set them.
				chkOpzioniLinea(0).Visible = False
				chkOpzioniLinea(4).Visible = False

				' For a key line, frame 1 and the alarm controls are hidden, and the command-type
				' frame, the user label and the combo are moved into frame 2 at fixed tops. Those
				' controls stay parented to frame 2 afterwards, because the other branch only
				' changes which frame is visible.
				If j = 8 Then
					lblNumMax(0).Visible = False
					UpDownNumMax(0).Visible = False
					lblTempoAllarme(0).Visible = False
					lblTempoAllarme(1).Visible = False
					txtTempoAllarme(0).Visible = False
					txtTempoAllarme(1).Visible = False
					fralinea(1).Visible = False
					fraTipoComando.Parent = fralinea(2)
					lblLinea(13).Parent = fralinea(2)
					lblLinea(13).Top = VB6.TwipsToPixelsY(1300)
					cmbUtenteChiave.Parent = fralinea(2)
					lblLinea(14).Text = modMain.GetLocaleString(IDLingua, "str" & 1160) & " :"
					cmbUtenteChiave.Top = VB6.TwipsToPixelsY(1250)
					fralinea(2).Visible = True

					' Bits 0 to 6 of OptChiave are unpacked into seven checkboxes. For example,
					' OptChiave 5 (binary 101) checks boxes 0 and 2.
					For ii = 0 To 6
						chkoptlineachiave(ii).CheckState = CType(IIf((LclLinea.OptChiave And 2 ^ ii) = 2 ^ ii, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked), System.Windows.Forms.CheckState)

					Next ii

					'imposta l'utente/chiave
					If chkoptlineachiave(0).CheckState = System.Windows.Forms.CheckState.Checked Or chkoptlineachiave(1).CheckState = System.Windows.Forms.CheckState.Checked Then
						cmbUtenteChiave.Enabled = True
						ImpostaUtenteChiave()
					Else
						cmbUtenteChiave.Enabled = False
						cmbUtenteChiave.Items.Clear()
					End If



					'imposta la lista uscite
					If chkoptlineachiave(2).CheckState = System.Windows.Forms.CheckState.Checked Or chkoptlineachiave(3).CheckState = System.Windows.Forms.CheckState.Checked Then
						cmbUscitaChiave.Enabled = True
						ImpostaUscitaCMD()
					Else
						cmbUscitaChiave.Enabled = False
						cmbUscitaChiave.Items.Clear()
					End If
				Else
					' Any type other than 8 brings back frame 1 and the alarm controls that a
					' previous key-line selection may have hidden.
					fralinea(1).Visible = True
					fralinea(2).Visible = False
					lblNumMax(0).Visible = True
					UpDownNumMax(0).Visible = True
					lblTempoAllarme(0).Visible = True
					lblTempoAllarme(1).Visible = True
					txtTempoAllarme(0).Visible = True
					txtTempoAllarme(1).Visible = True
				End If

				'Se è impostato il rivelatore di fumo non ci sono parametri
				'da modificare sulle linee
				If LclLinea.TipoRFL = 4 Then
					fraBilanciamento.Visible = False
					fraSensibilità.Visible = False
				Else
					fraBilanciamento.Visible = True
				End If
				' The pairing list is rebuilt only on DEFENDER, after every pairing reset above.
				ImpostaListaInAndCon()

		End Select
	End Sub

End Class
