Imports Pelromex.Utils
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Fills the line page for the tree node in NodoCorrente, for the fire and home-automation
    ''' families only; any other family leaves every field as it was. Besides filling controls it
    ''' writes back to LclLinea: TipoRFL and OptSens can be forced to values the module allows, so
    ''' just showing a line can change what is later stored for it.
    ''' </summary>
    Private Sub RiempiCampiLinea()
        Dim i As Short
        Dim TastoMaschera As Short
        Dim valIndex As String
        ' Only the fire and home-automation families have a branch. The two differ in limits,
        ' layout, which Tipo values count, and how OptChiave is read.
        Select Case modCE64.fmainform.FamigliaCentrale
            Case fAntincendio
                If modCE64.CentraleCorrente.ModelloCentrale = Pelromex.Utils.PanelModel.CE64APLUS Then
                    '08/06/2107
                    'non ci sono le aree nelle linee A+
                    cmbLineaArea.Visible = False
                    lblLinea.Item(2).Visible = False
                End If
                If Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "I" Then
                    valIndex = "L" & VB6.Format(Microsoft.VisualBasic.Right(NodoCorrente.Text, 2), "00")
                ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "P" Then
                    valIndex = "L" & VB6.Format(Microsoft.VisualBasic.Right(NodoCorrente.Name, 2), "00")
                ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "L" Then
                    valIndex = NodoCorrente.Name
                ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "Y" Then
                    valIndex = NodoCorrente.Name
                Else
                    valIndex = ""
                End If
                'UpgradeWarning: Couldn't resolve default property of object fmainform.CentraleCorrente. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                LclLinea = CentraleCorrente.Linee(valIndex)
                If Not LclLinea Is Nothing Then
                    LclModulo = Nothing
                    '07/05/2009: Sostituito ModuoIngresso con ModuloIngressi
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.ModuloIngresso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    valIndex = "I" & VB6.Format(LclLinea.ModuloIngressi, "00")
                    'UpgradeWarning: Couldn't resolve default property of object fmainform.CentraleCorrente.ModuliInput. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If CentraleCorrente.ModuliInput.Contains(valIndex) Then
                        'UpgradeWarning: Couldn't resolve default property of object fmainform.CentraleCorrente.ModuliInput. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        LclModulo = CentraleCorrente.ModuliInput(valIndex)
                    End If

                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.Numero. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If LclLinea.Numero > Costanti.NMAX_LINEE Then
                        ' Lines past NMAX_LINEE cannot be excluded or put in test from this page,
                        ' so both boxes are hidden; their check states are still set from the line
                        ' below.
                        chkEscluso(3).Visible = False
                        chkLineaInTest.Visible = False
                    Else
                        chkEscluso(3).Visible = True
                        'UpgradeWarning: Couldn't resolve default property of object LclModulo.Escluso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If LclModulo.Escluso Then
                            ' While the whole module is excluded, the line's own exclusion box is
                            ' shown but locked.
                            chkEscluso(3).Enabled = False
                        Else
                            chkEscluso(3).Enabled = True
                        End If
                        chkLineaInTest.Visible = True
                    End If

                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.Numero. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtLinea(2).Text = VB6.Format(LclLinea.Numero, "00")
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.Nome. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtLinea(0).Text = LclLinea.Nome

                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.Descrizione. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    txtLinea(1).Text = LclLinea.Descrizione
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.Esclusa. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    chkEscluso(3).CheckState = IIf(LclLinea.Esclusa, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.InTest. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    chkLineaInTest.CheckState = IIf(LclLinea.InTest, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                    'UpgradeWarning: Couldn't resolve default property of object fmainform.IDLingua. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UpgradeWarning: Couldn't resolve default property of object fmainform.GetLocaleString(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    ResetToDefaultLinee.Text = GetLocaleString(IDLingua, "str" & 8112)

                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.Numero. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If LclLinea.Numero = Costanti.NMAX_LINEE + 1 Then
                        '15-11-2021 Gestione linea 101
                        lblTempoAllarme(0).Enabled = False 'e06
                        lblTempoAllarme(1).Enabled = False 'e96

                        txtTempoAllarme(0).Enabled = False 'txt00
                        txtTempoAllarme(1).Enabled = False 'txt01

                        'UpgradeWarning: Couldn't resolve default property of object cmbLineaArea.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        cmbLineaArea.SelectedIndex = -1
                        ' For the line just past NMAX_LINEE the area, name and type are fixed: no
                        ' area is selected and these controls are locked, together with the alarm
                        ' time fields above.
                        cmbLineaArea.Enabled = False
                        txtLinea(0).Enabled = False
                        cmbTipoLinea.Enabled = False
                        optBilanciamento(0).Enabled = True
                        optBilanciamento(1).Enabled = True
                        optBilanciamento(2).Enabled = False
                        optBilanciamento(3).Enabled = False
                        optBilanciamento(4).Enabled = False
                        ' Only balancing buttons 0 and 1 are enabled for this line, and
                        ' optBilanciamento(TipoRFL) is checked further down, so any higher stored
                        ' value is brought back to 0 here.
                        If LclLinea.TipoRFL > 1 Then
                            LclLinea.TipoRFL = 0
                        End If
                    Else
                        ' Every other line re-enables what the branch above may have disabled,
                        ' because the same controls are reused from one line to the next.
                        lblTempoAllarme(0).Enabled = True 'e06
                        lblTempoAllarme(1).Enabled = True 'e96
                        txtTempoAllarme(0).Enabled = True 'txt00
                        txtTempoAllarme(1).Enabled = True 'txt01

                        'UpgradeWarning: Couldn't resolve default property of object cmbLineaArea.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        cmbLineaArea.SelectedIndex = IndiceAreaLinea(LclLinea.Area)
                        cmbLineaArea.Enabled = True
                        txtLinea(0).Enabled = True
                        cmbTipoLinea.Enabled = True

                        'UpgradeWarning: Couldn't resolve default property of object LclModulo.Numero. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UpgradeWarning: Couldn't resolve default property of object NMAX_MODULI_INPUT. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If LclModulo.Numero = Costanti.NMAX_MODULI_INPUT Then
                            ' The module numbered NMAX_MODULI_INPUT keeps all three sensitivities,
                            ' and balancing 2 and 3 only while sensitivity 0 is chosen. Unlike the
                            ' branches below, TipoRFL and OptSens are left as stored.
                            optBilanciamento(0).Enabled = True
                            optBilanciamento(1).Enabled = True
                            'UpgradeWarning: Couldn't resolve default property of object LclLinea.OptSens. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            optBilanciamento(2).Enabled = IIf(LclLinea.OptSens = 0, True, False)
                            'UpgradeWarning: Couldn't resolve default property of object LclLinea.OptSens. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            optBilanciamento(3).Enabled = IIf(LclLinea.OptSens = 0, True, False)
                            optBilanciamento(4).Enabled = False
                            optSensibilità(0).Enabled = True
                            optSensibilità(1).Enabled = True
                            optSensibilità(2).Enabled = True
                        Else
                            optSensibilità(0).Enabled = True
                            optSensibilità(1).Enabled = True
                            optSensibilità(2).Enabled = True
                            'UpgradeWarning: Couldn't resolve default property of object LclModulo.Wireless. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            If LclModulo.Wireless Then
                                optBilanciamento(0).Enabled = False
                                optBilanciamento(1).Enabled = False
                                optBilanciamento(2).Enabled = False
                                optBilanciamento(3).Enabled = False
                                optBilanciamento(4).Enabled = True
                                ' A wireless module offers only balancing 4, so the line is
                                ' switched to it whatever was stored. This happens before the node
                                ' icon is taken from TipoRFL + 4 further down, e.g. 8 for
                                ' wireless, so the icon matches the adjusted value.
                                LclLinea.TipoRFL = 4
                                'UpgradeWarning: Couldn't resolve default property of object LclModulo.NLinee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            ElseIf LclModulo.NLinee = 2 Then
                                optBilanciamento(0).Enabled = True
                                optBilanciamento(1).Enabled = False
                                optBilanciamento(2).Enabled = False
                                optBilanciamento(3).Enabled = False
                                optBilanciamento(4).Enabled = False
                                optSensibilità(0).Enabled = True
                                optSensibilità(1).Enabled = False
                                optSensibilità(2).Enabled = False
                                ' With a two-line module only balancing 0 and sensitivity 0 are
                                ' offered, so both stored values are reset to match the only
                                ' enabled buttons.
                                LclLinea.TipoRFL = 0
                                LclLinea.OptSens = 0
                            Else

                                ' Ordinary wired module: balancing 0 and 1 always, 2 and 3 only
                                ' with sensitivity 0, and never 4.
                                optBilanciamento(0).Enabled = True
                                optBilanciamento(1).Enabled = True
                                'UpgradeWarning: Couldn't resolve default property of object LclLinea.OptSens. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                optBilanciamento(2).Enabled = IIf(LclLinea.OptSens = 0, True, False)
                                'UpgradeWarning: Couldn't resolve default property of object LclLinea.OptSens. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                optBilanciamento(3).Enabled = IIf(LclLinea.OptSens = 0, True, False)
                                optBilanciamento(4).Enabled = False
                                ' 4 is the wireless balancing and its button is disabled for a
                                ' wired module, so a line whose stored balancing is still 4 falls
                                ' back to 1.
                                If LclLinea.TipoRFL = 4 Then
                                    LclLinea.TipoRFL = 1
                                End If
                                'UpgradeWarning: Couldn't resolve default property of object LclLinea.Tipo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                If LclLinea.Tipo > 2 Then
                                    'UpgradeWarning: Couldn't resolve default property of object fraTipoLinea(2).Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                    optBilanciamento(2).Enabled = True
                                    'UpgradeWarning: Couldn't resolve default property of object fraTipoLinea(3).Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                    optBilanciamento(3).Enabled = True
                                    ' From Tipo 3 up, balancing 2 and 3 are always offered.
                                    ' OptSens is reset to 0 because everywhere else in this family
                                    ' those two choices are enabled only together with sensitivity
                                    ' 0.
                                    LclLinea.OptSens = 0
                                End If
                            End If
                        End If
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Tipo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If LclLinea.Tipo = 5 Then
                            'UpgradeWarning: Couldn't resolve default property of object fraTipoLinea(2).Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            optBilanciamento(2).Enabled = False
                        End If
                    End If
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.Tipo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If LclLinea.Tipo = 9 Then
                        'UpgradeWarning: Couldn't resolve default property of object fmainform.IDLingua. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UpgradeWarning: Couldn't resolve default property of object fmainform.GetLocaleString(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        fraSensibilità.Text = GetLocaleString(IDLingua, "str" & 1629)
                    Else
                        'UpgradeWarning: Couldn't resolve default property of object fmainform.IDLingua. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UpgradeWarning: Couldn't resolve default property of object fmainform.GetLocaleString(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        fraSensibilità.Text = GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))
                    End If

                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.OptSens. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    optSensibilità(LclLinea.OptSens).Checked = True
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.TipoRFL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    optBilanciamento(LclLinea.TipoRFL).Checked = True

                    'UpgradeWarning: Couldn't resolve default property of object NODO.ImageIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    NodoCorrente.ImageIndex = LclLinea.TipoRFL + 4
                    'UpgradeWarning: Couldn't resolve default property of object NODO.SelectedImage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    NodoCorrente.SelectedImageIndex = LclLinea.TipoRFL + 4

                    'UpgradeWarning: Couldn't resolve default property of object cmbTipoLinea.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    ' The types are keyed "0" up, as the DEFENDER branch below looks them up (a
                    ' number would be a position from 1, and type 0 none).
                    If typLineeColl.Contains("" & LclLinea.Tipo) Then cmbTipoLinea.SelectedItem = typLineeColl.Item("" & LclLinea.Tipo)

                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.Impulsi. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    UpDownLinea(0).Value = LclLinea.Impulsi
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.TempoIntegrazione. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    UpDownLinea(1).Value = LclLinea.TempoIntegrazione
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.TIngresso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    UpDownLinea(2).Value = LclLinea.TIngresso
                    ' NumericUpDown throws when Value lies outside Minimum to Maximum, so each
                    ' value here must fit the limits already on the control. The maxima of 255, or
                    ' 256 for sensitivity, are applied only after the value is written, so a lower
                    ' limit set earlier, such as the home-automation 253, is still in force at
                    ' that moment.
                    UpDownLinea(2).Maximum = 255
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.TUscita. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    UpDownLinea(3).Value = LclLinea.TUscita
                    UpDownLinea(3).Maximum = 255
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.TRitardo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    UpDownLinea(4).Value = LclLinea.TRitardo
                    UpDownLinea(4).Maximum = 255
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.Sensibilità. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    UpDownLinea(5).Value = LclLinea.Sensibilità
                    UpDownLinea(5).Maximum = 256
                    ImpostaListaInAndCon()

                    ' Box i shows bit i of Opzioni, e.g. Opzioni 10 checks boxes 1 and 3. The mask
                    ' is a Short, so 2 to the 15th would overflow CShort; the array must keep 15
                    ' boxes or fewer.
                    For i = 0 To chkOpzioniLinea.Count - 1
                        '29/03/2010 Aggiunta Conversione Esplicita
                        TastoMaschera = CShort(Math.Pow(2, i))
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Opzioni. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If (LclLinea.Opzioni And TastoMaschera) = TastoMaschera Then
                            chkOpzioniLinea(i).CheckState = System.Windows.Forms.CheckState.Checked
                        Else
                            chkOpzioniLinea(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                        End If

                    Next i
                    'UpgradeWarning: Couldn't resolve default property of object LclLinea.Tipo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If LclLinea.Tipo = 8 Then
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.UtenteCMD. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        optTipoComando(LclLinea.UtenteCMD).Checked = True
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.OptChiave. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        optOpzioniLinea(LclLinea.OptChiave).Checked = True
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.OptChiave. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If LclLinea.OptChiave >= 5 Then
                            ' In this family OptChiave is read as the index of a single key option
                            ' button, and from 5 up it calls for an output command list rather
                            ' than a key user list. The home-automation branch below reads the
                            ' same property as bit flags.
                            ImpostaUscitaCMD()
                        Else
                            ImpostaUtenteChiave()
                        End If
                    End If
                End If
            Case fDomotico
                'UpgradeWarning: Couldn't resolve default property of object fralinea().Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                fralinea(3).Visible = True
                ' Limits for this family are set before any value is written, so the values below
                ' are checked against them.
                UpDownLinea(1).Minimum = 1
                UpDownLinea(1).Maximum = 255
                UpDownLinea(2).Maximum = 253
                UpDownLinea(3).Maximum = 253
                UpDownLinea(4).Maximum = 253
                UpDownLinea(5).Minimum = 1
                UpDownLinea(5).Maximum = 255
                UpDownLinea(5).Increment = 1
                cmbLineaArea.Visible = False
                lblLinea.Item(2).Visible = False
                ' Same node-to-key rule as in the fire branch.
                If Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "I" Then
                    valIndex = "L" & VB6.Format(Microsoft.VisualBasic.Right(NodoCorrente.Text, 2), "00")
                ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "P" Then
                    valIndex = "L" & VB6.Format(Microsoft.VisualBasic.Right(NodoCorrente.Name, 2), "00")
                ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "L" Then
                    valIndex = NodoCorrente.Name
                ElseIf Microsoft.VisualBasic.Left(NodoCorrente.Parent.Name, 1) = "Y" Then
                    valIndex = NodoCorrente.Name
                Else
                    valIndex = ""
                End If

                LclLinea = CentraleCorrente.Linee(valIndex)

                If Not LclLinea Is Nothing Then
                    With LclLinea
                        LclModulo = Nothing
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Numero. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        valIndex = "I" & .ModuloIngressi.ToString("00")
                        'UpgradeWarning: Couldn't resolve default property of object CentraleCorrente.ModuliInput. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If CentraleCorrente.ModuliInput.Contains(valIndex) Then
                            'UpgradeWarning: Couldn't resolve default property of object CentraleCorrente.ModuliInput. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            LclModulo = CentraleCorrente.ModuliInput(valIndex)
                        End If
                        If .Numero > Costanti.NMAX_LINEE Then
                            chkEscluso(3).Visible = False
                            chkLineaInTest.Visible = False
                        Else
                            chkEscluso(3).Visible = True
                            If LclModulo.Escluso Then
                                chkEscluso(3).Enabled = False
                            Else
                                chkEscluso(3).Enabled = True
                            End If
                            chkLineaInTest.Visible = True
                        End If
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Numero. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtLinea(2).Text = .Numero.ToString("00")

                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Nome. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtLinea(0).Text = .Nome

                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Descrizione. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtLinea(1).Text = .Descrizione
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Esclusa. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        chkEscluso(3).CheckState = IIf(.Esclusa, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.InTest. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        chkLineaInTest.CheckState = IIf(.InTest, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                        'UpgradeWarning: Couldn't resolve default property of object fmainform.IDLingua. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UpgradeWarning: Couldn't resolve default property of object fmainform.GetLocaleString(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        ResetToDefaultLinee.Text = GetLocaleString(IDLingua, "str" & 8112)

                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Numero. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If .Numero = Costanti.NMAX_LINEE + 1 Then
                            '15-11-2021 Gestione linea 101

                            UpDownLinea(1).Minimum = 0
                            ' The minima for integration time and sensitivity drop to 0 so that a
                            ' stored 0 is accepted when the values are written below. Because the
                            ' limits are set again at the top of this branch on every call, the
                            ' next line gets its minimum of 1 back.
                            UpDownLinea(5).Minimum = 0


                            'UpgradeWarning: Couldn't resolve default property of object cmbLineaArea.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            cmbLineaArea.SelectedIndex = -1
                            cmbLineaArea.Enabled = False
                            txtLinea(0).Enabled = False
                            cmbTipoLinea.Enabled = False
                            optBilanciamento(0).Enabled = True
                            optBilanciamento(1).Enabled = True
                            optBilanciamento(2).Enabled = False
                            optBilanciamento(3).Enabled = False
                            optBilanciamento(4).Enabled = False
                            ' Same reason as in the fire branch: only balancing 0 and 1 are
                            ' enabled here, and the stored value is checked by index below.
                            If .TipoRFL > 1 Then
                                .TipoRFL = 0
                            End If
                        Else


                            'UpgradeWarning: Couldn't resolve default property of object cmbLineaArea.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            cmbLineaArea.SelectedIndex = IndiceAreaLinea(.Area)
                            cmbLineaArea.Enabled = True
                            txtLinea(0).Enabled = True
                            cmbTipoLinea.Enabled = True

                            'UpgradeWarning: Couldn't resolve default property of object LclModulo.Numero. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            'UpgradeWarning: Couldn't resolve default property of object NMAX_MODULI_INPUT. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            If LclModulo.Numero = Costanti.NMAX_MODULI_INPUT Then
                                ' In this family the module numbered NMAX_MODULI_INPUT offers
                                ' balancing 0 to 3 without regard to sensitivity, unlike the fire
                                ' family.
                                optBilanciamento(0).Enabled = True
                                optBilanciamento(1).Enabled = True
                                optBilanciamento(2).Enabled = True
                                optBilanciamento(3).Enabled = True
                                optBilanciamento(4).Enabled = False
                                optSensibilità(0).Enabled = True
                                optSensibilità(1).Enabled = True
                                optSensibilità(2).Enabled = True
                            Else
                                optSensibilità(0).Enabled = True
                                optSensibilità(1).Enabled = True
                                optSensibilità(2).Enabled = True
                                'UpgradeWarning: Couldn't resolve default property of object LclModulo.Wireless. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                If LclModulo.Wireless Then

                                    optBilanciamento(0).Enabled = False
                                    optBilanciamento(1).Enabled = False
                                    optBilanciamento(2).Enabled = False
                                    optBilanciamento(3).Enabled = False
                                    optBilanciamento(4).Enabled = True
                                    ' Wireless modules offer only balancing 4, so the stored value
                                    ' is forced to it before the icon is chosen.
                                    .TipoRFL = 4
                                Else
                                    'UpgradeWarning: Couldn't resolve default property of object LclModulo.NLinee. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                    If LclModulo.NLinee = 2 Then
                                        optBilanciamento(0).Enabled = True
                                        optBilanciamento(1).Enabled = False
                                        optBilanciamento(2).Enabled = False
                                        optBilanciamento(3).Enabled = False
                                        optBilanciamento(4).Enabled = False
                                        optSensibilità(0).Enabled = True
                                        optSensibilità(1).Enabled = False
                                        optSensibilità(2).Enabled = False
                                        ' Two-line modules offer only balancing 0 and sensitivity
                                        ' 0, so both stored values follow.
                                        LclLinea.TipoRFL = 0
                                        LclLinea.OptSens = 0
                                    Else
                                        optBilanciamento(0).Enabled = True
                                        optBilanciamento(1).Enabled = True
                                        optBilanciamento(2).Enabled = True
                                        optBilanciamento(3).Enabled = True
                                        optBilanciamento(4).Enabled = False
                                        ' The wireless balancing is disabled for a wired module,
                                        ' so a stored 4 falls back to 1.
                                        If .TipoRFL = 4 Then
                                            .TipoRFL = 1
                                        End If
                                        ' Tipo 10 is kept out of the rule that opens balancing 2
                                        ' and 3 and forces sensitivity 0. It is also grouped with
                                        ' Tipo up to 2 for the confirmation settings further down.
                                        If .Tipo > 2 And .Tipo <> 10 Then
                                            'UpgradeWarning: Couldn't resolve default property of object fraTipoLinea(2).Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                            optBilanciamento(2).Enabled = True
                                            'UpgradeWarning: Couldn't resolve default property of object fraTipoLinea(3).Enabled. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                            optBilanciamento(3).Enabled = True
                                            ' Keeps balancing 2 and 3 paired with sensitivity 0,
                                            ' the same rule as in the fire family.
                                            .OptSens = 0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        'UpgradeWarning: Couldn't resolve default property of object fmainform.IDLingua. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UpgradeWarning: Couldn't resolve default property of object fmainform.GetLocaleString(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        fraSensibilità.Text = GetLocaleString(IDLingua, "str" & CDbl(fraSensibilità.Tag))
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.OptSens. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        optSensibilità(.OptSens).Checked = True
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.TipoRFL. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        optBilanciamento(.TipoRFL).Checked = True
                        'UpgradeWarning: Couldn't resolve default property of object NODO.ImageIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        NodoCorrente.ImageIndex = .TipoRFL + 4
                        'UpgradeWarning: Couldn't resolve default property of object NODO.SelectedImage. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        NodoCorrente.SelectedImageIndex = .TipoRFL + 4
                        'UpgradeWarning: Couldn't resolve default property of object cmbTipoLinea.ListIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If typLineeColl.Contains("" & .Tipo) Then
                            'UpgradeWarning: Couldn't resolve default property of object typLineeColl.Item(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            cmbTipoLinea.SelectedItem = typLineeColl.Item("" & .Tipo)
                        End If
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Impulsi. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        UpDownLinea(0).Value = .Impulsi
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.TempoIntegrazione. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        UpDownLinea(1).Value = .TempoIntegrazione
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.TIngresso. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        UpDownLinea(2).Value = .TIngresso
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.TUscita. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        UpDownLinea(3).Value = .TUscita
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.TRitardo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        UpDownLinea(4).Value = .TRitardo

                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Sensibilità. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        UpDownLinea(5).Value = .Sensibilità
                        ImpostaListaInAndCon()
                        'UpgradeWarning: Couldn't resolve default property of object fraTipoLinea().Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UpgradeWarning: Couldn't resolve default property of object fraTipoLinea(5).Visible. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        chkOpzioniLinea(5).Visible = True

                        ' Same bit mapping and 15-box limit as in the fire branch. Bit 5 set here
                        ' drives the confirmation test below.
                        For i = 0 To chkOpzioniLinea.Count - 1
                            '29/03/2010 Aggiunta Conversione Esplicita
                            TastoMaschera = CShort(Math.Pow(2, i))
                            'UpgradeWarning: Couldn't resolve default property of object LclLinea.Opzioni. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            If (.Opzioni And TastoMaschera) = TastoMaschera Then
                                chkOpzioniLinea(i).CheckState = System.Windows.Forms.CheckState.Checked
                            Else
                                chkOpzioniLinea(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                            End If
                        Next
                        'UpgradeWarning: Couldn't resolve default property of object chkOpzioniLinea().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        chkOpzioniLinea(2).Text = GetLocaleString(IDLingua, "str" & 1200) & " Ins."
                        'UpgradeWarning: Couldn't resolve default property of object chkOpzioniLinea().CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Tipo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If chkOpzioniLinea(5).CheckState = System.Windows.Forms.CheckState.Checked And (.Tipo <= 2 Or .Tipo = 10) Then
                            ' Confirmation pulses and time are editable only when option 5, bit
                            ' value 32, is checked and Tipo is up to 2 or exactly 10. The test
                            ' reads the box set in the loop above, so it has to stay after that
                            ' loop.
                            fralinea(3).Enabled = True
                            lblNumMax(1).Enabled = True
                            lblNumMax(2).Enabled = True
                            lblNumMax(3).Enabled = True
                            UpDownNumMax(1).Enabled = True
                            UpDownNumMax(2).Enabled = True
                        Else
                            fralinea(3).Enabled = False
                            lblNumMax(1).Enabled = False
                            lblNumMax(2).Enabled = False
                            lblNumMax(3).Enabled = False
                            UpDownNumMax(1).Enabled = False
                            UpDownNumMax(2).Enabled = False
                        End If
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.MaxAllLinea. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        UpDownNumMax(0).Value = .MaxAllLinea
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.ImpulsiConferma. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        UpDownNumMax(1).Value = .ImpulsiConferma
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.TempoConferma. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        UpDownNumMax(2).Value = .TempoConferma
                        ' At 96 DPI a pixel is 15 twips, so 1600 twips is about 107 pixels; the
                        ' conversion follows the screen's actual DPI.
                        fralinea(1).Height = VB6.TwipsToPixelsY(1600)
                        lblNumMax(0).Visible = True
                        UpDownNumMax(0).Visible = True
                        lblTempoAllarme(0).Visible = True
                        txtTempoAllarme(0).Visible = True
                        txtTempoAllarme(1).Visible = True
                        lblTempoAllarme(1).Visible = True
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.TAllarme. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtTempoAllarme(0).Text = .TAllarme \ 60
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.TAllarme. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtTempoAllarme(1).Text = .TAllarme Mod 60
                        ' Boxes 0 and 4 are hidden and boxes 1 to 3 moved up to close the gap. The
                        ' hidden boxes still carry their bits from Opzioni.
                        chkOpzioniLinea(0).Visible = False
                        chkOpzioniLinea(1).Top = VB6.TwipsToPixelsY(250) 'PGM 433
                        chkOpzioniLinea(2).Top = VB6.TwipsToPixelsY(480) 'PGM 433
                        chkOpzioniLinea(3).Top = VB6.TwipsToPixelsY(720)
                        chkOpzioniLinea(4).Visible = False
                        'UpgradeWarning: Couldn't resolve default property of object LclLinea.Tipo. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If LclLinea.Tipo = 8 Then
                            ' For Tipo 8 the command-type frame, label 13 and the key user list
                            ' are moved into fralinea(2). The Else branch only toggles visibility,
                            ' so these controls keep their new parent when a later line is not
                            ' Tipo 8.
                            fralinea(1).Visible = False
                            fraTipoComando.Parent = fralinea(2)
                            fraTipoComando.Width = VB6.TwipsToPixelsX(1450)
                            'UpgradeWarning: Couldn't resolve default property of object LclLinea.UtenteCMD. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            optTipoComando(LclLinea.UtenteCMD).Checked = True
                            lblLinea.Item(13).Parent = fralinea(2)
                            lblLinea.Item(13).Top = VB6.TwipsToPixelsY(1300)
                            cmbUtenteChiave.Parent = fralinea(2)
                            cmbUtenteChiave.Top = VB6.TwipsToPixelsY(1250)
                            fralinea(2).Visible = True
                            ' Here OptChiave is read as bit flags, bit i for box i, e.g. 5 checks
                            ' boxes 0 and 2; in the fire family the same value is an option index.
                            For i = 0 To 6
                                'UpgradeWarning: Couldn't resolve default property of object chkoptlineachiave(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                chkoptlineachiave(i).CheckState = IIf((.OptChiave And 2 ^ i) = 2 ^ i, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                            Next i
                            'UpgradeWarning: Couldn't resolve default property of object chkoptlineachiave().CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            'UpgradeWarning: Couldn't resolve default property of object chkoptlineachiave().CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            If chkoptlineachiave(0).CheckState = System.Windows.Forms.CheckState.Checked Or chkoptlineachiave(1).CheckState = System.Windows.Forms.CheckState.Checked Then
                                ' Boxes 0 and 1 need a key user list and boxes 2 and 3 an output
                                ' list. A list whose boxes are all clear is disabled and emptied.
                                cmbUtenteChiave.Enabled = True
                                '30/01/2006
                                ImpostaUtenteChiave()
                            Else
                                cmbUtenteChiave.Enabled = False
                                'UpgradeWarning: Couldn't resolve default property of object cmbUtenteChiave.Clear. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                cmbUtenteChiave.Items.Clear()
                            End If
                            'UpgradeWarning: Couldn't resolve default property of object chkoptlineachiave().CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            'UpgradeWarning: Couldn't resolve default property of object chkoptlineachiave().CheckState. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            If chkoptlineachiave(2).CheckState = System.Windows.Forms.CheckState.Checked Or chkoptlineachiave(3).CheckState = System.Windows.Forms.CheckState.Checked Then
                                cmbUscitaChiave.Enabled = True
                                '30/01/2006
                                ImpostaUscitaCMD()
                            Else
                                cmbUscitaChiave.Enabled = False
                                'UpgradeWarning: Couldn't resolve default property of object cmbUscitaChiave.Clear. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                cmbUscitaChiave.Items.Clear()
                            End If
                            'UpgradeWarning: Couldn't resolve default property of object lblLinea().Caption. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            'UpgradeWarning: Couldn't resolve default property of object fmainform.IDLingua. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            'UpgradeWarning: Couldn't resolve default property of object fmainform.GetLocaleString(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            lblLinea.Item(14).Text = GetLocaleString(IDLingua, "str" & 1160) & " :"
                        Else
                            fralinea(1).Visible = True
                            fralinea(2).Visible = False
                        End If
                    End With
                End If
        End Select
    End Sub
#Region "Proprieta' Generate da Upgrade Assistant"
#End Region
End Class
