' Fills the dialler page of this form from the device behind the tree node the user selected.
' RiempiCampiDialler reads the shared NodoCorrente and CentraleCorrente, sets the shared
' LclDialler and LclArea, and unpacks the dialler's option bytes and OpzioniArea bit field into
' check boxes, combos, text boxes and the SIM expiry picker. It also enables or hides dependent
' controls according to the electronics type. InitComboCanaleVocabolario separately fills four
' vocabulary combos and selects entries from the shared LclCanale bytes. RiempiCampiDialler needs
' InitComboDialler to fill the dialler combo before it sets that combo's index.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
	'Variabile atta ad evidenziare il nodo scelto dall'utente
	'e corrispondente al Dialler che si desidera modificare

	Private Sub RiempiCampiDialler()
		' Impianto is the module found from the node name, and its Dialler is used only when the
		' module is a combinator. LclDialler is cleared first, so a node that is not a dialler
		' node, or a failed lookup, leaves it Nothing and skips the rest of the method.
		Dim Impianto As CModuloEsterno
		Dim b As Byte
		Dim opt As Byte
		Dim c As Byte
        Dim AnnoSim As Short
		
		Impianto = Nothing
		
        LclDialler = Nothing

        ' Only node names whose second character is "Y" are handled, and the last character picks
        ' the module, so a name such as "xY3" passes "3" to GetMPE.
        If Mid(NodoCorrente.Name, 2, 1) = "Y" Then
            If CentraleCorrente IsNot Nothing Then
                Impianto = CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))
                If Impianto IsNot Nothing Then
                    If Impianto.IsCombinatore Then _
                      LclDialler = CType(Impianto, CCTBUS).Dialler
                End If
                ' VB6.Format(1, "00") gives "01", so the area is always looked up as "A01". This
                ' runs even when no module was found.
                LclArea = CentraleCorrente.Aree.Item("A" & VB6.Format(1, "00"))
            End If

            ' The dialler stores its SIM year as an offset from this base, so a stored AnnoSIM of
            ' 5 is shown as 2013.
            AnnoSim = 2008

            If LclDialler IsNot Nothing Then
                ' LclDialler is set only when Impianto was found, so Impianto can be read here
                ' without a Nothing check. On CE64 the prefix field and option 8 are switched off.
                If Impianto.Tipo = CE64TDriver.ElettronicaType.CE64 Then

                    lblDialler(1).Enabled = False
                    txtDialler(1).Text = ""
                    txtDialler(1).Enabled = False
                    chkOptDialler(8).Enabled = False

                Else

                    lblDialler(1).Enabled = True
                    ' A prefix byte of &H20 is shown as an empty field, and any other value is
                    ' shown as the character with that code.
                    If LclDialler.Prefisso = &H20S Then
                        txtDialler(1).Text = ""
                    Else
                        txtDialler(1).Text = Chr(LclDialler.Prefisso)
                    End If
                    txtDialler(1).Enabled = True
                    chkOptDialler(8).Enabled = True

                End If

                If LclArea IsNot Nothing Then _
                  txtDialler(2).Text = LclArea.IndCentrale
                txtDialler(2).Enabled = False

                Try
                    ' The first character code of NumeroSicurezza is shown one-based, so code 0
                    ' reads "N. 1", while &HFF means none. Any exception while reading it leaves
                    ' the field empty.
                    If Asc(LclDialler.NumeroSicurezza) = &HFFS Then
                        txtDialler(3).Text = ""
                    Else
                        txtDialler(3).Text = GetLocaleString(IDLingua, "str" & 1345) & " N. " & CType(Asc(LclDialler.NumeroSicurezza) + 1, String)
                    End If
                Catch ex As Exception
                    txtDialler(3).Text = ""
                End Try
                'txtDialler (3) - Descrzione dello scopo della chiamata di surezza
                lblDialler(3).Visible = False
                txtDialler(3).Visible = False
                txtDialler(3).Enabled = False

                'Utilizzato per verificare la selezione delle opzioni del dialler
                c = LclDialler.Item(1)

                ' Bit 1 disables box 10 and bit 2 enables box 9, before the loop below sets their
                ' checked states.
                If (c And 2) = 2 Then
                    chkOptDialler(10).Enabled = False
                Else
                    chkOptDialler(10).Enabled = True
                End If

                If (c And 4) = 4 Then
                    chkOptDialler(9).Enabled = True
                Else
                    chkOptDialler(9).Enabled = False
                End If

                ' Bit b maps to box 8+b. For example, c = &H35 (binary 0011 0101) checks boxes 8
                ' and 10, leaves box 9 unchecked, and gives "3" from the high nibble below.
                For b = 0 To 2
                    If (c And (2 ^ b)) = 2 ^ b Then
                        chkOptDialler(8 + b).CheckState = System.Windows.Forms.CheckState.Checked
                    Else
                        chkOptDialler(8 + b).CheckState = System.Windows.Forms.CheckState.Unchecked
                    End If
                Next b

                If Impianto IsNot Nothing Then _
                 chkEscluso(18).CheckState = IIf(Impianto.Escluso, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

                If Impianto IsNot Nothing Then
                    If Impianto.Tipo = CE64TDriver.ElettronicaType.CE64 Then
                        txtOptDialler.Visible = False
                    Else
                        txtOptDialler.Visible = True
                    End If
                End If
                txtOptDialler.Text = CType((c And &HF0S) \ 16, String)

                ' In option byte 2, bits 2, 3, 5 and 7 go to the dialler box with the same index
                ' and bit 4 goes to the first phone option. Bit 6 only hides box 6, and bits 0 and
                ' 1 are not read.
                c = LclDialler.Item(2)
                For b = 2 To 7
                    Select Case b
                        Case 2, 3, 5, 7
                            chkOptDialler(b).Visible = True
                            If (c And (2 ^ b)) = 2 ^ b Then
                                chkOptDialler(b).CheckState = System.Windows.Forms.CheckState.Checked
                            Else
                                chkOptDialler(b).CheckState = System.Windows.Forms.CheckState.Unchecked
                            End If

                        Case 4
                            If (c And (2 ^ b)) = 2 ^ b Then
                                chkOptTelefono(0).CheckState = System.Windows.Forms.CheckState.Checked
                            Else
                                chkOptTelefono(0).CheckState = System.Windows.Forms.CheckState.Unchecked
                            End If

                        Case Else
                            chkOptDialler(b).Visible = False
                    End Select
                Next b

                ' These overrides hide boxes 2 to 5 again after the loop. Their checked states
                ' still count, because boxes 5 and 7 drive the enabling at the end of the method.
                chkOptDialler(2).Visible = False
                chkOptDialler(3).Visible = False
                chkOptDialler(4).Visible = False
                chkOptDialler(5).Text = GetLocaleString(IDLingua, "str" & 5633)
                chkOptDialler(5).Visible = False
                chkOptDialler(12).Visible = False

                If fraOptDialler(3).Visible = False Then fraOptDialler(3).Visible = True
                fraOptArea(3).Visible = False
                fraOptDialler(2).Visible = False
                ' Bit 7 of option byte 3 shows the extra combo, and the low seven bits give its
                ' index. For example, &H83 shows it with index 3. InitComboDialler has to run
                ' first so the index exists.
                If (LclDialler.Item(3) And 128) = 0 Then
                    cmbOptDialler(0).Enabled = False
                    cmbOptDialler(0).Visible = False
                    lblOptDialler(1).Enabled = False
                    lblOptDialler(1).Visible = False
                Else
                    InitComboDialler()
                    lblOptDialler(1).Text = GetLocaleString(IDLingua, "str" & 5646)
                    If Impianto.Tipo = CE64TDriver.ElettronicaType.CE64 Then
                        cmbOptDialler(0).Enabled = False
                        lblOptDialler(1).Enabled = False
                        lblOptDialler(0).Visible = False
                    Else
                        cmbOptDialler(0).Enabled = True
                        lblOptDialler(1).Enabled = True
                        lblOptDialler(0).Visible = True
                    End If
                    cmbOptDialler(0).Visible = True
                    lblOptDialler(1).Visible = True
                    opt = LclDialler.Item(3) And (Not 128)
                    cmbOptDialler(0).SelectedIndex = opt
                End If

                'frame opzioni area
                For b = 0 To 2
                    ' All three phone options are made visible here. Whether they are enabled
                    ' depends on the electronics type below.
                    chkOptTelefono(b).Visible = True
                Next b

                dtpScadenzaSIM.Visible = True
                ' Bits 3 and 4 of OpzioniArea give index 0 to 3, so &H10 selects index 2.
                cmbOptTelegest(0).SelectedIndex = ((LclDialler.OpzioniArea And &H18S) \ (2 ^ 3))

                ' The SIM date picker starts disabled and is re-enabled only further down, for a
                ' non-zero type with a stored expiry. Types other than AH, CE64 and 0 leave the
                ' second combo unchanged.
                If Impianto IsNot Nothing Then
                    dtpScadenzaSIM.Enabled = False
                    Select Case Impianto.Tipo

                        ' AH lists four choices and uses bits 13 and 14 directly as the index.
                        ' CE64 and type 0 list two choices and reduce the same value differently.
                        Case CE64TDriver.ElettronicaType.AH
                            For b = 0 To 2
                                chkOptTelefono(b).Enabled = True
                            Next b
                            lblOptTelegest(0).Enabled = True
                            cmbOptTelegest(0).Enabled = True
                            cmbOptTelegest(1).Items.Clear()
                            cmbOptTelegest(1).Items.Insert(0, GetLocaleString(IDLingua, "str" & 5626))
                            cmbOptTelegest(1).Items.Insert(1, GetLocaleString(IDLingua, "str" & 5629))
                            cmbOptTelegest(1).Items.Insert(2, GetLocaleString(IDLingua, "str" & 5628))
                            cmbOptTelegest(1).Items.Insert(3, GetLocaleString(IDLingua, "str" & 5627))
                            cmbOptTelegest(1).SelectedIndex = ((LclDialler.OpzioniArea And &H6000S) \ (2 ^ 13))

                        Case CE64TDriver.ElettronicaType.CE64
                            For b = 0 To 2
                                chkOptTelefono(b).Enabled = True
                            Next b
                            lblOptTelegest(0).Enabled = False
                            cmbOptTelegest(0).Enabled = False

                            cmbOptTelegest(1).Items.Clear()
                            cmbOptTelegest(1).Items.Insert(0, GetLocaleString(IDLingua, "str" & 5626))
                            cmbOptTelegest(1).Items.Insert(1, GetLocaleString(IDLingua, "str" & 5627))
                            ' CE64 keys on bit 14 only. For example, &H4000 gives value 2 and
                            ' index 1, while &H2000 gives value 1 and index 0.
                            Select Case (LclDialler.OpzioniArea And &H6000S) \ (2 ^ 13)
                                Case 0, 1
                                    cmbOptTelegest(1).SelectedIndex = 0
                                Case 2, 3
                                    cmbOptTelegest(1).SelectedIndex = 1
                            End Select

                        Case 0
                            For b = 0 To 2
                                chkOptTelefono(b).Enabled = False
                            Next b
                            lblOptTelegest(0).Enabled = False
                            cmbOptTelegest(0).Enabled = False

                            cmbOptTelegest(1).Items.Clear()
                            cmbOptTelegest(1).Items.Insert(0, GetLocaleString(IDLingua, "str" & 5626))
                            cmbOptTelegest(1).Items.Insert(1, GetLocaleString(IDLingua, "str" & 5627))
                            ' Type 0 keys on bit 13 only, so &H2000 (value 1) selects index 1 and
                            ' &H4000 (value 2) selects index 0.
                            Select Case (LclDialler.OpzioniArea And &H6000S) \ (2 ^ 13)
                                Case 0, 2
                                    cmbOptTelegest(1).SelectedIndex = 0
                                Case 1, 3
                                    cmbOptTelegest(1).SelectedIndex = 1
                            End Select
                    End Select
                End If

                ' A zero day or month means no expiry is stored. The picker then shows 1 January
                ' of the year after the base year and stays disabled.
                If LclDialler.GiornoSIM = 0 Or LclDialler.MeseSIM = 0 Then
                    chkOptTelefono(1).CheckState = System.Windows.Forms.CheckState.Unchecked
                    dtpScadenzaSIM.Enabled = False
                    dtpScadenzaSIM.Value = New Date(AnnoSim + 1, 1, 1)
                Else
                    If Impianto IsNot Nothing Then
                        ' For type 0 the expiry check box and picker are left as they were, but
                        ' the stored date is still loaded.
                        If Impianto.Tipo <> 0 Then
                            chkOptTelefono(1).CheckState = System.Windows.Forms.CheckState.Checked
                            dtpScadenzaSIM.Enabled = True
                        End If
                    End If
                    dtpScadenzaSIM.Value = New Date(LclDialler.AnnoSIM + AnnoSim, LclDialler.MeseSIM, LclDialler.GiornoSIM)
                End If

                ' A zero threshold means the credit check is off, but the value is still written
                ' to the text box below.
                If LclDialler.SogliaSIM = 0 Then
                    chkOptTelefono(2).CheckState = System.Windows.Forms.CheckState.Unchecked
                    lblCreditoSIM(0).Enabled = False
                    lblCreditoSIM(1).Enabled = False
                    txtCreditoSIM.Enabled = False
                Else
                    chkOptTelefono(2).CheckState = System.Windows.Forms.CheckState.Checked
                    lblCreditoSIM(0).Enabled = True
                    lblCreditoSIM(1).Enabled = True
                    txtCreditoSIM.Enabled = True
                End If

                txtCreditoSIM.Text = CStr(LclDialler.SogliaSIM)
                For b = 0 To 1
                    lblCreditoSIM(b).Visible = True
                Next
                txtCreditoSIM.Visible = True

                '''''''''''''   changeSim through phone add 6/2/2004
                If (LclDialler.OpzioniArea And 1) = 1 Then
                    chkOptTelegest(3).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(3).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If (LclDialler.OpzioniArea And 2) = 2 Then
                    chkOptTelegest(4).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(4).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If (LclDialler.OpzioniArea And 4) = 4 Then
                    chkOptTelegest(0).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(0).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If (LclDialler.OpzioniArea And 32) = 32 Then
                    chkOptTelegest(5).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(5).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If (LclDialler.OpzioniArea And 64) = 64 Then
                    chkOptTelegest(6).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(6).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If (LclDialler.OpzioniArea And 128) = 128 Then
                    chkOptTelegest(1).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(1).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                If (LclDialler.OpzioniArea And 2048) = 2048 Then
                    chkOptTelegest(2).CheckState = System.Windows.Forms.CheckState.Checked
                Else
                    chkOptTelegest(2).CheckState = System.Windows.Forms.CheckState.Unchecked
                End If

                ' The enabling follows the check states set just above, so it has to come after
                ' them. Box 3 controls the DTMF code field and box 4, and box 1 controls box 2 and
                ' the count field.
                txtOptTelegest(2).Enabled = IIf(chkOptTelegest(3).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                lblOptTelegest(4).Enabled = IIf(chkOptTelegest(3).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                chkOptTelegest(4).Enabled = IIf(chkOptTelegest(3).CheckState = System.Windows.Forms.CheckState.Checked, True, False)

                chkOptTelegest(2).Enabled = IIf(chkOptTelegest(1).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                txtOptTelegest(0).Enabled = IIf(chkOptTelegest(1).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                lblOptTelegest(1).Enabled = IIf(chkOptTelegest(1).CheckState = System.Windows.Forms.CheckState.Checked, True, False)

                ' This depends on the byte 2 loop having already set boxes 5 and 7.
                txtOptDialler.Enabled = IIf(chkOptDialler(5).CheckState = System.Windows.Forms.CheckState.Checked Or chkOptDialler(7).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                lblOptDialler(0).Enabled = IIf(chkOptDialler(5).CheckState = System.Windows.Forms.CheckState.Checked Or chkOptDialler(7).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                ' Bits 8 to 10 give a count from 0 to 7, so &H0500 shows "5".
                txtOptTelegest(0).Text = CType(((LclDialler.OpzioniArea And &H700S) \ 256), String)
                txtOptTelegest(1).Text = CType(LclDialler.TempoBlocco, String)
                ' The DTMF code is zero-padded to three digits, so 7 shows as "007".
                txtOptTelegest(2).Text = VB6.Format(LclDialler.CodiceDTMF, "000")
                chkOptDialler(2).Enabled = IIf(chkOptDialler(5).CheckState = System.Windows.Forms.CheckState.Checked, True, False)

            End If
        End If
    End Sub
	
	''' <summary>
	''' Fills each of the four combos with a placeholder at index 0 and then 183 localized strings,
	''' from string ids 5325 to 5507. Each item's data is its index plus 24, giving values 25 to 207
	''' (&amp;H19 to &amp;HCF). Bytes 2 to 5 of LclCanale pick the selection by subtracting
	''' &amp;H18, so a stored &amp;H19 selects index 1. Any value outside &amp;H19 to &amp;HCF
	''' selects the placeholder.
	''' </summary>
	Private Sub InitComboCanaleVocabolario()
		Dim I As Byte
		Dim J As Byte
		
		
		For I = 0 To 3
			CmbCanaleVocabolario(I).Items.Clear()
			CmbCanaleVocabolario(I).Items.Add(" ---------------------")
			VB6.SetItemData(CmbCanaleVocabolario(I), 0, 0)
			For J = 1 To 183
				CmbCanaleVocabolario(I).Items.Add(GetLocaleString(IDLingua, "str" & CStr(5324 + J)))
				VB6.SetItemData(CmbCanaleVocabolario(I), J, J + 24)
			Next J
			If LclCanale(2 + I) < &H19S Or LclCanale(2 + I) > &HCFS Then
				'Nessun canale selezionato
				CmbCanaleVocabolario(I).SelectedIndex = 0
			Else
                CmbCanaleVocabolario(I).SelectedIndex = LclCanale(2 + I) - &H18S
			End If
		Next I
	End Sub
End Class
