' Event handlers for the document form's check boxes and one combo box, each copying a control's
' state into the working copy of the selected panel item: dialler, line, channel, user, partition,
' output, area or the panel itself. Every handler returns at once until mInitialized is set, and
' most also return while First is True, so controls can be filled from data without writing back.
' Handlers for control arrays turn the sender into an index and usually map it to one bit, setting
' it on check and clearing it on uncheck. Several handlers also enable, disable or uncheck related
' controls; unchecking from code raises that control's own handler in turn, which keeps the stored
' bits in step.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Writes dialler option bits. Compact panels keep the bits in LclDialler bytes 1, 2 and 3;
    ''' Advanced panels also use LclProgOr.
    ''' </summary>
    Private Sub chkOptDialler_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkOptDialler.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If

        ' GetIndex gives the sender's position in the chkOptDialler control array, and every case
        ' below keys on that position.
        Dim Index As Short = chkOptDialler.GetIndex(eventSender)
        Dim c As Byte
        Select Case fmainform.FamigliaCentrale

            Case Pelromex.Utils.PanelFamily.Compact
                If First Then Exit Sub
                '''''''''''''''''''''''''''''''''''
                ' ------ OPZDIALLER (2) -------- '
                '''''''''''''''''''''''''''''''''''
                Select Case Index
                    Case 0, 1, 2, 3, 4, 5, 6, 7
                        ' Indexes 0 to 7 map to bits 0 to 7 of dialler byte 2. For example, index
                        ' 3 gives c = 2^3 = 8, and index 7 is written as &H80, the same 128.
                        If Index = 7 Then c = &H80 Else c = 2 ^ Index
                        ' LclDialler is taken from the current panel only here, on the first
                        ' change to options 0 to 7; the other cases assume it is already set.
                        If (LclDialler Is Nothing And Not CentraleCorrente Is Nothing) Then
                            LclDialler = CentraleCorrente.Dialler
                        End If
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            ' Options 5 and 11 exclude each other: checking either one disables
                            ' the other, and unchecking it enables the other again.
                            If Index = 5 Then chkOptDialler(11).Enabled = False
                            LclDialler(2) = LclDialler(2) Or c
                        Else
                            LclDialler(2) = LclDialler(2) And Not c
                            If Index = 5 Then chkOptDialler(11).Enabled = True
                        End If
                    Case 8, 9, 10
                        ' Indexes 8 to 10 map to bits 0 to 2 of dialler byte 1. For example, index
                        ' 9 gives c = 2^(9-8) = 2.
                        c = 2 ^ (Index - 8)
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler(1) = LclDialler(1) Or c
                            ' Option 9 is usable only while option 10 is checked. Checking 9 locks
                            ' 10, and unchecking 10 disables and unchecks 9.
                            If Index = 9 Then chkOptDialler(10).Enabled = False
                            If Index = 10 Then chkOptDialler(9).Enabled = True
                        Else
                            LclDialler(1) = LclDialler(1) And Not c
                            If Index = 9 Then chkOptDialler(10).Enabled = True
                            If Index = 10 Then
                                chkOptDialler(9).Enabled = False
                                ' Unchecking option 9 from code raises this handler again with
                                ' index 9. That call clears bit 1 of byte 1 and enables option 10
                                ' again.
                                chkOptDialler(9).CheckState = CheckState.Unchecked
                            End If
                        End If
                    Case 11
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            ' Option 11 is bit 3 of dialler byte 3. &HF7 in the Else branch is the
                            ' complement of &H8 within a byte, so it clears only that bit.
                            LclDialler(3) = LclDialler(3) Or &H8S
                            chkOptDialler(5).Enabled = False
                        Else
                            chkOptDialler(5).Enabled = True
                            LclDialler(3) = LclDialler(3) And &HF7S
                        End If
                End Select

            Case Pelromex.Utils.PanelFamily.Advanced
                '''''''''''''''''''''''''''''''''''
                ' ------ OPZDIALLER (2) -------- '
                '''''''''''''''''''''''''''''''''''
                If First Then Exit Sub
                Select Case Index
                    Case 0, 1
                        ' On Advanced panels, options 0 and 1 go to bits 0 and 1 of
                        ' LclProgOr.Opzioni rather than to the dialler bytes.
                        c = 2 ^ Index
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclProgOr.Opzioni = LclProgOr.Opzioni Or c
                        Else
                            LclProgOr.Opzioni = LclProgOr.Opzioni And Not c
                        End If
                    Case 2, 3, 4
                        ' Options 2 to 5 keep their own bit number in dialler byte 2. For example,
                        ' index 4 gives mask 16.
                        c = 2 ^ Index
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler(2) = LclDialler(2) Or c
                        Else
                            LclDialler(2) = LclDialler(2) And Not c
                        End If
                    Case 5
                        c = 2 ^ Index
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler(2) = LclDialler(2) Or c
                        Else
                            LclDialler(2) = LclDialler(2) And Not c
                        End If                      '+++ Attivo il CallBack

                        ' Option 2 is enabled only while option 5 is checked. The text box and its
                        ' label depend on option 5 or option 7, so both the case 5 and case 7
                        ' branches recompute them from the two current check states.
                        chkOptDialler(2).Enabled = IIf(chkOptDialler(5).CheckState = CheckState.Checked, True, False)
                        txtOptDialler.Enabled = IIf(chkOptDialler(5).CheckState = CheckState.Checked Or chkOptDialler(7).CheckState = CheckState.Checked, True, False)
                        lblOptDialler(0).Enabled = IIf(chkOptDialler(5).CheckState = CheckState.Checked Or chkOptDialler(7).CheckState = CheckState.Checked, True, False)

                    Case 7 'Supervisione Modulo seriale
                        ' Option 7 is bit 7 (&H80) of dialler byte 2, the same mapping Compact
                        ' panels use.
                        c = &H80S
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler(2) = LclDialler(2) Or c           '+++ Attivo il CallBack

                        Else
                            LclDialler(2) = LclDialler(2) And Not c
                        End If
                        txtOptDialler.Enabled = IIf(chkOptDialler(5).CheckState = CheckState.Checked Or chkOptDialler(7).CheckState = CheckState.Checked, True, False)
                        lblOptDialler(0).Enabled = IIf(chkOptDialler(5).CheckState = CheckState.Checked Or chkOptDialler(7).CheckState = CheckState.Checked, True, False)


                    Case 8 'AbilitaRitardo
                        ' On Advanced panels, option 8 is bit 0 of dialler byte 1, and options 9
                        ' and 10 are bits 1 and 2.
                        c = 2 ^ (Index - 8)
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler(1) = LclDialler(1) Or c
                        Else
                            LclDialler(1) = LclDialler(1) And Not c
                        End If
                    Case 9, 10
                        c = 2 ^ (Index - 8)
                        If chkOptDialler(Index).CheckState = CheckState.Checked Then
                            LclDialler(1) = LclDialler(1) Or c
                            ' This is the same 9/10 dependency as on Compact panels. Unchecking 10
                            ' from code re-enters the handler for 9, which clears bit 1.
                            If Index = 9 Then
                                chkOptDialler(10).Enabled = False
                            Else
                                chkOptDialler(9).Enabled = True
                            End If
                        Else
                            LclDialler(1) = LclDialler(1) And Not c
                            If Index = 9 Then
                                chkOptDialler(10).Enabled = True
                            Else
                                chkOptDialler(9).Enabled = False
                                chkOptDialler(9).CheckState = CheckState.Unchecked
                            End If
                        End If
                    Case 13 'Sincronizza ora
                        ' Option 13 sets a Boolean on LclProgOr instead of a bit.
                        LclProgOr.SincronizzaOra = IIf(chkOptDialler(Index).CheckState = CheckState.Checked, True, False)
                End Select
        End Select

    End Sub
	
	
    ''' <summary>
    ''' Keeps LclLinea.OptChiave in step with its check boxes, one bit per index. It then rebuilds
    ''' the two dependent combo boxes from the current states of all four boxes, whichever one
    ''' changed.
    ''' </summary>
    Private Sub chkoptlineachiave_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkoptlineachiave.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If

        Dim Index As Short = chkoptlineachiave.GetIndex(eventSender)
        If chkoptlineachiave(Index).CheckState = CheckState.Checked Then
            ' Under Option Strict Off, 2 ^ Index is a Double that is converted to an integer mask.
            ' For example, index 2 sets bit 2 (value 4).
            LclLinea.OptChiave = LclLinea.OptChiave Or (2 ^ Index)
        Else
            LclLinea.OptChiave = LclLinea.OptChiave And Not (2 ^ Index)
        End If
        ' Options 0 or 1 need a user: the combo is enabled and refilled by ImpostaUtenteChiave.
        ' When both are off, the combo is disabled and emptied.
        If chkoptlineachiave(0).CheckState = CheckState.Checked Or chkoptlineachiave(1).CheckState = CheckState.Checked Then
            cmbUtenteChiave.Enabled = True
            ImpostaUtenteChiave()
        Else
            cmbUtenteChiave.Enabled = False
            cmbUtenteChiave.Items.Clear()
        End If
        ' Options 2 or 3 need an output: the combo is enabled and refilled by ImpostaUscitaCMD, or
        ' disabled and emptied when both are off.
        If chkoptlineachiave(2).CheckState = CheckState.Checked Or chkoptlineachiave(3).CheckState = CheckState.Checked Then
            cmbUscitaChiave.Enabled = True
            ImpostaUscitaCMD()
        Else
            cmbUscitaChiave.Enabled = False
            cmbUscitaChiave.Items.Clear()
        End If
    End Sub
	
    Private Sub chkoptSMS_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkoptSMS.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If

        ' The SMS option is bit 4 (&H10) of LclCanale.Opzioni. &HEF is its complement within a
        ' byte, so unchecking clears only that bit.
        If chkoptSMS.CheckState = CheckState.Checked Then
            LclCanale.Opzioni = LclCanale.Opzioni Or &H10S
        Else
            LclCanale.Opzioni = LclCanale.Opzioni And &HEFS
        End If
    End Sub
	
    ''' <summary>
    ''' Applies phone and SIM options. Only option 0 changes a bit. Options 1 and 2 mostly enable
    ''' controls and seed default values.
    ''' </summary>
    Private Sub chkOptTelefono_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkOptTelefono.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If

        Dim Index As Short = chkOptTelefono.GetIndex(eventSender)
        ' AnnoMin is the base year for the default SIM expiry shown in the date picker.
        Dim AnnoMin As Short = 2008
        If chkOptTelefono(Index).CheckState = CheckState.Checked Then
            Select Case Index
                Case 0 '## 00 Telefono Satellitare
                    LclDialler(2) = LclDialler(2) Or &H10S
                Case 1 '## 01 SIM scadenza presente 
                    dtpScadenzaSIM.Enabled = True
                    ' A SIM expiry is seeded only when the day or month is still zero. The picker
                    ' shows 1 January of AnnoMin + 1 (2009), while the stored day, month and year
                    ' fields are each set to 1.
                    If LclDialler.GiornoSIM = 0 Or LclDialler.MeseSIM = 0 Then
                        dtpScadenzaSIM.Value = New Date(AnnoMin + 1, 1, 1)
                        LclDialler.GiornoSIM = 1
                        LclDialler.MeseSIM = 1
                        LclDialler.AnnoSIM = 1
                    End If
                Case 2 '## 02 Credito Soglia Credito SIM
                    lblCreditoSIM(0).Enabled = True : lblCreditoSIM(1).Enabled = True : txtCreditoSIM.Enabled = True
                    ' When the stored threshold is zero, the text box gets 5. This handler writes
                    ' only the text box; SogliaSIM itself is not assigned here.
                    If LclDialler.SogliaSIM = 0 Then
                        txtCreditoSIM.Text = 5 'Valore Abilitazione
                    End If
            End Select
        Else
            Select Case Index
                Case 0 '## 00 Telefono Satellitare
                    LclDialler(2) = LclDialler(2) And Not &H10S
                Case 1 '## 01 SIM scadenza presente 
                    dtpScadenzaSIM.Enabled = False
                    ' Turning the expiry off zeroes the day and month, stores &HF8 as the year,
                    ' and resets the picker to the same default date used when it is turned on.
                    LclDialler.GiornoSIM = 0
                    dtpScadenzaSIM.Value = New Date(AnnoMin + 1, 1, 1)
                    LclDialler.MeseSIM = 0
                    LclDialler.AnnoSIM = &HF8S
                Case 2 '## 02 SIM credito soglia
                    lblCreditoSIM(0).Enabled = False : lblCreditoSIM(1).Enabled = False : txtCreditoSIM.Enabled = False
                    ' The credit text box is reset to 0 and disabled along with its labels.
                    txtCreditoSIM.Text = 0
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Maps each telemanagement option to a fixed bit of LclDialler.OpzioniArea. Index and bit do
    ''' not follow each other: 0 is &amp;H4, 1 is &amp;H80, 2 is &amp;H800, 3 is &amp;H1, 4 is
    ''' &amp;H2, 5 is &amp;H20 and 6 is &amp;H40.
    ''' </summary>
    Private Sub chkOptTelegest_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkOptTelegest.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If

        Dim Index As Short = chkOptTelegest.GetIndex(eventSender)
        Select Case Index
            Case 0 '## 00 Aree Telegestite
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea Or &H4S
                Else
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea And Not &H4S
                End If
            Case 1 '## 01 Sblocco Cassa
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea Or &H80S
                Else
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea And Not &H80S
                End If
                ' Option 1 enables option 2 and its text box and label. Disabling them leaves
                ' option 2's check and its &H800 bit as they are.
                chkOptTelegest(2).Enabled = IIf(chkOptTelegest(Index).CheckState = CheckState.Checked, True, False)
                txtOptTelegest(0).Enabled = IIf(chkOptTelegest(Index).CheckState = CheckState.Checked, True, False)
                lblOptTelegest(1).Enabled = IIf(chkOptTelegest(Index).CheckState = CheckState.Checked, True, False)
            Case 2 '## 02 Inibisci acquisizione Connessioni
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea Or &H800S
                Else
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea And Not &H800S
                End If
            Case 3 '## 03 Chiamata Guasti di Rete Utente
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea Or &H1S
                Else
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea And Not &H1S
                End If
                ' Option 3 enables its text box, its label and option 4. Unchecking 3 also
                ' unchecks 4, which re-enters this handler with index 4 and clears bit &H2.
                txtOptTelegest(2).Enabled = IIf(chkOptTelegest(3).CheckState = CheckState.Checked, True, False)
                lblOptTelegest(4).Enabled = IIf(chkOptTelegest(3).CheckState = CheckState.Checked, True, False)
                chkOptTelegest(4).Enabled = IIf(chkOptTelegest(3).CheckState = CheckState.Checked, True, False)
                If chkOptTelegest(3).CheckState = CheckState.Unchecked Then
                    chkOptTelegest(4).CheckState = CheckState.Unchecked
                End If
            Case 4 '## 04 Ripristini rete utente
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea Or &H2S
                Else
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea And Not &H2S
                End If
            Case 5
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea Or &H20S
                Else
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea And Not &H20S
                End If
            Case 6 '## 06 Disabilita codice facility
                If chkOptTelegest(Index).CheckState = CheckState.Checked Then
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea Or &H40S
                Else
                    LclDialler.OpzioniArea = LclDialler.OpzioniArea And Not &H40S
                End If
        End Select

    End Sub
	
	
    ''' <summary>
    ''' CByte of CheckState stores 0 for unchecked and 1 for checked. CE64 panels handle only the
    ''' first three options.
    ''' </summary>
    Private Sub chkOptUtente_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkoptUtente.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If

        ' The CE64 and DEFENDER branches both finish by calling ImpostaOpzioniUtente, so it runs
        ' after the stored value has changed.
        Dim Index As Short = chkoptUtente.GetIndex(eventSender)
        ' A DEFENDER's user partitions read bit 2 of MaskAttivazioni (InitUtentePartizioni), as
        ' options 8 and 10 set it here; a CE64's options are the first three.
        Select Case fmainform.FamigliaCentrale


            Case Pelromex.Utils.PanelFamily.CE64
                If First Then Exit Sub
                '''''''''''''''''''''''''''''''''''
                ' ------ OPZUTENTE (14) -------- '
                '''''''''''''''''''''''''''''''''''

                Select Case Index
                    Case 0 '## 02 Opzione Festivi
                        LclUtente.Festivi = CByte(chkoptUtente(Index).CheckState)
                    Case 1 '## 02 Opzione Validità
                        LclUtente.Validità = CByte(chkoptUtente(Index).CheckState)
                    Case 2 '## 02 Opzione Durata
                        LclUtente.Scadenza = CByte(chkoptUtente(Index).CheckState)
                End Select
                ImpostaOpzioniUtente()

            Case Pelromex.Utils.PanelFamily.DEFENDER

                '''''''''''''''''''''''''''''''''''
                ' ------ OPZUTENTE (14) -------- '
                '''''''''''''''''''''''''''''''''''
                If First Then Exit Sub
                Select Case Index
                    Case 0 '## 02 Opzione Festivi
                        LclUtente.Festivi = CByte(chkoptUtente(Index).CheckState)
                    Case 1 '## 02 Opzione Validità
                        LclUtente.Validità = CByte(chkoptUtente(Index).CheckState)
                    Case 2 '## 02 Opzione Durata
                        LclUtente.Scadenza = CByte(chkoptUtente(Index).CheckState)
                    ' Options 3, 4 and 5 each store the check state as a whole byte field, like
                    ' options 0 to 2.
                    Case 3 '## 03 Opzione Ritarda Evento (Lampeggio)
                        LclUtente.Ritardare = CByte(chkoptUtente(Index).CheckState)
                    Case 4 '## 04 Opzione UsciteManuali
                        LclUtente.UsciteManuali = CByte(chkoptUtente(Index).CheckState)
                    Case 5 '## 05 Opzione Ascolto Remoto 
                        LclUtente.AscoltoRemoto = CByte(chkoptUtente(Index).CheckState)
                    Case 6 '## 06 Opzione Reset Memoria
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            ' Options 6, 11, 12 and 13 share LclUtente.ResettaEventi as bits 0 to
                            ' 3 (&H1, &H2, &H4, &H8).
                            LclUtente.ResettaEventi = LclUtente.ResettaEventi Or &H1S
                        Else
                            LclUtente.ResettaEventi = LclUtente.ResettaEventi And Not &H1S
                        End If
                    Case 7 '## 07 Visualizza incendi   e mascheramento attivazioni Incendio
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            ' Option 7 is bit 0 and option 8 is bit 1 (&H2) of MaskAttivazioni.
                            ' Only option 8 refreshes the partition list afterwards.
                            LclUtente.MaskAttivazioni = LclUtente.MaskAttivazioni Or &H1S
                        Else
                            LclUtente.MaskAttivazioni = LclUtente.MaskAttivazioni And Not &H1S
                        End If
                    Case 8 '## 08 Attivazioni Incasso
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.MaskAttivazioni = LclUtente.MaskAttivazioni Or &H2S
                        Else
                            LclUtente.MaskAttivazioni = LclUtente.MaskAttivazioni And Not &H2S
                        End If
                        InitUtentePartizioni()
                    Case 9 '## 09 Visualizza incendi   e mascheramento Disattivazioni Incendio
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            ' Options 9 and 10 mirror 7 and 8 on MaskDisattivazioni. Option 10,
                            ' the &H2 bit, refreshes the partition list again.
                            LclUtente.MaskDisattivazioni = LclUtente.MaskDisattivazioni Or &H1S
                        Else
                            LclUtente.MaskDisattivazioni = LclUtente.MaskDisattivazioni And Not &H1S
                        End If
                    Case 10 '## 10 Disattivazioni Incasso
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.MaskDisattivazioni = LclUtente.MaskDisattivazioni Or &H2S
                        Else
                            LclUtente.MaskDisattivazioni = LclUtente.MaskDisattivazioni And Not &H2S
                        End If
                        InitUtentePartizioni()
                    Case 11 '## 11 Reset Incasso
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.ResettaEventi = LclUtente.ResettaEventi Or &H2S
                        Else
                            LclUtente.ResettaEventi = LclUtente.ResettaEventi And Not &H2S
                        End If
                    Case 12 '## 12 Reset in servizio
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.ResettaEventi = LclUtente.ResettaEventi Or &H4S
                        Else
                            LclUtente.ResettaEventi = LclUtente.ResettaEventi And Not &H4S
                        End If
                    Case 13 '## 13 Eventi di Area
                        If chkoptUtente(Index).CheckState = CheckState.Checked Then
                            LclUtente.ResettaEventi = LclUtente.ResettaEventi Or &H8S
                        Else
                            LclUtente.ResettaEventi = LclUtente.ResettaEventi And Not &H8S
                        End If
                End Select
                ImpostaOpzioniUtente()
        End Select


    End Sub
	
    ''' <summary>
    ''' Sets one bit of LclLinea.Opzioni per line option, the same way on CE64 and DEFENDER panels.
    ''' Only DEFENDER also drives the confirmation frame from option 5.
    ''' </summary>
    Private Sub chkOpzioniLinea_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkOpzioniLinea.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If
        Dim Index As Short = chkOpzioniLinea.GetIndex(eventSender)
        Dim cl As UShort
        ' A DEFENDER's line page (fDomotico in RiempiCampiLinea) shows option 5 and the
        ' confirmation frame it enables here; a CE64's the options alone.
        Select Case fmainform.FamigliaCentrale

            Case Pelromex.Utils.PanelFamily.CE64
                If First Then Exit Sub
                '''''''''''''''''''''''''''''''''''
                ' ------- OPZLINEA (0) --------- '
                '''''''''''''''''''''''''''''''''''
                cl = 2 ^ Index
                ' Index 15 gives the top bit, &H8000 = 32768, the same value as 2^15. Because cl
                ' is a UShort, Not cl clears only that bit in the Else branch.
                If Index = 15 Then cl = &H8000
                If (chkOpzioniLinea(Index).CheckState = CheckState.Checked) Then
                    LclLinea.Opzioni = LclLinea.Opzioni Or cl
                Else
                    LclLinea.Opzioni = LclLinea.Opzioni And (Not (cl))
                End If

            Case Pelromex.Utils.PanelFamily.DEFENDER

                '''''''''''''''''''''''''''''''''''
                ' ------- OPZLINEA (0) --------- '
                '''''''''''''''''''''''''''''''''''
                If First Then Exit Sub
                cl = 2 ^ Index
                If Index = 15 Then cl = &H8000
                If (chkOpzioniLinea(Index).CheckState = CheckState.Checked) Then
                    LclLinea.Opzioni = LclLinea.Opzioni Or cl
                Else
                    LclLinea.Opzioni = LclLinea.Opzioni And (Not (cl))
                End If
                If Index = 5 Then        '+++++ Piasttra allarmi rilevata, Abilito associazione blocratore
                    If (chkOpzioniLinea(Index).CheckState = CheckState.Checked) Then
                        fralinea(3).Enabled = True
                        lblNumMax(1).Enabled = True
                        lblNumMax(2).Enabled = True
                        lblNumMax(3).Enabled = True
                        UpDownNumMax(1).Enabled = True
                        ' When enabled, the first spinner is limited to 1 to 4 and the second to a
                        ' maximum of 253. Disabling the frame leaves these limits and the current
                        ' values unchanged.
                        UpDownNumMax(1).Maximum = 4
                        UpDownNumMax(1).Minimum = 1
                        UpDownNumMax(2).Enabled = True
                        UpDownNumMax(2).Maximum = 253
                    Else
                        fralinea(3).Enabled = False
                        lblNumMax(1).Enabled = False
                        lblNumMax(2).Enabled = False
                        lblNumMax(3).Enabled = False
                        UpDownNumMax(1).Enabled = False
                        UpDownNumMax(2).Enabled = False
                    End If
                End If
        End Select
    End Sub
	
    ''' <summary>
    ''' Sets one bit of LclPartizione.OptPart per option. Options 0 and 1 exclude each other through
    ''' Enabled: checking one disables the other until it is unchecked.
    ''' </summary>
    Private Sub chkParOpz_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkParOpz.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If

        Dim Index As Short = chkParOpz.GetIndex(eventSender)
        If chkParOpz(Index).CheckState = CheckState.Checked Then
            LclPartizione.OptPart = LclPartizione.OptPart Or (2 ^ Index)
            If Index = 0 Then chkParOpz(1).Enabled = False
            If Index = 1 Then chkParOpz(0).Enabled = False
        Else
            LclPartizione.OptPart = LclPartizione.OptPart And Not (2 ^ Index)
            If Index = 0 Then chkParOpz(1).Enabled = True
            If Index = 1 Then chkParOpz(0).Enabled = True
        End If
    End Sub
	
	
    ''' <summary>
    ''' Toggles bit 0 of the panel's SchedaRTC value. Then, even when there is no current panel, it
    ''' rebuilds the tree so the node list reflects the change.
    ''' </summary>
    Private Sub chkRTC_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkRTC.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If

        If Not CentraleCorrente Is Nothing Then
            If chkRTC.CheckState = CheckState.Checked Then
                CentraleCorrente.SchedaRTC = CentraleCorrente.SchedaRTC Or &H1S
            Else
                CentraleCorrente.SchedaRTC = CentraleCorrente.SchedaRTC And Not &H1S
            End If
        End If
        InitTreeCentrale("")
        ' After the rebuild, selection moves to the first child of whichever node is then
        ' selected.
        trvwCentrale.SelectedNode = trvwCentrale.SelectedNode.FirstNode
    End Sub

    ''' <summary>
    ''' Marks or unmarks this connection as the security number of the dialler on the connection's
    ''' external module. The module is found by LclConnessione.ModuloEsterno and cast to CCTBUS.
    ''' </summary>
    Private Sub chkRubrica_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkRubrica.CheckStateChanged

        If Not mInitialized Then
            Exit Sub
        End If

        Dim MyDialler As CDialler = Nothing
        If Not CentraleCorrente Is Nothing Then
            Dim PMPE As CModuloEsterno = CentraleCorrente.GetMPE(LclConnessione.ModuloEsterno)
            If Not PMPE Is Nothing Then
                MyDialler = CType(PMPE, CCTBUS).Dialler
            End If
        End If
        If Not MyDialler Is Nothing Then
            If chkRubrica.CheckState = CheckState.Checked Then
                ' The number is stored as a one-character string holding Numero - 1. For example,
                ' connection 3 is stored as Chr(2).
                MyDialler.NumeroSicurezza = Chr(LclConnessione.Numero - 1)
            Else
                ' Unchecking clears the mark only if it points at this connection. For example,
                ' Numero 3 with Asc = 2 matches and is replaced by Chr(&HFF), while a mark for
                ' another connection is left alone.
                If LclConnessione.Numero = Asc(MyDialler.NumeroSicurezza) + 1 Then MyDialler.NumeroSicurezza = Chr(&HFFS)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets one sound bit per keypad option. The bits always go to area "A01", since VB6.Format(1,
    ''' "00") gives "01", whatever area is being shown.
    ''' </summary>
    Private Sub chkTastieraSuoni_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkTastieraSuoni.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If


        Dim Index As Short = chkTastieraSuoni.GetIndex(eventSender)
        Dim MyArea As CArea = Nothing
        If Not CentraleCorrente Is Nothing Then
            MyArea = CentraleCorrente.Aree.Item("A" & VB6.Format(1, "00")) '1/07/2005 Gestione definizione Tastiere in BlackList codice identificativo tastiere nella Aree di appartenza
        End If
        If Not MyArea Is Nothing Then
            If chkTastieraSuoni(Index).CheckState = CheckState.Checked Then
                MyArea.Suoni = MyArea.Suoni Or 2 ^ Index
            Else
                MyArea.Suoni = MyArea.Suoni And Not 2 ^ Index
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores whether the output is manually controllable.
    ''' </summary>
    Private Sub chkUscitaManuale_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkUscitaManuale.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '28/04/2004 VENTURATA LA POSSIBILITA DI ABILITARE USCITA MANUALE DI RIARMARE AREE
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        If First Then Exit Sub
        LclUscita.Manuale = IIf(chkUscitaManuale.CheckState = CheckState.Checked, True, False) '+++ Aut. Usc. Man. (3)
        ' Turning manual control off calls DissociaUtenteUscite with this output's number and
        ' area.
        If Not LclUscita.Manuale Then
            DissociaUtenteUscite(LclUscita.Numero, LclUscita.Area)
        End If

    End Sub

    ''' <summary>
    ''' Stores the user-enabled flag as 1 or 0 rather than as a Boolean.
    ''' </summary>
    Private Sub chkUtenteAbilitato_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
        If Not mInitialized Then
            Exit Sub
        End If
        If First Then Exit Sub
        If chkUtenteAbilitato.CheckState = CheckState.Checked Then
            LclUtente.Abilitato = 1
        Else
            LclUtente.Abilitato = 0
        End If


    End Sub

    ''' <summary>
    ''' Sets one AbiSet bit per index. For example, index 3 sets mask 8.
    ''' </summary>
    Private Sub chkUtentiAbiSet_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chkUtentiAbiSet.CheckStateChanged
        If Not mInitialized Then
            Exit Sub
        End If

        Dim Index As Short = chkUtentiAbiSet.GetIndex(eventSender)
        If First Then Exit Sub
        If chkUtentiAbiSet(Index).CheckState = CheckState.Checked Then
            LclUtente.AbiSet = LclUtente.AbiSet Or (2 ^ Index)
        Else
            LclUtente.AbiSet = LclUtente.AbiSet And Not (2 ^ Index)
        End If


    End Sub
	


	
    Private Sub cmbArea_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmbArea.SelectedIndexChanged
        If Not mInitialized Then
            Exit Sub
        End If

        ' The combo position is stored directly as the value, so the item order must match the
        ' stored codes. SelectedIndex is -1 when nothing is selected, and that value is stored as
        ' is.
        LclArea.UMRitMancRete = cmbArea.SelectedIndex

    End Sub
	
  
	
End Class
