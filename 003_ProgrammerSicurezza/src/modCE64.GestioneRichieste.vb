Partial Module modCE64

    ''' <summary>
    ''' The action served on the last tick, so the tick on which an action ends is seen.
    ''' </summary>
    Private AzionePrecedente As Short

    ''' <summary>
    ''' Called on every tick of frmMain's CicloLocale. Serves one step of AzioneSelezionata
    ''' through the family's read or send sequence. A step that handed a request to the driver is
    ''' followed up only once the driver has its result (CE64TDrvRisultatoRichiesta no longer 1);
    ''' the reply files are then in NEW_DRV_PATH. A backup or restore that ends closes the program
    ''' when -OPE asked for it.
    ''' </summary>
    Public Sub GestioneRichieste()
        If fmainform Is Nothing OrElse fmainform.LclCE64DRv Is Nothing Then Exit Sub
        If fmainform.LclCE64DRv.CE64TDrvRisultatoRichiesta = 1 Then Exit Sub

        Select Case AzioneSelezionata
            Case Azioni.Upload
                If SM_Scarico.isScaricoSMRunning() Then
                    SM_Scarico.ScaricoCompletoSM()
                ElseIf fmainform.ReqDaEvadereUp = 0 Then
                    ' The first request of a read: the SM families start their queue, the others
                    ' ask for the version, whose step (VERS) leads the rest of ScaricoCompleto.
                    If fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.DEFENDER Then
                        SM_Scarico.IniziaScaricoCompletoSM()
                    Else
                        N_Attempt = 0
                        fmainform.ScaricaVersion(NEW_DRV_PATH & Costanti.DRV_VERSION_FILE)
                    End If
                ElseIf fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.cnsDataRequest Then
                    ' After a send: only the CRC is read back (the VERS_FW step with DAINVIO set).
                    fmainform.ScaricaCRC(NEW_DRV_PATH & Costanti.DRV_CRC_FILE)
                Else
                    Dim ControlloInvio As Boolean = DAINVIO
                    ScaricoCompleto()
                    ' The CRC read back after a send has been taken: the send is over.
                    If ControlloInvio And Not DAINVIO Then
                        AzioneSelezionata = 0
                        fmainform.ReqDaEvadereUp = 0
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.SetAllMenu(True)
                    End If
                End If

            Case Azioni.Download
                If isDownloadRunning() Then
                    InvioCompleto()
                Else
                    IniziaInvioCompleto()
                End If

            Case Azioni.ScaricoEventi
                If SM_Scarico.isScaricoSMRunning() Then
                    SM_Scarico.ScaricoCompletoSM()
                Else
                    GestioneEventi()
                End If

            Case Azioni.Backup
                Select Case Pelromex.Utils.GetFamigliaCentrale(CType(fmainform.ModelloDaCentrale, Pelromex.Utils.PanelModel))
                    Case Pelromex.Utils.PanelFamily.CE64
                        BackUpEEPROM()
                    Case Pelromex.Utils.PanelFamily.DEFENDER
                        BackUpEEPROM_NP()
                End Select

            Case Azioni.Restore
                RestoreEEPROM()

            Case Azioni.Monitoraggio
                If SM_Scarico.isScaricoSMRunning() Then
                    SM_Scarico.ScaricoCompletoSM()
                Else
                    ScaricaDatiXMonitor()
                End If
        End Select

        ' Reads and sends close the program themselves (ApriScaricato,
        ' EndSendingConfigurationToDevice); backup and restore end here.
        If AzioneSelezionata = 0 And (AzionePrecedente = Azioni.Backup Or AzionePrecedente = Azioni.Restore) Then
            If LclOptions.ExitOnCompletion Then fmainform.Close()
        End If
        AzionePrecedente = AzioneSelezionata
    End Sub

End Module
