' Event handlers for the form's option-button arrays, plus the line-defaults reset, drag-and-drop
' extraction and tree-tab switching. Each option handler finds which button in its array fired
' with GetIndex, stores that index on the object being edited, and then updates the related
' controls. That object is LclLinea, LclUscita, LclAzione, LclCanale or LclUtente, or an output
' looked up in CentraleCorrente. Most handlers return at once until mInitialized is set and ignore
' the event raised by the button that is being unchecked. Several handlers branch on
' fmainform.FamigliaCentrale, so the same control can behave differently for CE64, DEFENDER and
' P500 panels.
#Region "Imports"
Imports System.Threading
Imports System.globalization
Imports System.Resources

Imports ProgrammerSicurezza.CEventoStorico
Imports System.Linq
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Imports Pelromex.Repository.HardWare
Imports Pelromex.Repository.PannelliTest
Imports Pelromex.Utils

Imports Pelromex

Imports Pelromex.P500
Imports Pelromex.CE64
#End Region

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form


    ' Indica l'oggetto Linea coinvolto
    Dim lclOptSens As Byte
    ''' <summary>
    ''' Tree node taken from the last drag data by ExtractDragDropDataToLocalObjects; it is cleared
    ''' together with ItemCorr, so at most one of the two holds the dragged item.
    ''' </summary>
    Dim lclSource As System.Windows.Forms.TreeNode

    ''' <summary>
    ''' When True, checking channel type 0 on a loaded panel launches the question thread in
    ''' optTipoCanale_CheckedChanged; any event from type option 0 after initialisation sets it back
    ''' to False.
    ''' </summary>
    Public isClicked As Boolean

#Region "OptSensibilita"
    ''' <summary>
    ''' Stores the chosen sensitivity mode on LclLinea and shows or hides the pulse, sensitivity and
    ''' integration controls for that mode. Mode 0 hides them all and enables balancing options
    ''' according to the line's input module. Modes 1 and 2 show them and load the pulse control
    ''' from the line.
    ''' </summary>
    Private Sub optSensibilità_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSensibilità.CheckedChanged
        If Not mInitialized Then Exit Sub
        If Not eventSender.Checked Then Exit Sub

        Dim Index As Short = optSensibilità.GetIndex(eventSender)


        Dim ModuloInput As CModuloInOut = Nothing
        Dim k As Short
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                ' lclOptSens is a form field, so the last chosen mode survives between events and
                ' is copied to the line each time.
                If optSensibilità(Index).Checked Then lclOptSens = Index
                LclLinea.OptSens = lclOptSens
                Select Case Index
                    Case 0
                        ResetToDefaultLinee.Visible = False
                        For k = 4 To 7
                            lblLinea(k).Visible = False
                        Next k
                        For k = 0 To 3
                            ' The line numbered one past NMAX_LINEE is handled apart from the
                            ' module check: only balancing options 0 and 1 are enabled for it.
                            If LclLinea.Numero = (Costanti.NMAX_LINEE + 1) Then
                                optBilanciamento(k).Enabled = IIf(k > 1, False, True)
                            Else
                                If Not CentraleCorrente Is Nothing Then
                                    ' The module key is "I" plus the module number padded to two
                                    ' digits, e.g. ModuloIngressi 3 gives "I03". With no panel
                                    ' loaded, ModuloInput stays Nothing and every balancing option
                                    ' is disabled.
                                    ModuloInput = CentraleCorrente.ModuliInput.Item("I" & VB6.Format(LclLinea.ModuloIngressi, "00"))
                                End If
                                If Not ModuloInput Is Nothing Then
                                    ' A module with two lines allows only balancing option 0; any
                                    ' other line count enables all four.
                                    If ModuloInput.NLinee = 2 Then
                                        optBilanciamento(k).Enabled = IIf(k = 0, True, False)
                                    Else
                                        optBilanciamento(k).Enabled = True
                                    End If
                                Else
                                    optBilanciamento(k).Enabled = False
                                End If

                            End If
                        Next k
                        UpDownLinea(0).Visible = False
                        UpDownLinea(5).Visible = False
                        UpDownLinea(1).Visible = False
                    Case 1
                        ' On a CE64 the sensitivity control steps by 4 once this mode has been
                        ' chosen.
                        UpDownLinea(5).Increment = 4
                        ResetToDefaultLinee.Visible = True
                        lblLinea(4).Visible = True
                        UpDownLinea(5).Visible = True
                        lblLinea(5).Visible = True
                        UpDownLinea(0).Visible = True
                        UpDownLinea(0).Value = LclLinea.Impulsi
                        lblLinea(6).Visible = True

                        lblLinea(7).Visible = True
                        UpDownLinea(1).Visible = True

                        For k = 0 To 3
                            If k = 0 Or k = 1 Then
                                optBilanciamento(k).Enabled = True
                            Else
                                optBilanciamento(k).Enabled = False
                            End If
                        Next k
                        ' Type 9 lines override the limit set by the loop above and get all four
                        ' balancing options.
                        If LclLinea.Tipo = 9 Then
                            For k = 0 To 3
                                optBilanciamento(k).Enabled = True
                            Next k
                        End If
                        ' Only balancing options 0 and 1 are reliably enabled in this mode, so a
                        ' stored TipoRFL of 2 or 3 is lowered to 1 before its button is checked,
                        ' e.g. TipoRFL 3 selects option 1.
                        If LclLinea.TipoRFL > 1 Then LclLinea.TipoRFL = 1
                        optBilanciamento(LclLinea.TipoRFL).Checked = True
                    Case 2
                        ResetToDefaultLinee.Visible = True
                        lblLinea(4).Visible = False
                        UpDownLinea(5).Visible = False
                        lblLinea(5).Visible = True
                        UpDownLinea(0).Visible = True
                        UpDownLinea(0).Value = LclLinea.Impulsi
                        lblLinea(6).Visible = True
                        lblLinea(7).Visible = True
                        UpDownLinea(1).Visible = True

                        For k = 0 To 3
                            If k = 0 Or k = 1 Then
                                optBilanciamento(k).Enabled = True
                            Else
                                optBilanciamento(k).Enabled = False
                            End If
                        Next k

                        If LclLinea.TipoRFL > 1 Then LclLinea.TipoRFL = 1
                        optBilanciamento(LclLinea.TipoRFL).Checked = True
                End Select
            ' DEFENDER mode 0 repeats the CE64 logic. Modes 1 and 2 only change visibility: they
            ' leave the balancing options and TipoRFL as they are and do not change the
            ' sensitivity increment.
            Case PanelFamily.DEFENDER
                If optSensibilità(index).Checked Then lclOptSens = index
                LclLinea.OptSens = lclOptSens
                Select Case index
                    Case 0
                        ResetToDefaultLinee.Visible = False
                        For k = 4 To 7
                            lblLinea(k).Visible = False
                        Next k
                        For k = 0 To 3
                            If LclLinea.Numero = (Costanti.NMAX_LINEE + 1) Then
                                optBilanciamento(k).Enabled = IIf(k > 1, False, True)
                            Else
                                If Not CentraleCorrente Is Nothing Then
                                    ModuloInput = CentraleCorrente.ModuliInput.Item("I" & VB6.Format(LclLinea.ModuloIngressi, "00"))
                                End If
                                If Not ModuloInput Is Nothing Then
                                    If ModuloInput.NLinee = 2 Then
                                        optBilanciamento(k).Enabled = IIf(k = 0, True, False)
                                    Else
                                        optBilanciamento(k).Enabled = True
                                    End If
                                Else
                                    optBilanciamento(k).Enabled = False
                                End If

                            End If
                        Next k
                        UpDownLinea(0).Visible = False
                        UpDownLinea(5).Visible = False
                        UpDownLinea(1).Visible = False
                    Case 1
                        ResetToDefaultLinee.Visible = True
                        lblLinea(4).Visible = True
                        UpDownLinea(5).Visible = True
                        lblLinea(5).Visible = True
                        UpDownLinea(0).Visible = True
                        UpDownLinea(0).Value = LclLinea.Impulsi
                        lblLinea(6).Visible = True
                        lblLinea(7).Visible = True
                        UpDownLinea(1).Visible = True

                    Case 2
                        ResetToDefaultLinee.Visible = True
                        lblLinea(4).Visible = False
                        UpDownLinea(5).Visible = False
                        lblLinea(5).Visible = True
                        UpDownLinea(0).Visible = True
                        UpDownLinea(0).Value = LclLinea.Impulsi
                        lblLinea(6).Visible = True
                        lblLinea(7).Visible = True
                        UpDownLinea(1).Visible = True


                End Select
        End Select
    End Sub

#End Region


#Region "optSicurezzaLed"
    ''' <summary>
    ''' Sets the security setting of the output that backs the selected keypad LED.
    ''' </summary>
    Private Sub optSicurezzaLed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSicurezzaLed.CheckedChanged
        If Not mInitialized Then Exit Sub
        If Not eventSender.Checked Then Exit Sub

        Dim Index As Short = optSicurezzaLed.GetIndex(eventSender)

        'Aggiorna le variabili di memoria
        Dim Uscita As CUscita = Nothing
        ' Keypad LED outputs come after the first NMAX_USCITE outputs, four per keypad number. For
        ' example, keypad 2 LED 1 uses key "U" followed by NMAX_USCITE + 9.
        If CentraleCorrente IsNot Nothing Then Uscita = CentraleCorrente.Uscite.Item("U" & VB6.Format(NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed, "00"))
        ' If the output is not in the collection, or no panel is loaded, nothing is stored.
        If optSicurezzaLed(Index).Checked And Not (Uscita Is Nothing) Then
            Uscita.Sicurezza = Index
        End If
    End Sub
#End Region

#Region "OptSicurezzaUscita"
    ''' <summary>
    ''' Stores the output's security setting and updates the output node's icon. The icon index
    ''' depends on whether the module is wireless and on the output's Tipo and Sicurezza.
    ''' </summary>
    Private Sub optSicurezzaUscita_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSicurezzaUscita.CheckedChanged
        If Not mInitialized Then Exit Sub
        If Not eventSender.Checked Then Exit Sub

        Dim Index As Short = OptSicurezzaUscita.GetIndex(eventSender)

        If optSicurezzaUscita(Index).Checked Then LclUscita.Sicurezza = Index
        Dim sicurezzaUscita As Short

        ' An output whose module number equals NMAX_MODULI_OUTPUT skips the module lookup and
        ' always uses the wired formula.
        If LclUscita.ModuloUscite <> NMAX_MODULI_OUTPUT Then
            Dim mOutput As CModuloInOut = LclUscita.Parent.ModuliOutput("O" & LclUscita.ModuloUscite.ToString("00"))
            ' Outputs on a wireless module always get icon 8, whatever their type or security.
            If mOutput.Wireless Then
                sicurezzaUscita = 8
            Else
                ' For type 2 the security setting is ignored, giving 2*2+9 = 13. Other types add
                ' Sicurezza, e.g. Tipo 1 with Sicurezza 1 gives 12 and Tipo 0 with Sicurezza 0
                ' gives 9.
                If LclUscita.Tipo = 2 Then
                    sicurezzaUscita = 2 * LclUscita.Tipo + 9
                Else
                    sicurezzaUscita = 2 * LclUscita.Tipo + LclUscita.Sicurezza + 9
                End If
            End If
        Else
            If LclUscita.Tipo = 2 Then
                sicurezzaUscita = 2 * LclUscita.Tipo + 9
            Else
                sicurezzaUscita = 2 * LclUscita.Tipo + LclUscita.Sicurezza + 9
            End If
        End If


        ' Both image indexes are set so the icon stays the same whether or not the node is
        ' selected.
        NodoCorrente.ImageIndex = sicurezzaUscita
        NodoCorrente.SelectedImageIndex = sicurezzaUscita
    End Sub
#End Region

#Region "OptStatoLed"
    ''' <summary>
    ''' Sets the state of the output that backs the selected keypad LED, found with the same key
    ''' formula as optSicurezzaLed. The button index maps inversely to Stato: button 0 stores 1 and
    ''' hides frames 7 and 8, button 1 stores 0 and shows them.
    ''' </summary>
    Private Sub optStatoLed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optStatoLed.CheckedChanged
        If Not mInitialized Then Exit Sub
        If Not eventSender.Checked Then Exit Sub

        Dim Index As Short = optStatoLed.GetIndex(eventSender)

        'Aggiorna le variabili di memoria
        Dim Uscita As CUscita = Nothing
        'condizione == 1 ->il led è sotto il controllo della SCS ->disabilito i controlli
        If CentraleCorrente IsNot Nothing Then Uscita = CentraleCorrente.Uscite.Item("U" & VB6.Format((NMAX_USCITE + LclTastiera.Numero * 4 + NumeroLed), "00"))
        If Uscita IsNot Nothing Then
            Select Case Index
                Case 0
                    If optStatoLed(Index).Checked Then
                        Uscita.Stato = 1
                        fraUscita(7).Visible = False
                        fraUscita(8).Visible = False

                    End If
                Case 1
                    If optStatoLed(Index).Checked Then
                        Uscita.Stato = 0
                        fraUscita(7).Visible = True
                        fraUscita(8).Visible = True


                    End If
            End Select
        End If
    End Sub
#End Region

#Region "OptStatoUscita"
    ''' <summary>
    ''' Stores the output state and updates the output frames and event tree according to the panel
    ''' family.
    ''' </summary>
    Private Sub optStatoUscita_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optStatoUscita.CheckedChanged
        If Not mInitialized Then Exit Sub
        If Not eventSender.Checked Then Exit Sub

        Dim Index As Short = OptStatoUscita.GetIndex(eventSender)

        'Aggiorna le variabili di memoria
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                If optStatoUscita(Index).Checked Then LclUscita.Stato = Index
                'condizione == 1 ->l'uscita è sotto il controllo della SCS ->disabilito i controlli
                If LclUscita.Stato = 1 Then
                    fraUscita(3).Visible = False
                    fraUscita(4).Visible = False

                    ' The ignore-partial-set box is unchecked before it is hidden, so a hidden
                    ' option cannot stay set.
                    chkIgnoraPartSet.CheckState = CheckState.Unchecked
                    chkIgnoraPartSet.Visible = False
                Else
                    fraUscita(3).Visible = True
                    fraUscita(4).Visible = True

                    chkIgnoraPartSet.Visible = True

                End If
                ' Both event routines run after Stato has been stored, so they see the new state.
                ' CE64 rebuilds the events on every check, DEFENDER only when the button is
                ' checked.
                InitTreeEventiUscita()
                ImpostaEventiUscita()

            Case PanelFamily.DEFENDER
                If optStatoUscita(Index).Checked Then
                    LclUscita.Stato = Index
                    InitTreeEventiUscita()
                    ImpostaEventiUscita()
                    ' DEFENDER frame visibility by state: 0 shows frames 9 and 10, 1 shows only
                    ' frame 9, any other state hides both.
                    Select Case Index
                        Case 0
                            If Not fraUscita(9).Visible Then fraUscita(9).Visible = True
                            If Not fraUscita(10).Visible Then fraUscita(10).Visible = True
                        Case 1
                            If Not fraUscita(9).Visible Then fraUscita(9).Visible = True
                            If fraUscita(10).Visible Then fraUscita(10).Visible = False

                        Case Else

                            If fraUscita(9).Visible Then fraUscita(9).Visible = False
                            If fraUscita(10).Visible Then fraUscita(10).Visible = False


                    End Select

                End If
        End Select
    End Sub
#End Region

#Region "OptTipoAzione"
    ''' <summary>
    ''' Stores the action type. Type 0 deletes the action node at once. Types 1 to 4 relabel the
    ''' parameter field, refill cmbAzioneCMD and select the entry that matches the action's
    ''' ParAzione.
    ''' </summary>
    Private Sub opttipoAzione_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTipoAzione.CheckedChanged
        If Not mInitialized Then Exit Sub
        If Not eventSender.Checked Then Exit Sub

        Dim Index As Short = optTipoAzione.GetIndex(eventSender)
        Dim SelectedCmbIndex As Short

        'Aggiorna le variabili di memoria
        If optTipoAzione(Index).Checked Then LclAzione.Tipo = Index

        lblAzione(5).Enabled = Not optTipoAzione(0).Checked
        ' The combo is disabled first and enabled again below only if the fill routine put items
        ' in it.
        cmbAzioneCMD.Enabled = False
        'Gestisce le opzioni nel combo
        Select Case Index
            Case 0
                ' The parent is captured before EliminaNodo removes the current node, so the
                ' selection can move to it afterwards. Exit Sub skips the combo handling.
                Cnodo = NodoCorrente.Parent
                LclAzione.EliminaNodo(trvwCentrale, NodoCorrente)
                AggiornaAzione(LclAzione)
                trvwCentrale.SelectedNode = Cnodo
                Exit Sub
            Case 1, 2
                ' The label text comes from the localized string resources for the current
                ' language, IDs 1289 and 1160.
                lblAzione(5).Text = GetLocaleString(modMain.IDLingua, "str" & CStr(1289))
                ImpostaUtenteAzione()
            Case 3, 4
                lblAzione(5).Text = GetLocaleString(modMain.IDLingua, "str" & CStr(1160))
                ImpostaUscitaAzione()
        End Select

        If cmbAzioneCMD.Items.Count > 0 Then
            cmbAzioneCMD.Enabled = Not optTipoAzione(0).Checked
            ' Selects the first item whose ItemData equals ParAzione; if none matches, the combo
            ' keeps its previous selection.
            For SelectedCmbIndex = 0 To cmbAzioneCMD.Items.Count - 1
                If VB6.GetItemData(cmbAzioneCMD, SelectedCmbIndex) = LclAzione.ParAzione Then
                    cmbAzioneCMD.SelectedIndex = SelectedCmbIndex
                    Exit For
                End If
            Next SelectedCmbIndex
        End If
    End Sub

    ''' <summary>
    ''' Sets the channel type. Unlike the other handlers it also runs for the button being
    ''' unchecked, so only the checked event with a loaded panel updates the data. The option-0
    ''' question thread and the isClicked reset are handled at the end.
    ''' </summary>
    Private Sub optTipoCanale_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTipoCanale.CheckedChanged
        If Not mInitialized Then Exit Sub
        Dim Index As Short = optTipoCanale.GetIndex(eventSender)


        If eventSender.Checked And (CentraleCorrente Is Nothing = False) Then

            Dim indiceitem As Byte

            Select Case fmainform.FamigliaCentrale
                Case PanelFamily.P500
                    If optTipoCanale(Index).Checked Then
                        LclCanale.Tipo = Index
                        ' Unless First is set, choosing a P500 channel type resets the channel
                        ' options to &HE9.
                        If Not First Then LclCanale.Opzioni = &HE9
                        ' Each channel owns one bit of CanaliADAttivi: channel n uses 2^(n-1), so
                        ' channel 3 uses 4 and channel 8 uses 128.
                        If LclCanale.Numero = 8 Then indiceitem = 128 Else indiceitem = 2 ^ (LclCanale.Numero - 1)
                        ' Type 0 sets the channel's bit and any other type clears it, e.g. 0x05
                        ' with channel 2 set to type 0 becomes 0x07.
                        If Index = 0 Then
                            CentraleCorrente.Dialler.CanaliADAttivi = CentraleCorrente.Dialler.CanaliADAttivi Or indiceitem
                        Else
                            CentraleCorrente.Dialler.CanaliADAttivi = CentraleCorrente.Dialler.CanaliADAttivi And Not indiceitem
                        End If
                    End If
                    RiempiCampi(Strings.Left(NodoCorrente.Name, 1), FunzioneProgrammazione.EVENTI)
                Case PanelFamily.CE64, PanelFamily.DEFENDER

                    ' CE64 and DEFENDER only store the type and refill the fields when it really
                    ' changes; P500 refills them on every check.
                    If Index <> LclCanale.Tipo Then
                        LclCanale.Tipo = Index
                        RiempiCampi(Strings.Left(NodoCorrente.Name, 1), FunzioneProgrammazione.EVENTI)
                    End If
            End Select
            ' The channel-type tab page follows the selected button index.
            TabControlChannelType.SelectedIndex = Index

        End If
        ' The question runs on a separate thread, so this handler returns without waiting for it;
        ' methodDelegate is set before the thread starts.
        If ((CentraleCorrente IsNot Nothing) And eventSender.Checked) AndAlso (Index = 0 And isClicked) Then
            methodDelegate = New changeState(AddressOf changeStateMethod)
            tr = New Thread(AddressOf advanceQuestion)
            tr.Start()
        End If
        If Index = 0 Then isClicked = False

    End Sub
    ''' <summary>
    ''' Entry point of the thread started in optTipoCanale_CheckedChanged; each call builds a new
    ''' Question bound to this form.
    ''' </summary>
    Sub advanceQuestion()
        Dim domanda As Question
        domanda = New Question(Me)
        domanda.launchQuestion()
    End Sub
    ''' <summary>
    ''' Unlike advanceQuestion, this reuses the existing Myquestion instance and runs on the
    ''' caller's thread.
    ''' </summary>
    Sub azzeraEventi()
        Myquestion.launchQuestion()
    End Sub

    ''' <summary>
    ''' The chosen command-user option index is stored on the current line as UtenteCMD.
    ''' </summary>
    Private Sub optTipoComando_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTipoComando.CheckedChanged
        If Not mInitialized Then Exit Sub
        If Not eventSender.Checked Then Exit Sub

        Dim Index As Short = optTipoComando.GetIndex(eventSender)

        'Aggiorna le variabili di memoria
        If optTipoComando(Index).Checked Then LclLinea.UtenteCMD = Index
    End Sub

#End Region

#Region "OptTipoUtente"
    ''' <summary>
    ''' Stores the user type. Type 3 forces the enabled box off and locks it; type 2 reloads it from
    ''' the user's Abilitato value and unlocks it. Types 0 and 1 leave the box unchanged.
    ''' </summary>
    Private Sub optTipoUtente_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTipoUtente.CheckedChanged
        If Not mInitialized Then Exit Sub
        If Not eventSender.Checked Then Exit Sub

        Dim Index As Short = optTipoUtente.GetIndex(eventSender)

        'Aggiorna le variabili di memoria
        If optTipoUtente(Index).Checked Then LclUtente.Tipo = Index

        If Index = 3 Then
            chkUtenteAbilitato.CheckState = CheckState.Unchecked
            chkUtenteAbilitato.Enabled = False
        ElseIf Index = 2 Then
            chkUtenteAbilitato.CheckState = LclUtente.Abilitato
            chkUtenteAbilitato.Enabled = True
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Restores the default sensitivity, pulse and integration values for the current line. Panel
    ''' families other than CE64 and DEFENDER are left unchanged.
    ''' </summary>
    Private Sub ResetToDefaultLinee_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ResetToDefaultLinee.Click
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                ' The CE64 defaults are sensitivity 40, integration time 30, and 5 or 8 pulses
                ' depending on the sensitivity mode. In mode 0 the pulse count is left unchanged.
                ' Each value is stored on the line before its control is set.
                LclLinea.Sensibilità = 40
                UpDownLinea(5).Value = LclLinea.Sensibilità
                If optSensibilità(1).Checked Then
                    LclLinea.Impulsi = 5
                ElseIf optSensibilità(2).Checked Then
                    LclLinea.Impulsi = 8
                End If
                UpDownLinea(0).Value = LclLinea.Impulsi
                LclLinea.TempoIntegrazione = 30
                UpDownLinea(1).Value = LclLinea.TempoIntegrazione
            Case PanelFamily.DEFENDER
                ' The DEFENDER defaults are sensitivity 10, 5 pulses and integration time 10, whatever
                ' the mode.
                LclLinea.Sensibilità = 10
                UpDownLinea(5).Value = LclLinea.Sensibilità
                LclLinea.Impulsi = 5
                UpDownLinea(0).Value = LclLinea.Impulsi
                LclLinea.TempoIntegrazione = 10
                UpDownLinea(1).Value = LclLinea.TempoIntegrazione

        End Select


    End Sub


    ''' <summary>
    ''' Both locals are cleared first, so data from an earlier drag cannot remain. If the drag holds
    ''' both kinds of item, the list view item is taken. Auto-conversion is off, so only data stored
    ''' as exactly these types is accepted.
    ''' </summary>
    Private Sub ExtractDragDropDataToLocalObjects(ByVal e As System.Windows.Forms.DragEventArgs)
        ItemCorr = Nothing
        lclSource = Nothing

        If e.Data.GetDataPresent(GetType(System.Windows.Forms.ListViewItem).ToString, False) Then
            ItemCorr = e.Data.GetData(GetType(System.Windows.Forms.ListViewItem))
        ElseIf e.Data.GetDataPresent(GetType(System.Windows.Forms.TreeNode).ToString, False) Then
            lclSource = e.Data.GetData(GetType(System.Windows.Forms.TreeNode))
        End If


    End Sub

    ''' <summary>
    ''' When the user switches tree tabs, the newly shown tree is rebuilt and reselects the node
    ''' that was selected in it. Tabs other than the panel and hardware tabs only refresh the
    ''' sub-node list.
    ''' </summary>
    Private Sub TabControlTrees_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlTrees.SelectedIndexChanged
        Dim nomeItemSelezionato As String = ""
        If Object.ReferenceEquals(TabControlTrees.SelectedTab, TabPageCentale) Then
            ' The selected node's name is read before the tree is rebuilt, so the Init routine can
            ' reselect it; an empty name is used when nothing was selected.
            If Not trvwCentrale.SelectedNode Is Nothing Then nomeItemSelezionato = trvwCentrale.SelectedNode.Name
            SetCurrentTreeNode(trvwCentrale.SelectedNode)
            InitTreeCentrale(nomeItemSelezionato)
        ElseIf Object.ReferenceEquals(TabControlTrees.SelectedTab, TabPageHardware) Then
            If Not trvwHardWare.SelectedNode Is Nothing Then nomeItemSelezionato = trvwHardWare.SelectedNode.Name
            SetCurrentTreeNode(trvwHardWare.SelectedNode)
            InitTreeHardWare(nomeItemSelezionato)


        End If
        ' Runs for every tab change, after any tree rebuild, so the sub-node list reflects the
        ' current node.
        InitListaSottoNodi()
    End Sub

End Class
