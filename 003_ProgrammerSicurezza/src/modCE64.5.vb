' Runs the panel's multi-step file transfers as state machines, one step per call. Each call reads
' a request code from fmainform: ReqDaEvadereUp for names, events and EEPROM backup, and
' ReqDaEvadereDn for EEPROM restore. Each step checks the file left by the previous request
' against LenFileAttesa. It then asks for the next file, sets the same code again to retry, or
' ends with the code at O_EMPTY, AzioneSelezionata at 0 and the menus enabled. The module counters
' NumeroDaScaricare and NumeroDaScaricare_int are shared: backup counts them up, and restore uses
' them to pick which saved block ScriviFileEEPROM or ScriviFileEEPROMNP compacts before sending.
' Two date functions give the next October and March changeover Sundays.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports System.Security.AccessControl
Imports ProgrammerSicurezza.Costanti
Imports Microsoft.Win32
Imports CE64TDriver

Partial Module modCE64

    'Costanti usate dall'applicazione.


    Public Function DataOraSolare() As Date
        Dim Anno As Short
        Dim D As Date

        ' Builds day SND_VALID of October of the current year at 03:00, moving to the same day
        ' next year if that moment has passed. The loop then steps back one day at a time until
        ' Weekday returns 1, which is Sunday under the default first day of week. For example, a
        ' start date on a Wednesday is moved back three days.
        Anno = CShort(Now.Year)
        D = New Date(Anno, 10, SND_VALID, 3, 0, 0)

        If Now >= D Then
            D = DateAdd(DateInterval.Year, 1, D)
        End If

        Do While Weekday(D) <> 1 'Dopo l'ultima domenica di ottobre inizia l'ora solare
            D = DateAdd(DateInterval.Day, -1, D)
        Loop

        DataOraSolare = D
    End Function

    ''' <summary>
    ''' Same search as DataOraSolare but from day SND_VALID of March at 02:00. The year is chosen by
    ''' comparing Now with the start date before the walk back to Sunday.
    ''' </summary>
    Public Function DataOraLegale() As Date
        Dim Anno As Short
        Dim D As Date

        Anno = CShort(Now.Year)
        D = New Date(Anno, 3, SND_VALID, 2, 0, 0)

        If Now >= D Then
            D = DateAdd(DateInterval.Year, 1, D)
        End If

        Do While Weekday(D) <> 1 'Dopo l'ultima domenica di marzo inizia l'ora legale
            D = DateAdd(DateInterval.Day, -1, D)
        Loop

        DataOraLegale = D
    End Function

    ''' <summary>
    ''' Advances the names-and-events download by one step per call, chosen by ReqDaEvadereUp.
    ''' O_EMPTY does nothing, so a call while idle changes no state.
    ''' </summary>
    Public Sub GestioneEventi()
        Dim NomeFile As String = ""
        Dim Testo As String = ""
        Dim nd As Byte

        nd = 0
        Select Case fmainform.ReqDaEvadereUp
            Case CE64TDrv.OpCodeConst.O_EMPTY
            Case CE64TDrv.OpCodeConst.O_NOMI
                'Gli invio il nome del file.
                NomeFile = fmainform.NomeFile()

                ' The file asked for in the previous step must exist and have exactly
                ' LenFileAttesa bytes. A missing file ends the whole download, while a file of any
                ' other length sets the step back to O_NOMI.
                If File.Exists(NomeFile) Then
                    If FileLen(NomeFile) = LenFileAttesa Then
                        ' Parametro0 (the family just read, b(1) of the request) 0 to 5 picks the
                        ' next names file and nd 1 to 6; 6, or any other value, leaves nd at 0 and
                        ' moves on to the event log.
                        Select Case fmainform.Parametro0
                            Case 0
                                NomeFile = NEW_DRV_PATH + "NomiUAT.dat"
                                nd = 1
                            Case 1
                                NomeFile = NEW_DRV_PATH + "NomiParca.dat"
                                nd = 2
                            Case 2
                                NomeFile = NEW_DRV_PATH + "NomiCoModIn.dat"
                                nd = 3
                            Case 3
                                NomeFile = NEW_DRV_PATH + "NomiConn.dat"
                                nd = 4
                            Case 4
                                NomeFile = NEW_DRV_PATH + "NomiAltro.dat"
                                nd = 5
                            Case 5
                                NomeFile = NEW_DRV_PATH + "NomiGenUsr.dat"
                                nd = 6
                            Case 6
                                nd = 0
                        End Select
                        If nd > 0 Then
                            ' The caption id is 1642 + nd, so nd 1 to 6 picks str1643 to str1648,
                            ' and the events caption below uses str1664.
                            Testo = GetLocaleString(IDLingua, "str" + CStr(1642 + nd)) 'Lettura Nomi. 
                            fmainform.ScriviCaption(Testo)
                            fmainform.ScaricaNomi(nd, NomeFile, Testo)
                        Else
                            ' Once the names part is done, CentraleXEventi.LeggiNomi is called
                            ' with CRC before the event file of the area shown in frmEventi is
                            ' asked for. The step then moves to O_MEM_EV_100 to wait for that
                            ' file.
                            CentraleXEventi.LeggiNomi(CRC)
                            Testo = GetLocaleString(IDLingua, "str" + CStr(1642 + 22)) 'Lettura Eventi.
                            fmainform.ScriviCaption(Testo)
                            fmainform.ScaricaEventi(DRV_EVNT_FILE(NEW_DRV_PATH, frmEventi.EvArea + 1))
                            fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_MEM_EV_100
                        End If
                    Else
                        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_NOMI
                    End If
                Else
                    ' A missing file stops the sequence and hands control back to the user:
                    ' AzioneSelezionata returns to 0 and every menu is enabled again.
                    AzioneSelezionata = 0
                    fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                    fmainform.AbilitaMenu()
                    fmainform.SetAllMenu(True)
                End If
            Case CE64TDrv.OpCodeConst.O_MEM_EV
                ' frmEventi's cmdEventi reads again the events of the area shown (the names are in);
                ' the driver moves the step to O_MEM_EV_100 once it has sent the request.
                fmainform.ScaricaEventi(DRV_EVNT_FILE(NEW_DRV_PATH, frmEventi.EvArea + 1))
            Case CE64TDrv.OpCodeConst.O_MEM_EV_100
                'A questo punto è arrivato anche il file degli eventi.
                fmainform.VisualizzaGaugeBar(True)
                ' With a maximum of 1 the gauge has a single step, filled once the event file is
                ' accepted.
                fmainform.prgBarGauge1.Maximum = 1
                NomeFile = DRV_EVNT_FILE(NEW_DRV_PATH, frmEventi.EvArea + 1)
                ' The names step asked for the events; this step runs once the reply is in. A file
                ' of the wrong length is asked for again, and this step repeats on the next call.
                If File.Exists(NomeFile) Then
                    If FileLen(NomeFile) = LenFileAttesa Then
                        Testo = GetLocaleString(IDLingua, "str" + CStr(1642 + 22))
                        fmainform.lblGauge1.Text = Testo
                        fmainform.ScriviCaption(Testo)
                        fmainform.prgBarGauge1.Value = 1

                        ' frmEventi is shown only when Disponibile returns False. Its grid is then
                        ' filled from the file just checked, and the whole sequence goes back to
                        ' idle.
                        If Not frmEventi.Disponibile() Then
                            frmEventi.Show()
                        End If
                        frmEventi.RiempiGrigliaEventi()
                        fmainform.VisualizzaGaugeBar(False)
                        AzioneSelezionata = 0
                        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                        fmainform.AbilitaMenu()
                        fmainform.SetAllMenu(True)
                    Else
                        fmainform.ScaricaEventi(NomeFile)
                    End If
                Else
                    AzioneSelezionata = 0
                    fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                    fmainform.AbilitaMenu()
                    fmainform.SetAllMenu(True)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Backs up the EEPROM one block per call. Each accepted file raises NumeroDaScaricare and
    ''' requests EEPRnn.dat for the new number through ConfBackUp. For example, with the counter at
    ''' 5 and a good file, it becomes 6 and EEPR06.dat under NEW_BCK_PATH is requested.
    ''' </summary>
    Private Sub BackUpEEPROM()

        Dim NomeFile As String = ""
        Dim Testo As String = ""
        Dim nd As Byte

        nd = 0
        Select Case fmainform.ReqDaEvadereUp
            Case CE64TDrv.OpCodeConst.O_EMPTY
            Case CE64TDrv.OpCodeConst.O_EEPROM
                NomeFile = fmainform.NomeFile()

                If File.Exists(NomeFile) Then
                    If FileLen(NomeFile) = LenFileAttesa Then
                        ' The count is raised before the request, so the last block asked for is
                        ' 31. A good file arriving with the count already at 31 ends the backup
                        ' and calls RipristinaDaIcona.
                        If NumeroDaScaricare < 31 Then
                            NumeroDaScaricare = NumeroDaScaricare + 1
                            Testo = GetLocaleString(IDLingua, "str" + CStr(1902)) + " (" + VB6.Format(NumeroDaScaricare, "00") + ") ..." 'Invio nome.
                            fmainform.ScriviCaption(Testo)
                            'Gli invio il nome del file.
                            NomeFile = NEW_BCK_PATH + "EEPR" + VB6.Format(NumeroDaScaricare, "00") + ".dat"
                            fmainform.ConfBackUp(NumeroDaScaricare, NomeFile, Testo)
                            AzioneSelezionata = 4
                        Else
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                            fmainform.SetAllMenu(True)
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.RipristinaDaIcona()
                        End If
                    Else
                        ' A wrong length counts as a failed attempt. Up to five attempts set
                        ' O_EEPROM again with AzioneSelezionata 4, and the sixth hides the gauge
                        ' and calls ApriScaricato(False). Testo is still empty here, so the gauge
                        ' label is cleared.
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            AzioneSelezionata = 4
                            fmainform.lblGauge1.Text = Testo
                            fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EEPROM
                        Else
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)
                        End If
                    End If
                Else
                    ' A missing file follows the same attempt rule as a wrong length.
                    N_Attempt = N_Attempt + 1
                    If N_Attempt <= 5 Then
                        AzioneSelezionata = 4
                        fmainform.lblGauge1.Text = Testo
                        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EEPROM
                    Else
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same stepping as BackUpEEPROM, but NumeroDaScaricare_int runs up to 511 and file names use
    ''' three digits, as EEPR012.dat for 12. The request goes through ConfBackUpNP, and retries set
    ''' O_EEPROM_B again.
    ''' </summary>
    Private Sub BackUpEEPROM_NP()

        Dim NomeFile As String = ""
        Dim Testo As String = ""
        Dim nd As Byte

        nd = 0
        Select Case fmainform.ReqDaEvadereUp
            Case CE64TDrv.OpCodeConst.O_EMPTY
            Case CE64TDrv.OpCodeConst.O_EEPROM_B
                NomeFile = fmainform.NomeFile()

                If File.Exists(NomeFile) Then
                    If FileLen(NomeFile) = LenFileAttesa Then
                        If NumeroDaScaricare_int < 511 Then
                            NumeroDaScaricare_int = NumeroDaScaricare_int + 1
                            Testo = GetLocaleString(IDLingua, "str" + CStr(1902)) + " (" + VB6.Format(NumeroDaScaricare_int, "000") + ") ..." 'Invio nome.
                            fmainform.ScriviCaption(Testo)
                            'Gli invio il nome del file.
                            NomeFile = NEW_BCK_PATH + "EEPR" + VB6.Format(NumeroDaScaricare_int, "000") + ".dat"
                            fmainform.ConfBackUpNP(NumeroDaScaricare_int, NomeFile, Testo)
                            AzioneSelezionata = 4
                        Else
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EMPTY
                            fmainform.SetAllMenu(True)
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.RipristinaDaIcona()
                        End If
                    Else
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            AzioneSelezionata = 4
                            fmainform.lblGauge1.Text = Testo
                            fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EEPROM_B
                        Else
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)
                        End If
                    End If
                Else
                    N_Attempt = N_Attempt + 1
                    If N_Attempt <= 5 Then
                        AzioneSelezionata = 4
                        fmainform.lblGauge1.Text = Testo
                        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.O_EEPROM_B
                    Else
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Turns the saved block named from NumeroDaScaricare into the compacted EEPRDn file that the
    ''' restore sends. Returns that path, or an empty string when the source is wrong or an error
    ''' occurs.
    ''' </summary>
    Public Function ScriviFileEEPROM() As String
        Dim B As Byte
        Dim I As Short
        Dim J As Short
        Dim NFileBinSrc As String
        Dim NFileBinDest As String
        Dim NomeFile As String = ""
        Dim Anno As Short

        NFileBinSrc = NEW_BCK_PATH + "EEPR" + VB6.Format(NumeroDaScaricare, "00") + ".dat" 'File sorgente.
        NFileBinDest = NEW_BCK_PATH + "EEPRDn" + VB6.Format(NumeroDaScaricare, "00") + ".dat" 'Compattato.
        ' Binary mode does not truncate an existing file, so the old compacted file is deleted
        ' first; otherwise bytes past the new length would remain.
        If File.Exists(NFileBinDest) Then
            Kill(NFileBinDest)
        End If


        ' With On Error Resume Next no error stops the function. Err.Number is not cleared between
        ' the checks below, so an error after the open is still seen at the final test and leaves
        ' the result empty.
        On Error Resume Next
        FileOpen(7, NFileBinSrc, OpenMode.Binary)
        If Err.Number = 0 Then
            ' The Short at positions 1 and 2 gives the upper bound of the copy. The byte at
            ' position 3 must be 20; any other value closes the source and returns an empty
            ' string.
            FileGet(7, Anno, 1)
            FileGet(7, B, 3)
            Select Case B
                Case 20
                    J = 3
                Case Else
                    FileClose(7)
                    GoTo EndF
            End Select

            If File.Exists(NFileBinDest) Then
                Kill(NFileBinDest)
            End If

            'Creo il file compattato.
            FileOpen(8, NFileBinDest, OpenMode.Binary)

            If Err.Number = 0 Then
                ' Source positions 3 to Anno + 2 are written to destination positions 1 to Anno.
                ' For example, with Anno = 100, bytes 3 to 102 become bytes 1 to 100, so the byte
                ' at position 3 is the first one copied.
                For I = J To Anno + 2 'Le prime tre sono le coordinate della memoria.
                    FileGet(7, B, I)
                    'La cooordinata di FilePut è logica.
                    FilePut(8, B, I - 2)
                Next
                If Err.Number = 0 Then NomeFile = NFileBinDest
            Else
                FileClose(8)
                Kill(NFileBinDest)
            End If
            FileClose(7)
            FileClose(8) 'Chiudo sia in lettura che in scrittura.
        Else
            ' If the source cannot be opened it is deleted and the result stays empty.
            FileClose(7)
            Kill(NFileBinSrc) 'Cancello il file sorgente.
        End If
EndF:
        ScriviFileEEPROM = NomeFile
    End Function

    ''' <summary>
    ''' Same compaction for the blocks restored by RestoreEEPROM_NP. File names come from
    ''' NumeroDaScaricare_int with three digits, and the byte at position 3 must be 135.
    ''' </summary>
    Public Function ScriviFileEEPROMNP() As String
        Dim B As Byte
        Dim I As Short
        Dim J As Short
        Dim NFileBinSrc As String
        Dim NFileBinDest As String
        Dim NomeFile As String = ""
        Dim Anno As Short

        NFileBinSrc = NEW_BCK_PATH + "EEPR" + VB6.Format(NumeroDaScaricare_int, "000") + ".dat" 'File sorgente.
        NFileBinDest = NEW_BCK_PATH + "EEPRDn" + VB6.Format(NumeroDaScaricare_int, "000") + ".dat" 'Compattato.
        If File.Exists(NFileBinDest) Then
            Kill(NFileBinDest)
        End If


        On Error Resume Next
        FileOpen(7, NFileBinSrc, OpenMode.Binary)
        If Err.Number = 0 Then
            FileGet(7, Anno, 1)
            FileGet(7, B, 3)
            Select Case B
                Case 135
                    J = 3
                Case Else
                    FileClose(7)
                    GoTo EndF
            End Select

            If File.Exists(NFileBinDest) Then
                Kill(NFileBinDest)
            End If

            'Creo il file compattato.
            FileOpen(8, NFileBinDest, OpenMode.Binary)

            If Err.Number = 0 Then
                For I = J To Anno + 2 'Le prime tre sono le coordinate della memoria.
                    FileGet(7, B, I)
                    'La cooordinata di FilePut è logica.
                    FilePut(8, B, I - 2)
                Next
                If Err.Number = 0 Then NomeFile = NFileBinDest
            Else
                FileClose(8)
                Kill(NFileBinDest)
            End If
            FileClose(7)
            FileClose(8) 'Chiudo sia in lettura che in scrittura.
        Else
            FileClose(7)
            Kill(NFileBinSrc) 'Cancello il file sorgente.
        End If
EndF:
        ScriviFileEEPROMNP = NomeFile
    End Function

    Private Sub RestoreEEPROM()
        ' Families other than CE64 and DEFENDER do nothing.
        Select Case Pelromex.Utils.GetFamigliaCentrale(CType(fmainform.ModelloDaCentrale, Pelromex.Utils.PanelModel))
            Case Pelromex.Utils.PanelFamily.CE64
                RestoreEEPROM_VP()
            Case Pelromex.Utils.PanelFamily.DEFENDER
                RestoreEEPROM_NP()
        End Select
    End Sub

    ''' <summary>
    ''' Restores one CE64 block per call while ReqDaEvadereDn is O_EEPROM. The block numbered
    ''' NumeroDaScaricare is compacted, sent with ConfRestore, and the counter raised. Blocks up to
    ''' 31 are sent; at 32 the restore ends and RipristinaDaIcona is called.
    ''' </summary>
    Private Sub RestoreEEPROM_VP()

        Dim NomeFile As String = ""
        Dim Testo As String = ""
        Dim nd As Byte

        nd = 0
        Select Case fmainform.ReqDaEvadereDn
            Case CE64TDrv.OpCodeConst.O_EMPTY
            Case CE64TDrv.OpCodeConst.O_EEPROM
                If NumeroDaScaricare < 32 Then
                    NomeFile = ScriviFileEEPROM()

                    If NomeFile <> "" Then
                        'Gli invio il nome del file.
                        Testo = GetLocaleString(IDLingua, "str" + CStr(1903)) + " (" + VB6.Format(NumeroDaScaricare, "00") + ") ..."
                        fmainform.ScriviCaption(Testo)
                        fmainform.ConfRestore(NumeroDaScaricare, NomeFile, Testo)
                        NumeroDaScaricare = NumeroDaScaricare + 1
                        AzioneSelezionata = 5
                    Else
                        ' A compaction failure ends the restore without calling RipristinaDaIcona,
                        ' and later blocks are not sent.
                        AzioneSelezionata = 0
                        fmainform.SetAllMenu(True)
                        fmainform.ReqDaEvadereDn = CE64TDrv.OpCodeConst.O_EMPTY
                        fmainform.VisualizzaGaugeBar(False)
                    End If
                Else
                    AzioneSelezionata = 0
                    fmainform.SetAllMenu(True)
                    fmainform.ReqDaEvadereDn = CE64TDrv.OpCodeConst.O_EMPTY
                    fmainform.VisualizzaGaugeBar(False)
                    fmainform.RipristinaDaIcona()
                End If
        End Select
    End Sub

    Private Sub RestoreEEPROM_NP()

        Dim NomeFile As String = ""
        Dim Testo As String = ""
        Dim nd As Byte
        ' This local hides the module-level NumeroDaScaricare, so the CE64 counter is left
        ' untouched; here it only numbers the caption.
        Dim NumeroDaScaricare As Short

        nd = 0
        Select Case fmainform.ReqDaEvadereDn
            Case CE64TDrv.OpCodeConst.O_EMPTY
            Case CE64TDrv.OpCodeConst.O_EEPROM_B
                ' The caption counts up while NumeroDaScaricare_int counts down. At 511 the
                ' caption shows 000, and at 0 it shows 511. A counter of -1 gives 512 here, which
                ' ends the restore.
                NumeroDaScaricare = (512 - NumeroDaScaricare_int) - 1
                If NumeroDaScaricare < 512 Then
                    NomeFile = ScriviFileEEPROMNP()

                    If NomeFile <> "" Then
                        'Gli invio il nome del file.
                        Testo = GetLocaleString(IDLingua, "str" + CStr(1903)) + " (" + VB6.Format(NumeroDaScaricare, "000") + ") ..."
                        fmainform.ScriviCaption(Testo)
                        ' ConfRestoreNP gets the real block number, the same one
                        ' ScriviFileEEPROMNP used to pick the file. Blocks therefore go out from
                        ' the highest number down to 0.
                        fmainform.ConfRestoreNP(NumeroDaScaricare_int, NomeFile, Testo)
                        NumeroDaScaricare_int = NumeroDaScaricare_int - 1
                        AzioneSelezionata = 5
                    Else
                        AzioneSelezionata = 0
                        fmainform.SetAllMenu(True)
                        fmainform.ReqDaEvadereDn = CE64TDrv.OpCodeConst.O_EMPTY
                        fmainform.VisualizzaGaugeBar(False)
                    End If
                Else
                    AzioneSelezionata = 0
                    fmainform.SetAllMenu(True)
                    fmainform.ReqDaEvadereDn = CE64TDrv.OpCodeConst.O_EMPTY
                    fmainform.VisualizzaGaugeBar(False)
                    fmainform.RipristinaDaIcona()
                End If
        End Select
    End Sub

End Module
