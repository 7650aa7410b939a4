Imports UC64
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.IO
Imports CE64TDriver.CE64TDrv
Imports ProgrammerSicurezza.CE64DipSwitch
Imports ProtocolloTelegestione.ProtocolloTelegestione
Imports ProgrammerSicurezza.RemoteInterface
Imports System.Net.Sockets
Imports Microsoft.VisualBasic.Compatibility.VB6


Partial Module modCE64

#Region "Procedure di Scarico Centrale"
    ''' <summary>
    ''' Procedura di Scarico Dati Centrale.
    ''' Viene analizzata la richiesta da evadere e la si traduce in un comando di lettura da centrale.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ScaricoCompleto()

        ' Holds the end of the channel group being scanned. Only the channel case sets it, from
        ' the group start in ListStep(1, Contatore). For a start other than 0, 4, 8 or 20 it keeps
        ' the Byte default 0, and both channel loops then skip their body.
        Dim bytMaxCanale As Byte
        Dim strNomeFile As String
        ' Holds the path of the exchange file checked in the second phase of most cases. In the
        ' module-info and names cases it first holds the name returned by fmainform.NomeFile(),
        ' and is then overwritten with the next file to request.
        Dim NNomeFile As String = ""
        Dim strComm As String
        Dim strMsg As String = ""
        ' Starts at 0 on every call. In the module-info case, a pp value that matches no branch
        ' leaves it at 0, and that is taken as the end of the presence-file chain.
        Dim intTipoModulo As Byte = 0

        ' Holds the channel found by the last lookup in this call. It starts as Nothing each time,
        ' so no channel object carries over from one call to the next.
        Dim obj As CCanale = Nothing 'oggetto generico di tipo canale   
        Dim obj2 As CModuloInOut 'oggetto generico di tipo modulo        
        Dim obj3 As CPartizione 'oggetto generico di tipo partizione
        Dim obj4 As CTastiera 'oggetto generico di tipo tastiera

        ' Each call handles one step of the panel read, chosen by the request code in
        ' fmainform.ReqDaEvadereUp. State between calls lives in variables declared outside this
        ' method: PrimoAccesso, Contatore, NumeroDaScaricare, N_Attempt and the step table
        ' ListStep. In ListStep, row 0 holds the request code of step Contatore and row 1 holds
        ' its parameter (an index, a kind or a batch start). Most cases run in two phases. With
        ' PrimoAccesso True they ask the form to fetch a block into a file under NEW_DRV_PATH. On
        ' a later call they check that file, then either fetch the next block or move on to
        ' ListStep(0, Contatore + 1).
        Select Case fmainform.ReqDaEvadereUp
            '-----------------------------------------------------------------
            Case 0
                ' NOP
                '-----------------------------------------------------------------
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_COM_LIN_ALL
                '=================================
                '     SCARICO STATO LINEE
                '=================================
                NNomeFile = NEW_DRV_PATH & "StatoLinee.dat"

                ' The steps before the table walk form a fixed chain. Each success hands the next
                ' file name to the form: EnableAdmin.dat, then ProgOr.dat, Dialler.dat and
                ' Versione.dat. These are exactly the files checked by request 23, O_PO_STRUCT,
                ' O_COMB_OPT_STRUCT and O_SW_VERSION. None of these four cases changes
                ' ReqDaEvadereUp on success.
                If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                    ' A block counts as received only when the file exists and is exactly
                    ' LenFileAttesa bytes long. FileLen is reached only after Exists returned
                    ' True, so a missing file goes to the retry branch instead of raising here. A
                    ' file that is shorter or longer than expected is treated like a missing one.
                    If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                        'Ok. Siamo riusciti.

                        Call CentraleXScarico.LeggiStatoLinee(NNomeFile)
                        ' The key is built by text concatenation, giving "str1764". The same text
                        ' goes to the caption and is passed on to ScaricaEnAdmin.
                        strMsg = GetLocaleString(IDLingua, "str" & 1764)
                        Call fmainform.ScriviCaption(strMsg)

                        fmainform.ScaricaEnAdmin(NEW_DRV_PATH & "EnableAdmin.dat", strMsg)


                    Else 'Dimensiono non corrette

                        ' N_Attempt is shared by every case. In this method it returns to 0 only
                        ' when the retries run out, so a count left by an earlier step carries
                        ' into the next one. Starting from 0, failures one to five re-queue the
                        ' request. The sixth failure resets the counter and abandons the read.
                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            ' Re-queueing the same code makes the next dispatch enter this case
                            ' again and look for StatoLinee.dat once more. This method issues no
                            ' new fetch on this path; it only leaves the code in ReqDaEvadereUp.
                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_COM_LIN_ALL 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            ' Abandoning hides the progress gauge and calls ApriScaricato(False).
                            ' The same pair ends every abandoned path in this method, and only
                            ' O_END_SCARICO passes True.
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                Else '....se non esiste

                    ' A missing file uses up the same N_Attempt budget as a wrongly sized one, so
                    ' mixed failures add up toward the limit of five retries.
                    N_Attempt += 1

                    If N_Attempt <= 5 Then

                        fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_COM_LIN_ALL 'E tenta....

                    Else
                        'Sono esaurite le N_Attempt....

                        N_Attempt = 0
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)

                    End If

                End If

                '=================================
            Case 23 ' ENABLE/ADMIN
                '=================================
                '     SCARICO ENABLE/ADMIN
                '=================================
                NNomeFile = NEW_DRV_PATH & "EnableAdmin.dat"
                '============================
                If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                    ' Request 23 is written as a literal number, both in this Select and in its
                    ' retry branches, rather than as an OpCodeConst member. A change to the
                    ' enable/admin code must therefore be made in all three places.
                    If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                        'Ok. Siamo riusciti.

                        Call CentraleXScarico.AggiornaEnAdminDaCentrale()

                        ' After the enable/admin block is merged into CentraleXScarico, its
                        ' ProgrammatoreOrario must exist before the time-programmer block can be
                        ' fetched. If it is Nothing, the read is abandoned here and no retry is
                        ' made.
                        Dim progOrario As CProgOrario
                        progOrario = CentraleXScarico.ProgrammatoreOrario

                        ' The check happens after AggiornaEnAdminDaCentrale, so any object that
                        ' call creates is already visible at this point.
                        If progOrario IsNot Nothing Then

                            strMsg = GetLocaleString(IDLingua, "str" & 1658)
                            Call fmainform.ScriviCaption(strMsg)
                            fmainform.ScaricaProgOrario(NEW_DRV_PATH & "ProgOr.dat", 0, 0, 0)

                        Else

                            ' errore prog orario

                            Call fmainform.VisualizzaGaugeBar(False)
                            Call fmainform.ApriScaricato(False)

                        End If

                    Else 'Dimensiono non corrette

                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            fmainform.lblGauge1.Text = strMsg
                            fmainform.ReqDaEvadereUp = 23 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                Else '....se non esiste

                    N_Attempt += 1

                    If N_Attempt <= 5 Then

                        fmainform.lblGauge1.Text = strMsg
                        fmainform.ReqDaEvadereUp = 23 'E tenta....

                    Else
                        'Sono esaurite le N_Attempt....

                        N_Attempt = 0
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)

                    End If

                End If

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_PO_STRUCT
                '=================================
                '     SCARICO PROGRAMMATORE ORARIO
                '=================================
                NNomeFile = NEW_DRV_PATH & "ProgOr.dat"
                '============================
                If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                    ' On success this step hands the file to LeggiStatoLinee and then passes its
                    ' caption on to the dialler fetch. Dialler.dat is the file that
                    ' O_COMB_OPT_STRUCT checks next.
                    If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                        'Ok. Siamo riusciti.

                        Call CentraleXScarico.LeggiStatoLinee(NNomeFile)

                        strMsg = GetLocaleString(IDLingua, "str" & 1661)
                        Call fmainform.ScriviCaption(strMsg)

                        ' strMsg carries the caption str1661 into ScaricaDialler, the same way the
                        ' earlier steps pass their caption to the following fetch.
                        fmainform.ScaricaDialler(NEW_DRV_PATH & "Dialler.dat", strMsg)


                    Else 'Dimensiono non corrette

                        N_Attempt += 1

                        If N_Attempt <= 5 Then
                            fmainform.lblGauge1.Text = strMsg
                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_PO_STRUCT  'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                Else '....se non esiste

                    N_Attempt += 1

                    If N_Attempt <= 5 Then

                        fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_PO_STRUCT  'E tenta....

                    Else
                        'Sono esaurite le N_Attempt....

                        N_Attempt = 0
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)

                    End If

                End If

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_COMB_OPT_STRUCT
                '=================================
                '    SCARICO DIALLER DA CENTRALE
                '=================================
                NNomeFile = NEW_DRV_PATH & "Dialler.dat"
                '============================
                If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                    If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                        'Ok. Siamo riusciti.

                        Call CentraleXScarico.AggiornaDiallerDaCentrale()

                        ' ScaricaVersion receives no caption, unlike the earlier fetches in the
                        ' chain. The version step sets its own caption only once Versione.dat has
                        ' passed the check.
                        fmainform.ScaricaVersion(NEW_DRV_PATH & "Versione.dat")

                    Else 'Dimensiono non corrette

                        N_Attempt += 1

                        If N_Attempt <= 5 Then
                            fmainform.lblGauge1.Text = strMsg
                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_COMB_OPT_STRUCT  'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                Else '....se non esiste

                    N_Attempt += 1

                    If N_Attempt <= 5 Then
                        fmainform.lblGauge1.Text = strMsg
                        fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_COMB_OPT_STRUCT  'E tenta....

                    Else
                        'Sono esaurite le N_Attempt....

                        N_Attempt = 0
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)

                    End If

                End If
                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_SW_VERSION
                '=================================
                '     SCARICO VERSIONE
                '=================================
                NNomeFile = NEW_DRV_PATH & "Versione.dat"
                '============================
                If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                    ' A wrongly sized version file is the one failure in this chain that does not
                    ' retry. Instead, the firmware text and CRC are set to fixed values and the
                    ' read goes straight to the step table. Only a missing Versione.dat uses the
                    ' N_Attempt retries.
                    If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette


                        'Ok. Siamo riusciti.

                        ''''''''''''PARTE PRESA DALLA TELEGESTIONE'''''''''''''''

                        ' se sono qui è perchè il file/scaricamento non è fallito
                        Call CentraleXScarico.LeggiVersioneFirmware()
                        ' str1740 serves as both caption and gauge label for the whole wait for
                        ' the CRC answer.
                        strMsg = GetLocaleString(IDLingua, "str" & 1740)
                        Call fmainform.ScriviCaption(strMsg)

                        ' On success the next dispatch goes to O_CRC_REQ with PrimoAccesso True,
                        ' so that case starts by issuing the CRC fetch. Setting DAINVIO False here
                        ' means the CRC, once read, goes through VerificaCRC and starts the table
                        ' walk; it does not take the other CRC path.
                        fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_CRC_REQ
                        fmainform.lblGauge1.Text = GetLocaleString(IDLingua, "str" & 1740)
                        ' The gauge is reset to a scale of five ticks. The waiting branch of
                        ' O_CRC_REQ advances it by one each second. DateAndTime.Timer counts
                        ' seconds since midnight, so RitardoTimer marks the moment of the first
                        ' tick, one second from now.
                        fmainform.prgBarGauge1.Maximum = 5
                        fmainform.prgBarGauge1.Value = 0
                        RitardoTimer = DateAndTime.Timer() + 1
                        PrimoAccesso = True
                        DAINVIO = False

                    Else 'Dimensiono non corrette

                        ' FirmWare receives the localized text str1614. The CodiceCRC stored in
                        ' CentraleXScarico is cleared over its full length, and the shared CRC is
                        ' then filled with 255 values.
                        CentraleXScarico.FirmWare = GetLocaleString(IDLingua, "str" & 1614)
                        Array.Clear(CentraleXScarico.CodiceCRC, 0, CentraleXScarico.CodiceCRC.Length)

                        Dim inty As Integer
                        ' Indices 0 to 105 are written, 106 entries in all. CRC must therefore
                        ' have at least 106 elements, or this loop raises
                        ' IndexOutOfRangeException.
                        For inty = 0 To 105
                            CRC(inty) = 255
                        Next
                        ' VerificaCRC receives this filled CRC through the same call as on the
                        ' normal path, which passes a CRC just read from CRC.dat.
                        Call VerificaCRC(CRC)

                        ' Setting Contatore to 0 starts the table walk at its first entry.
                        ' ListStep(0, 0) becomes the next request, and PrimoAccesso is set True so
                        ' that step begins with its fetch.
                        Contatore = 0
                        fmainform.ReqDaEvadereUp = ListStep(0, Contatore)

                        PrimoAccesso = True
                        ''''''''''''FINE PARTE PRESA DALLA TELEGESTIONE'''''''''''''''


                    End If

                Else '....se non esiste

                    N_Attempt += 1

                    If N_Attempt <= 5 Then

                        fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_SW_VERSION
                    Else
                        'Sono esaurite le N_Attempt....

                        N_Attempt = 0
                        fmainform.VisualizzaGaugeBar(False)
                        fmainform.ApriScaricato(False)

                    End If


                End If

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_CRC_REQ
                '=================================
                '     SCARICO VERSIONE
                '=================================
                Select Case fmainform.InfoDaCentrale
                    ' The CRC step acts only when fmainform.InfoDaCentrale also equals O_CRC_REQ.
                    ' Any other value falls to the waiting branch below, which only moves the
                    ' gauge and leaves every other state unchanged.
                    Case CE64TDriver.CE64TDrv.OpCodeConst.O_CRC_REQ
                        ' 'Ok. Siamo riusciti.

                        If PrimoAccesso = True Then
                            ' PrimoAccesso splits the answer into two passes. The first pass that
                            ' sees InfoDaCentrale at O_CRC_REQ issues ScaricaCRC. A later pass
                            ' checks CRC.dat against LenFileAttesa.
                            fmainform.ScaricaCRC(NEW_DRV_PATH & "CRC.dat")
                            PrimoAccesso = False
                        Else

                            ' The CRC file name is fixed. It is the same path given to ScaricaCRC
                            ' in the first pass.
                            NNomeFile = NEW_DRV_PATH & "CRC.dat"
                            '============================
                            If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                                ' A wrongly sized or missing CRC.dat re-queues O_CRC_REQ.
                                ' PrimoAccesso stays False, so the retry checks the file again and
                                ' does not fetch it again.
                                If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                                    ' The CRC is read into the shared CRC array and then copied
                                    ' into CodiceCRC. Array.Copy uses CRC.Length as its count, so
                                    ' CodiceCRC must be at least as long as CRC, or the copy
                                    ' throws.
                                    CentraleXScarico.LeggiCRC(CRC)
                                    Array.Copy(CRC, CodiceCRC, CRC.Length)
                                    ' DAINVIO chooses what to do with the same CRC read. When
                                    ' True, the flag is cleared, SetToBeSend(False) is called, and
                                    ' CentraleCorrente takes the new CRC; ReqDaEvadereUp is left
                                    ' as it is on this path. When False, VerificaCRC runs and the
                                    ' table walk restarts at step 0.
                                    If DAINVIO = True Then
                                        DAINVIO = False
                                        Call SetToBeSend(False)
                                        ' When VerificaModuli is True, AzzeraCRC is called with 79
                                        ' and then with 81. This happens only on the DAINVIO path,
                                        ' after the fresh CRC has been copied into CodiceCRC.
                                        If VerificaModuli = True Then
                                            Call CentraleXScarico.AzzeraCRC(79)
                                            Call CentraleXScarico.AzzeraCRC(81)
                                        End If
                                        ' If CentraleCorrente is Nothing, only the CRC and
                                        ' CodiceCRC arrays hold the new value after this step.
                                        If CentraleCorrente IsNot Nothing Then
                                            CentraleCorrente.CodiceCRC = CRC
                                        End If
                                    Else
                                        Call VerificaCRC(CRC)
                                        Contatore = 0
                                        fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                                    End If

                                    ' PrimoAccesso is set back to True on both paths, so whichever
                                    ' step runs next begins with its own fetch rather than a file
                                    ' check.
                                    PrimoAccesso = True

                                Else 'Dimensiono non corrette

                                    N_Attempt += 1

                                    If N_Attempt <= 5 Then

                                        fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_CRC_REQ 'E tenta....

                                    Else
                                        'Sono esaurite le N_Attempt....

                                        N_Attempt = 0
                                        fmainform.VisualizzaGaugeBar(False)
                                        fmainform.ApriScaricato(False)

                                    End If

                                End If

                            Else '....se non esiste

                                N_Attempt += 1

                                If N_Attempt <= 5 Then

                                    fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_CRC_REQ 'E tenta....

                                Else
                                    'Sono esaurite le N_Attempt....

                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    fmainform.ApriScaricato(False)

                                End If

                            End If
                            '============================
                        End If
                    ' This branch runs on every dispatch while the panel has not yet answered the
                    ' CRC request. It never changes ReqDaEvadereUp, so the wait lasts until
                    ' InfoDaCentrale changes.
                    Case Else
                        ' Each tick moves RitardoTimer one second ahead, so the bar gains at most
                        ' one step per second. With the Maximum of 5 set by the version step, the
                        ' bar is full after about five seconds. It then stays at 5 while the wait
                        ' goes on.
                        If RitardoTimer < DateAndTime.Timer Then
                            If fmainform.prgBarGauge1.Value = fmainform.prgBarGauge1.Maximum Then
                                ' barra già al massimo
                            Else
                                fmainform.prgBarGauge1.Value += 1
                            End If
                            ' The next tick is timed from now, not from the previous target, so a
                            ' slow dispatch delays the later ticks instead of making them catch
                            ' up.
                            RitardoTimer = DateAndTime.Timer() + 1
                        End If
                End Select


                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_SERIALS_MOD
                '=================================
                '     SCARICO SERIALS MOD
                '=================================
                If PrimoAccesso = True Then
                    ' Serials.dat is fetched in one block. On a later call LeggiSerialsMod reads
                    ' it, and then this table step hands over to the next one.
                    fmainform.ScaricaSerialsMod(NEW_DRV_PATH & "Serials.dat")
                    PrimoAccesso = False
                Else

                    ' The second phase always checks the same fixed file. There is no loop over
                    ' indices in this step.
                    NNomeFile = NEW_DRV_PATH & "Serials.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.LeggiSerialsMod()

                            ' Advancing Contatore and copying ListStep(0, Contatore) into
                            ' ReqDaEvadereUp is the usual hand-over from one table step to the
                            ' next. Setting PrimoAccesso True lets that step begin with its fetch.
                            Contatore += 1
                            fmainform.ReqDaEvadereUp = ListStep(0, Contatore)

                            PrimoAccesso = True


                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then

                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_SERIALS_MOD 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_SERIALS_MOD 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================


                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_MODULI_STRUCT
                '=================================
                '     SCARICO INFOMODULI
                '=================================
                If PrimoAccesso = True Then
                    ' Module information arrives as a chain of presence files. KeybPres.dat comes
                    ' first, then one file for each value of pp from 0 to 8, and the chain ends on
                    ' the check made when pp is 9. pp is reset here so the chain always starts at
                    ' its first link.
                    strMsg = GetLocaleString(IDLingua, "str" & 1631)
                    Call fmainform.ScriviCaption(strMsg)
                    ' The zero arguments request the first presence file. Later links pass
                    ' intTipoModulo as the third argument instead.
                    fmainform.ScaricaInfoModuli(NEW_DRV_PATH & "KeybPres.dat", 0, 0, 0)
                    ' pp is set only here and advanced only in the second phase, so the chain
                    ' restarts only when PrimoAccesso is True again.
                    pp = 0
                    PrimoAccesso = False
                Else

                    ' The file to check is taken from fmainform.NomeFile() rather than a fixed
                    ' path, because each link of this chain writes to a different file.
                    NNomeFile = fmainform.NomeFile()
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        ' A failed check re-queues O_MODULI_STRUCT without advancing pp. The retry
                        ' checks the same file again.
                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                            'Ok. Siamo riusciti.

                            Select Case pp
                                ' Each value of pp names the file that follows the one just
                                ' checked, together with its module type. AscPres.dat and
                                ' AliPres.dat both use type 9, so they share the caption key
                                ' str1640 and the type passed to ScaricaInfoModuli.
                                Case 0
                                    NNomeFile = NEW_DRV_PATH & "InsPres.dat"
                                    intTipoModulo = 1
                                Case 1
                                    NNomeFile = NEW_DRV_PATH & "InPres.dat"
                                    intTipoModulo = 2
                                Case 2
                                    NNomeFile = NEW_DRV_PATH & "OutPres.dat"
                                    intTipoModulo = 3
                                Case 3
                                    NNomeFile = NEW_DRV_PATH & "AscPres.dat"
                                    intTipoModulo = 9
                                Case 4
                                    NNomeFile = NEW_DRV_PATH & "GsmPres.dat"
                                    intTipoModulo = 5
                                Case 5
                                    NNomeFile = NEW_DRV_PATH & "VideoPres.dat"
                                    intTipoModulo = 6
                                Case 6
                                    NNomeFile = NEW_DRV_PATH & "SinPres.dat"
                                    intTipoModulo = 7
                                Case 7
                                    NNomeFile = NEW_DRV_PATH & "IntPres.dat"
                                    intTipoModulo = 8
                                Case 8
                                    NNomeFile = NEW_DRV_PATH & "AliPres.dat"
                                    intTipoModulo = 9
                                ' When pp is 9 no file is chosen. intTipoModulo stays 0 and the
                                ' chain ends with LeggiInfoModuli. Counting KeybPres.dat, ten
                                ' files pass the check before the end.
                                Case 9
                                    intTipoModulo = 0


                            End Select

                            ' pp is advanced after the choice. So the file requested now is
                            ' checked on the next call, when pp already holds the next value.
                            pp += (1)


                            ' A type above 0 means another file is still to be fetched. Type 0 is
                            ' reached only after the last presence file has passed its check.
                            If intTipoModulo > 0 Then

                                ' & binds less tightly than +, so the key is "str" followed by the
                                ' sum 1631 + intTipoModulo. For type 2 the key is str1633; for
                                ' type 9 it is str1640.
                                strMsg = GetLocaleString(IDLingua, "str" & 1631 + intTipoModulo)
                                Call fmainform.ScriviCaption(strMsg)
                                fmainform.ScaricaInfoModuli(NNomeFile, 0, intTipoModulo, 0)

                            Else

                                'qui lo scaricamento è finito.
                                CentraleXScarico.LeggiInfoModuli()

                                ' LeggiInfoModuli is called once, after the tenth file has passed
                                ' its check. The walk then moves to the next table step with
                                ' PrimoAccesso True.
                                Contatore += 1
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                                PrimoAccesso = True
                            End If

                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then

                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_MODULI_STRUCT 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_MODULI_STRUCT 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================


                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_NOMI

                ' Consecutive O_NOMI table entries, each with a name type in row 1, are fetched on
                ' back-to-back calls while PrimoAccesso stays True. For example, suppose types 0,
                ' 1 and 2 sit at Contatore 3 to 5. The first call fetches NomiLinee.dat and moves
                ' to entry 4. The second checks that file, fetches NomiUAT.dat and moves to entry
                ' 5. The third fetches NomiParca.dat and clears PrimoAccesso, because entry 6 is
                ' not O_NOMI. The fourth call parses with LeggiNomi.
                If (ListStep(1, Contatore) = 0) And PrimoAccesso = True Then

                    strMsg = GetLocaleString(IDLingua, "str" & 1642)
                    Call fmainform.ScriviCaption(strMsg)
                    fmainform.ScaricaNomi(0, NEW_DRV_PATH & "NomiLinee.dat", strMsg)

                    ' When the following entry is also O_NOMI, the walk moves to it at once and
                    ' keeps PrimoAccesso True. When it is not, PrimoAccesso is cleared so the next
                    ' dispatch reaches LeggiNomi.
                    If ListStep(0, Contatore + 1) = CE64TDriver.CE64TDrv.OpCodeConst.O_NOMI Then
                        Contatore += 1
                        fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                    Else
                        ' Clearing PrimoAccesso here leaves Contatore on the type-0 entry, so the
                        ' LeggiNomi branch advances from that entry.
                        PrimoAccesso = False
                    End If

                    '=================================
                ElseIf ((ListStep(1, Contatore) > 0) And PrimoAccesso = True) Then

                    ' Before issuing the next name fetch, this branch checks the file written by
                    ' the previous fetch, named by fmainform.NomeFile().
                    If ListStep(0, Contatore) = CE64TDriver.CE64TDrv.OpCodeConst.O_NOMI Then

                        ' NNomeFile first holds the file to check, then is reused for the next
                        ' file to request.
                        NNomeFile = fmainform.NomeFile()

                        '============================
                        If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                            If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                                ' Types 1 to 6 map to their name files. Any other type leaves
                                ' NNomeFile holding the previous file name returned by NomeFile().
                                Select Case ListStep(1, Contatore)
                                    Case 1
                                        NNomeFile = NEW_DRV_PATH & "NomiUAT.dat"
                                    Case 2
                                        NNomeFile = NEW_DRV_PATH & "NomiParca.dat"
                                    Case 3
                                        NNomeFile = NEW_DRV_PATH & "NomiCoModIn.dat"
                                    Case 4
                                        NNomeFile = NEW_DRV_PATH & "NomiConn.dat"
                                    Case 5
                                        NNomeFile = NEW_DRV_PATH & "NomiAltro.dat"
                                    Case 6
                                        NNomeFile = NEW_DRV_PATH & "NomiGenUsr.dat"
                                End Select
                                ' The caption key is str1642 plus the type; type 4, for example,
                                ' gives str1646.
                                strMsg = GetLocaleString(IDLingua, "str" & 1642 + ListStep(1, Contatore))
                                Call fmainform.ScriviCaption(strMsg)
                                Call fmainform.ScaricaNomi(ListStep(1, Contatore), NNomeFile, strMsg)


                            Else 'Dimensiono non corrette

                                ' A failed check re-queues O_NOMI. The hand-over test further down
                                ' still runs after this branch.
                                N_Attempt += 1

                                If N_Attempt <= 5 Then

                                    fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_NOMI 'E tenta....

                                Else
                                    'Sono esaurite le N_Attempt....

                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    fmainform.ApriScaricato(False)

                                End If

                            End If

                        Else '....se non esiste

                            N_Attempt += 1

                            If N_Attempt <= 5 Then

                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_NOMI 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If
                        '============================

                    Else


                        ' When the current table entry is not O_NOMI, the fetch for the type in
                        ' row 1 is issued without checking any previous file.
                        Select Case ListStep(1, Contatore)

                            Case 1
                                NNomeFile = NEW_DRV_PATH & "NomiUAT.dat"
                            Case 2
                                NNomeFile = NEW_DRV_PATH & "NomiParca.dat"
                            Case 3
                                NNomeFile = NEW_DRV_PATH & "NomiCoModIn.dat"
                            Case 4
                                NNomeFile = NEW_DRV_PATH & "NomiConn.dat"
                            Case 5
                                NNomeFile = NEW_DRV_PATH & "NomiAltro.dat"
                            Case 6
                                NNomeFile = NEW_DRV_PATH & "NomiGenUsr.dat"
                        End Select

                        ' The caption key is computed as in the checked branch, so each type shows
                        ' the same text on either path.
                        strMsg = GetLocaleString(IDLingua, "str" & 1642 + ListStep(1, Contatore))
                        Call fmainform.ScriviCaption(strMsg)
                        Call fmainform.ScaricaNomi(ListStep(1, Contatore), NNomeFile, strMsg)

                    End If


                    ' This test runs after either branch above, including after a retry has been
                    ' queued. It decides whether the walk moves to another O_NOMI entry with
                    ' PrimoAccesso True, or stops so that the next call parses.
                    If ListStep(0, Contatore + 1) = CE64TDriver.CE64TDrv.OpCodeConst.O_NOMI Then
                        Contatore += 1
                        fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                        PrimoAccesso = True
                    Else
                        ' With PrimoAccesso False, the next dispatch of O_NOMI goes to the parse
                        ' branch below and fetches nothing more.
                        PrimoAccesso = False
                    End If


                Else

                    ' All name data is read in one LeggiNomi call, which also receives the CRC
                    ' array. This happens after the last O_NOMI entry; the walk then moves to the
                    ' next step.
                    CentraleXScarico.LeggiNomi(CRC)

                    Contatore += 1
                    fmainform.ReqDaEvadereUp = ListStep(0, Contatore)


                    PrimoAccesso = True


                End If


                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_CHIAVI_EL
                '=================================
                '     SCARICO DATI CHIAVI
                '=================================
                If PrimoAccesso = True Then
                    strMsg = GetLocaleString(IDLingua, "str" & 1649)
                    Call fmainform.ScriviCaption(strMsg)
                    ' Tags.dat is fetched in one block. LeggiTags reads it only after the next
                    ' call has confirmed its size.
                    fmainform.ScaricaChiaviEl(NEW_DRV_PATH & "Tags.dat", strMsg)
                    PrimoAccesso = False
                Else

                    ' As in the other single-block steps, the second phase checks a fixed file
                    ' name and loops over no indices.
                    NNomeFile = NEW_DRV_PATH & "Tags.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette


                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.LeggiTags()

                            ' The hand-over happens only after LeggiTags, so a failed check keeps
                            ' Contatore on this entry through every retry.
                            Contatore += 1
                            fmainform.ReqDaEvadereUp = ListStep(0, Contatore)

                            PrimoAccesso = True


                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then

                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_CHIAVI_EL 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_CHIAVI_EL  'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_AREA_STRUCT
                '=================================
                '     SCARICO DATI AREE
                '=================================

                If PrimoAccesso = True Then
                    ' Areas are shown one-based with two digits. With ListStep(1, Contatore) = 4
                    ' the caption ends in "05 ...", while ScaricaArea receives the zero-based 4.
                    strMsg = GetLocaleString(IDLingua, "str" & 1650) & Format(ListStep(1, Contatore) + 1, "00") & " ..."
                    Call fmainform.ScriviCaption(strMsg)
                    ' Each area fetch overwrites the same Area.dat, so it must be merged before
                    ' the next area is requested.
                    Call fmainform.ScaricaArea(ListStep(1, Contatore), NEW_DRV_PATH & "Area.dat", strMsg)

                    PrimoAccesso = False
                Else

                    ' The second phase always checks Area.dat, whichever area was last requested.
                    NNomeFile = NEW_DRV_PATH & "Area.dat"

                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette


                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.AggiornaAreaDaCentrale()

                            ' Consecutive O_AREA_STRUCT entries are fetched back to back. The walk
                            ' moves to the next entry and fetches it at once, keeping PrimoAccesso
                            ' False so the next call checks Area.dat again. ReqDaEvadereUp is left
                            ' as it is because the request code does not change.
                            If ListStep(0, Contatore + 1) = CE64TDriver.CE64TDrv.OpCodeConst.O_AREA_STRUCT Then
                                Contatore += 1
                                strMsg = GetLocaleString(IDLingua, "str" & 1650) & Format(ListStep(1, Contatore) + 1, "00") & " ..."
                                Call fmainform.ScriviCaption(strMsg)
                                Call fmainform.ScaricaArea(ListStep(1, Contatore), NEW_DRV_PATH & "Area.dat", strMsg)

                            Else

                                ' After the last consecutive area entry, PrimoAccesso returns to
                                ' True and the walk moves past it.
                                PrimoAccesso = True
                                Contatore += 1
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)

                            End If


                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then

                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_AREA_STRUCT 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_AREA_STRUCT 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_PART_STRUCT
                '=================================
                '     SCARICO DATI PARTIZIONI
                '=================================
                If PrimoAccesso = True Then
                    ' ListStep(1, Contatore) serves as the partition cursor and is changed in
                    ' place, so after this step the table entry no longer holds its starting
                    ' index. The first scan moves past partitions whose lookup returns Nothing and
                    ' fetches the first one that exists.
                    While ListStep(1, Contatore) < NMAX_PARTIZIONI - 1

                        strMsg = GetLocaleString(IDLingua, "str" & 1651) & Format(ListStep(1, Contatore) + 1, "00") & " ..."
                        Call fmainform.ScriviCaption(strMsg)


                        ' Partition keys are one-based with two digits: cursor 0 looks up "P01",
                        ' cursor 9 looks up "P10".
                        obj3 = CentraleXScarico.Partizioni("P" & Format(ListStep(1, Contatore) + 1, "00"))

                        ' Every partition is asked, as the users are: only its own record tells
                        ' whether it is assigned, and the read's new plant has none assigned.
                        If obj3 IsNot Nothing Then

                            fmainform.ScaricaPartizione(ListStep(1, Contatore), NEW_DRV_PATH & "Partizione.dat", strMsg)

                            PrimoAccesso = False

                            Exit While

                        Else

                            ' Only a missing partition advances the cursor in this loop. A found
                            ' one exits with the cursor still on it, so the second phase can
                            ' continue from there.
                            ListStep(1, Contatore) += 1


                            ' Once the cursor reaches NMAX_PARTIZIONI - 1, the walk moves on with
                            ' PrimoAccesso still True. The While condition would also stop at that
                            ' value.
                            If ListStep(1, Contatore) = (NMAX_PARTIZIONI - 1) Then
                                Contatore += 1
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                                Exit While
                            End If


                        End If

                    End While
                Else

                    ' Partizione.dat is reused for every partition. The index of the block just
                    ' received is the cursor value.
                    NNomeFile = NEW_DRV_PATH & "Partizione.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette


                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.AggiornaPartizioneDaCentrale()

                            ' j records whether the loop below issued another fetch. The step ends
                            ' only when j is 0 and the cursor stands at NMAX_PARTIZIONI - 1.
                            Dim j As Byte = 0

                            ' The cursor is advanced before each lookup, so the partition just
                            ' merged is not fetched again. For example, after index 2 has been
                            ' merged, the loop looks at index 3, "P04", first.
                            While ListStep(1, Contatore) < NMAX_PARTIZIONI - 1

                                ListStep(1, Contatore) += 1
                                strMsg = GetLocaleString(IDLingua, "str" & 1651) & Format(ListStep(1, Contatore) + 1, "00") & " ..."
                                Call fmainform.ScriviCaption(strMsg)


                                obj3 = CentraleXScarico.Partizioni("P" & Format(ListStep(1, Contatore) + 1, "00"))

                                If obj3 IsNot Nothing Then

                                    fmainform.ScaricaPartizione(ListStep(1, Contatore), NNomeFile, strMsg)

                                    j = 1

                                    Exit While

                                End If

                            End While

                            ' If the cursor already stands at NMAX_PARTIZIONI - 1 on entry, the
                            ' loop does not run, j stays 0, and the step ends on this call. If the
                            ' last lookups all return Nothing, the cursor reaches that value with
                            ' j still 0 and the step ends the same way.
                            If ListStep(1, Contatore) = (NMAX_PARTIZIONI - 1) And j = 0 Then
                                PrimoAccesso = True
                                Contatore += 1
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                            End If

                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then

                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_PART_STRUCT 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_PART_STRUCT 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_KEYB_STRUCT
                '=================================
                '     SCARICO DATI TASTIERE
                '=================================
                If PrimoAccesso = True Then
                    ' Keyboards are scanned from the cursor up to NMAX_TASTIERE - 1. Unlike
                    ' partitions, keys are not shifted by one: cursor 0 looks up "T00".
                    While ListStep(1, Contatore) < NMAX_TASTIERE

                        strMsg = GetLocaleString(IDLingua, "str" & 1652) & Format(ListStep(1, Contatore), "00") & " ..."
                        Call fmainform.ScriviCaption(strMsg)

                        ' Like the partition scan, this advances ListStep(1, Contatore) in place
                        ' while it looks for a keyboard to fetch.
                        obj4 = CentraleXScarico.Tastiere("T" & Format(ListStep(1, Contatore), "00"))

                        ' Presente is read without a Nothing test, so Tastiere must return an
                        ' object for every key from "T00" up to NMAX_TASTIERE - 1.
                        If obj4.Presente = True Then
                            fmainform.ScaricaTastiera(ListStep(1, Contatore), NEW_DRV_PATH & "Tastiera.dat", strMsg)

                            PrimoAccesso = False
                            Exit While
                        Else
                            ListStep(1, Contatore) += 1
                        End If

                        ' The walk moves on once every index up to NMAX_TASTIERE - 1 has been
                        ' found absent. PrimoAccesso stays True for the next step.
                        If ListStep(1, Contatore) = NMAX_TASTIERE Then
                            Contatore += 1
                            fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                            Exit While
                        End If
                    End While
                Else

                    ' Tastiera.dat holds the keyboard at the current cursor value, which is also
                    ' the index passed to ScaricaTastiera.
                    NNomeFile = NEW_DRV_PATH & "Tastiera.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette


                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.AggiornaTastieraDaCentrale()

                            ' j marks whether another keyboard fetch was issued in this call.
                            Dim j As Byte = 0

                            ' The second phase increments before the lookup, so its last index is
                            ' NMAX_TASTIERE - 1. That is the same final index the first scan
                            ' reaches.
                            While ListStep(1, Contatore) < NMAX_TASTIERE - 1

                                ListStep(1, Contatore) += 1

                                strMsg = GetLocaleString(IDLingua, "str" & 1652) & Format(ListStep(1, Contatore), "00") & " ..."
                                Call fmainform.ScriviCaption(strMsg)

                                obj4 = CentraleXScarico.Tastiere("T" & Format(ListStep(1, Contatore), "00"))

                                If obj4.Presente = True Then

                                    fmainform.ScaricaTastiera(ListStep(1, Contatore), NNomeFile, strMsg)

                                    j = 1

                                    Exit While

                                End If

                            End While

                            ' The step ends only when the cursor is on the last keyboard and
                            ' nothing further was fetched. A present keyboard at that index is
                            ' still fetched and merged first.
                            If ListStep(1, Contatore) = (NMAX_TASTIERE - 1) And j = 0 Then
                                PrimoAccesso = True
                                Contatore += 1
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                            End If

                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then

                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_KEYB_STRUCT 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_KEYB_STRUCT 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_MOD_IN_OUT_STRUCT
                '=================================
                '     SCARICO DATI MODULI IO
                '=================================
                If PrimoAccesso = True Then
                    ' The step covers one kind of module, chosen by ListStep(1, Contatore): 0
                    ' scans input modules, any other value scans outputs. TipoDaScaricare keeps
                    ' that choice for the second phase, which needs it for the update type.
                    NumeroDaScaricare = 0
                    TipoDaScaricare = ListStep(1, Contatore)

                    ' NumeroDaScaricare was just set to 0, so both scans start from module 0
                    ' whatever the table holds. Only the kind is read from the table.
                    Select Case TipoDaScaricare

                        Case 0

                            ' ResetLinee runs before the input scan. ResetUscite plays the same
                            ' part for the output scan below.
                            CentraleXScarico.ResetLinee()

                            While NumeroDaScaricare < NMAX_MODULI_INPUT


                                strMsg = GetLocaleString(IDLingua, "str" & 1653) & Format(NumeroDaScaricare, "00") & " ..."

                                ' Input module keys use the zero-based index: NumeroDaScaricare 0
                                ' looks up "I00".
                                obj2 = CentraleXScarico.ModuliInput("I" & Format(NumeroDaScaricare, "00"))

                                If obj2 IsNot Nothing Then

                                    ' 2 + TipoDaScaricare is 2 for inputs and 3 when the parameter
                                    ' is 1. The same value is passed to AggiornaModIODaCentrale
                                    ' once the file has arrived.
                                    If obj2.Presente = True Then

                                        'OK. L'ho trovato!

                                        fmainform.ScaricaModuliIO(NEW_DRV_PATH & "ModIO.dat", NumeroDaScaricare, 2 + TipoDaScaricare, 0)

                                        PrimoAccesso = False
                                        Exit While

                                    Else
                                        NumeroDaScaricare += 1
                                        ' When no input module is present, the parameter is
                                        ' rewritten to 1 while PrimoAccesso stays True and the
                                        ' request code is unchanged. The next call therefore runs
                                        ' this case again as an output scan of the same table
                                        ' entry.
                                        If NumeroDaScaricare = NMAX_MODULI_INPUT Then
                                            NumeroDaScaricare = 0
                                            ListStep(1, Contatore) = 1
                                            Exit While
                                        End If

                                    End If ' presente

                                Else ' nothing
                                    ' A lookup returning Nothing abandons the whole read, not only
                                    ' this step.
                                    fmainform.VisualizzaGaugeBar(False)
                                    fmainform.ApriScaricato(False)
                                    Exit While

                                End If

                            End While

                        Case Else

                            ' The output scan is the only path here that moves the walk forward.
                            ' So a single entry with parameter 0 covers inputs first and then
                            ' outputs.
                            CentraleXScarico.ResetUscite()

                            While NumeroDaScaricare < NMAX_MODULI_OUTPUT

                                strMsg = GetLocaleString(IDLingua, "str" & 1654) & Format(NumeroDaScaricare, "00") & " ..."
                                Call fmainform.ScriviCaption(strMsg)

                                ' Output keys also start at "O00", with no shift by one.
                                obj2 = CentraleXScarico.ModuliOutput("O" & Format(NumeroDaScaricare, "00"))

                                If obj2 IsNot Nothing Then

                                    If obj2.Presente = True Then

                                        'OK. L'ho trovato!

                                        fmainform.ScaricaModuliIO(NEW_DRV_PATH & "ModIO.dat", NumeroDaScaricare, 2 + TipoDaScaricare, 0)

                                        PrimoAccesso = False
                                        Exit While

                                    Else
                                        NumeroDaScaricare += 1
                                        ' When no output module is present, the walk moves to the
                                        ' next entry. PrimoAccesso stays True and
                                        ' NumeroDaScaricare is reset for later scans.
                                        If NumeroDaScaricare = NMAX_MODULI_OUTPUT Then
                                            NumeroDaScaricare = 0
                                            Contatore += 1
                                            fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                                            Exit While
                                        End If

                                    End If ' presente

                                Else ' nothing
                                    fmainform.VisualizzaGaugeBar(False)
                                    fmainform.ApriScaricato(False)
                                    Exit While

                                End If

                            End While
                    End Select

                Else


                    ' ModIO.dat is shared by inputs and outputs. The update type, 2 +
                    ' TipoDaScaricare, tells AggiornaModIODaCentrale which list the block belongs
                    ' to.
                    NNomeFile = NEW_DRV_PATH & "ModIO.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette


                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.AggiornaModIODaCentrale(2 + TipoDaScaricare)

                            ' j marks whether another module fetch was issued in this call.
                            Dim j As Byte = 0


                            ' TipoDaScaricare, saved in the first phase, decides which list
                            ' continues.
                            If TipoDaScaricare = 0 Then

                                ' Incrementing before the lookup makes NMAX_MODULI_INPUT - 1 the
                                ' last input index visited, the same bound as the first scan.
                                While NumeroDaScaricare < NMAX_MODULI_INPUT - 1


                                    NumeroDaScaricare += 1
                                    strMsg = GetLocaleString(IDLingua, "str" & 1653) & Format(NumeroDaScaricare, "00") & " ..."

                                    obj2 = CentraleXScarico.ModuliInput("I" & Format(NumeroDaScaricare, "00"))

                                    If obj2 IsNot Nothing Then

                                        If obj2.Presente = True Then


                                            fmainform.ScaricaModuliIO(NNomeFile, NumeroDaScaricare, 2 + TipoDaScaricare, 0)

                                            j = 1

                                            Exit While

                                        End If

                                    Else
                                        fmainform.VisualizzaGaugeBar(False)
                                        fmainform.ApriScaricato(False)
                                        Exit While
                                    End If

                                End While


                                ' With the inputs exhausted, the step switches to outputs as the
                                ' first phase does. The parameter becomes 1 and PrimoAccesso
                                ' becomes True, while the request code stays O_MOD_IN_OUT_STRUCT.
                                If NumeroDaScaricare = NMAX_MODULI_INPUT - 1 And j = 0 Then
                                    NumeroDaScaricare = 0
                                    ListStep(1, Contatore) = 1
                                    PrimoAccesso = True
                                End If

                            Else

                                j = 0

                                ' j is cleared again here before the output loop.
                                While NumeroDaScaricare < NMAX_MODULI_OUTPUT - 1

                                    NumeroDaScaricare += 1

                                    strMsg = GetLocaleString(IDLingua, "str" & 1654) & Format(NumeroDaScaricare, "00") & " ..."
                                    Call fmainform.ScriviCaption(strMsg)

                                    obj2 = CentraleXScarico.ModuliOutput("O" & Format(NumeroDaScaricare, "00"))


                                    If obj2 IsNot Nothing Then

                                        If obj2.Presente = True Then
                                            fmainform.ScaricaModuliIO(NNomeFile, NumeroDaScaricare, 2 + TipoDaScaricare, 0)

                                            j = 1

                                            Exit While

                                        End If

                                    Else

                                        fmainform.VisualizzaGaugeBar(False)
                                        fmainform.ApriScaricato(False)

                                        Exit While

                                    End If

                                End While


                                ' The output list finishing with no further fetch ends the whole
                                ' table entry.
                                If NumeroDaScaricare = NMAX_MODULI_OUTPUT - 1 And j = 0 Then
                                    NumeroDaScaricare = 0
                                    PrimoAccesso = True
                                    Contatore += 1
                                    fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                                End If

                            End If

                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then

                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_MOD_IN_OUT_STRUCT 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_MOD_IN_OUT_STRUCT 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_LINEA_STRUCT
                '=================================
                '     SCARICO DATI LINEE
                '=================================
                If PrimoAccesso = True Then
                    Dim obj5 As CLinea
                    NumeroDaScaricare = 0
                    ' Lines run over NMAX_LINEE + 1 indices, 0 to NMAX_LINEE. Keys are one-based,
                    ' so index 0 is "L01" and the last index looks up the key one past NMAX_LINEE.
                    While NumeroDaScaricare < NMAX_LINEE + 1

                        strMsg = GetLocaleString(IDLingua, "str" & 1655) & Format(NumeroDaScaricare + 1, "00") & " ..."
                        Call fmainform.ScriviCaption(strMsg)

                        ' NumeroDaScaricare is reset to 0 above, so this scan always starts at the
                        ' first line. Unlike partitions and keyboards, ListStep(1, Contatore) is
                        ' not read.
                        obj5 = CentraleXScarico.Linee("L" & Format(NumeroDaScaricare + 1, "00"))

                        If obj5 IsNot Nothing Then

                            ' Only lines whose Definita is True are fetched. The others are passed
                            ' over without any file exchange.
                            If obj5.Definita = True Then

                                'Verifico se è uno dei deviatori
                                If NumeroDaScaricare = NMAX_LINEE Then

                                    'Se è il deviatore invio l'indirizzo corretto per la form
                                    fmainform.ScaricaLinea(NMAX_LINEE_PROTOCOLLO, NEW_DRV_PATH & "Linea.dat", strMsg)

                                Else

                                    'Altrimenti invio l'indirizzo corretto per la form
                                    fmainform.ScaricaLinea(NumeroDaScaricare, NEW_DRV_PATH & "Linea.dat", strMsg)

                                End If

                                PrimoAccesso = False
                                Exit While

                            Else

                                NumeroDaScaricare += 1
                                ' With no defined line, the walk moves on while PrimoAccesso stays
                                ' True, ready for the next step's fetch.
                                If NumeroDaScaricare = NMAX_LINEE + 1 Then
                                    NumeroDaScaricare = 0
                                    Contatore = Contatore + 1
                                    fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                                    Exit While
                                End If

                            End If
                        Else ' non inizializzata x anomalia
                            ' A line lookup returning Nothing abandons the read, as in the other
                            ' scans.
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)
                            Exit While
                        End If
                    End While

                Else


                    NNomeFile = NEW_DRV_PATH & "Linea.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette


                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.AggiornaLineaDaCentrale()

                            Dim j As Byte = 0

                            ' The cursor is incremented first, so the last index visited is
                            ' NMAX_LINEE, the same final index as the first scan.
                            While NumeroDaScaricare < NMAX_LINEE

                                NumeroDaScaricare += 1
                                strMsg = GetLocaleString(IDLingua, "str" & 1655) & Format(NumeroDaScaricare + 1, "00") & " ..."
                                Call fmainform.ScriviCaption(strMsg)

                                Dim obj5 As CLinea
                                obj5 = CentraleXScarico.Linee("L" & Format(NumeroDaScaricare + 1, "00"))

                                If obj5 IsNot Nothing Then

                                    If obj5.Definita = True Then

                                        'Verifico se è uno dei deviatori
                                        If NumeroDaScaricare = NMAX_LINEE Then

                                            'Se è il deviatore invio l'indirizzo corretto per la form
                                            fmainform.ScaricaLinea(NMAX_LINEE_PROTOCOLLO, NNomeFile, strMsg)

                                        Else

                                            'Altrimenti invio l'indirizzo corretto per la form
                                            fmainform.ScaricaLinea(NumeroDaScaricare, NNomeFile, strMsg)

                                        End If

                                        j = 1

                                        Exit While


                                    End If
                                Else
                                    fmainform.VisualizzaGaugeBar(False)
                                    fmainform.ApriScaricato(False)
                                    Exit While
                                End If

                            End While

                            ' The step ends when the last index has been passed without a further
                            ' fetch. NumeroDaScaricare is reset for the next scan.
                            If NumeroDaScaricare = NMAX_LINEE And j = 0 Then
                                NumeroDaScaricare = 0
                                PrimoAccesso = True
                                Contatore += 1
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                            End If

                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then


                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_LINEA_STRUCT 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then


                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_LINEA_STRUCT 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_USCITA_STRUCT
                '=================================
                '     SCARICO DATI USCITE
                '=================================
                If PrimoAccesso = True Then
                    Dim obj6 As CUscita
                    ' Outputs are handled in batches of 20 that begin at ListStep(1, Contatore). A
                    ' start of 20 covers indices 20 to 39, looked up as "U21" to "U40".
                    NumeroDaScaricare = ListStep(1, Contatore)

                    ' The bound is recomputed from the table on every pass, and the table entry is
                    ' not changed here.
                    While NumeroDaScaricare < ListStep(1, Contatore) + 20

                        strMsg = GetLocaleString(IDLingua, "str" & 1656) & Format(NumeroDaScaricare + 1, "00") & " ..."
                        Call fmainform.ScriviCaption(strMsg)

                        obj6 = CentraleXScarico.Uscite("U" & Format(NumeroDaScaricare + 1, "00"))


                        If obj6 IsNot Nothing Then

                            If obj6.Definita = True Then

                                fmainform.ScaricaUscita(NumeroDaScaricare, NEW_DRV_PATH & "Uscita.dat", strMsg)

                                PrimoAccesso = False
                                Exit While

                            Else

                                NumeroDaScaricare += 1
                                ' When the batch has no defined output, the walk advances but
                                ' NumeroDaScaricare stays at start + 20 and PrimoAccesso stays
                                ' True. The loop then stops by its own condition.
                                If NumeroDaScaricare = ListStep(1, Contatore) + 20 Then
                                    Contatore += 1
                                    fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                                End If

                            End If

                        Else
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                            Exit While
                        End If

                    End While

                Else

                    NNomeFile = NEW_DRV_PATH & "Uscita.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.AggiornaUscitaDaCentrale()


                            Dim j As Byte = 0

                            ' The second phase stops at the last index of the batch, start + 19,
                            ' or at NMAX_USCITE - 1 if that comes first. With start 20 the last
                            ' index is 39, unless NMAX_USCITE - 1 is lower.
                            While NumeroDaScaricare < ListStep(1, Contatore) + 19 And NumeroDaScaricare < NMAX_USCITE - 1

                                NumeroDaScaricare += 1
                                strMsg = GetLocaleString(IDLingua, "str" & 1656) & Format(NumeroDaScaricare + 1, "00") & " ..."

                                Call fmainform.ScriviCaption(strMsg)


                                Dim obj6 As CUscita
                                obj6 = CentraleXScarico.Uscite("U" & Format(NumeroDaScaricare + 1, "00"))

                                If obj6 IsNot Nothing Then

                                    If obj6.Definita = True Then

                                        fmainform.ScaricaUscita(NumeroDaScaricare, NNomeFile, strMsg)

                                        j = 1

                                        Exit While

                                    End If
                                Else
                                    fmainform.VisualizzaGaugeBar(False)
                                    fmainform.ApriScaricato(False)
                                    Exit While
                                End If

                            End While

                            ' Either limit ends the step, provided no further fetch was issued in
                            ' this call.
                            If (NumeroDaScaricare = ListStep(1, Contatore) + 19 Or NumeroDaScaricare = NMAX_USCITE - 1) And j = 0 Then
                                NumeroDaScaricare = 0
                                PrimoAccesso = True
                                Contatore += 1
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                            End If

                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then

                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_USCITA_STRUCT 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_USCITA_STRUCT 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_USER_STRUCT
                '=================================
                '     SCARICO DATI UTENTI
                '=================================
                Dim obj7 As CUtente
                ' User indices fall into ranges. Below NMAX_UTENTI they are "XU" users. The next
                ' eight are "XM" entries, then "XTI" at NMAX_UTENTI + 8 and "XTA" at NMAX_UTENTI +
                ' 9. There is no presence test: an index is fetched whenever its object exists.
                If PrimoAccesso = True Then
                    ' The batch start comes from the table, and the first fetch of every batch is
                    ' made here.
                    NumeroDaScaricare = ListStep(1, Contatore)

                    ' A start of NMAX_UTENTI or above begins the batch in the "XM" range.
                    If NumeroDaScaricare < NMAX_UTENTI Then

                        strMsg = GetLocaleString(IDLingua, "str" & 1657) & Format(NumeroDaScaricare + 1, "00") & " ..."

                        obj7 = CentraleXScarico.Utenti("XU" & Format(NumeroDaScaricare + 1, "00"))

                        If obj7 IsNot Nothing Then
                            Call fmainform.ScriviCaption(strMsg)

                            fmainform.ScaricaUtente(NumeroDaScaricare, NEW_DRV_PATH & "Utente.dat", strMsg)

                            PrimoAccesso = False

                        Else
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)
                            'errore funzione di allocazione/get fallita.
                        End If

                    Else ' numeroDascaricare
                        ' Indices from NMAX_UTENTI up are looked up as "XM" plus a one-digit
                        ' number counted from 1. For example, NumeroDaScaricare = NMAX_UTENTI + 2
                        ' gives "XM3".
                        strMsg = GetLocaleString(IDLingua, "str" & 1897) & Format(NumeroDaScaricare + 1 - NMAX_UTENTI, "0") & " ..."

                        obj7 = CentraleXScarico.Utenti("XM" & Format(NumeroDaScaricare + 1 - NMAX_UTENTI, "0"))

                        If obj7 IsNot Nothing Then
                            Call fmainform.ScriviCaption(strMsg)

                            ' The index sent to the form is shifted by NMAX_UTENTI_PROTOCOLLO -
                            ' NMAX_UTENTI, so these entries come after the full range of protocol
                            ' user slots.
                            fmainform.ScaricaUtente(NumeroDaScaricare + (NMAX_UTENTI_PROTOCOLLO - NMAX_UTENTI), NEW_DRV_PATH & "Utente.dat", strMsg)

                            PrimoAccesso = False

                        Else
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)
                            'errore funzione di allocazione/get fallita.
                        End If
                    End If
                Else

                    NNomeFile = NEW_DRV_PATH & "Utente.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.AggiornaUtenteDaCentrale()

                            ' Batches hold 16 entries, from start to start + 15, and never pass
                            ' NMAX_UTENTI + 9. With start 0, the first phase fetches index 0 and
                            ' this branch fetches 1 to 15. The check after index 15 has been
                            ' merged ends the step.
                            If NumeroDaScaricare < ListStep(1, Contatore) + 15 And NumeroDaScaricare < NMAX_UTENTI + 9 Then

                                NumeroDaScaricare += 1

                                ' The index is incremented first, then matched to its range. Only
                                ' the "XU" range passes it to the form unshifted.
                                If NumeroDaScaricare < NMAX_UTENTI Then
                                    strMsg = GetLocaleString(IDLingua, "str" & 1657) & Format(NumeroDaScaricare + 1, "00") & " ..."

                                    Call fmainform.ScriviCaption(strMsg)

                                    obj7 = CentraleXScarico.Utenti("XU" & Format(NumeroDaScaricare + 1, "00"))

                                    If obj7 IsNot Nothing Then

                                        Call fmainform.ScriviCaption(strMsg)
                                        fmainform.ScaricaUtente(NumeroDaScaricare, NNomeFile, strMsg)

                                    Else
                                        fmainform.VisualizzaGaugeBar(False)
                                        fmainform.ApriScaricato(False)
                                    End If

                                ElseIf NumeroDaScaricare > NMAX_UTENTI - 1 And NumeroDaScaricare <= NMAX_UTENTI + 7 Then

                                    strMsg = GetLocaleString(IDLingua, "str" & 1897) & Format(NumeroDaScaricare + 1 - NMAX_UTENTI, "0") & " ..."

                                    obj7 = CentraleXScarico.Utenti("XM" & Format(NumeroDaScaricare + 1 - NMAX_UTENTI, "0"))

                                    If obj7 IsNot Nothing Then
                                        Call fmainform.ScriviCaption(strMsg)
                                        fmainform.ScaricaUtente(NumeroDaScaricare + (NMAX_UTENTI_PROTOCOLLO - NMAX_UTENTI), NNomeFile, strMsg)
                                    Else
                                        fmainform.VisualizzaGaugeBar(False)
                                        fmainform.ApriScaricato(False)
                                    End If
                                ElseIf NumeroDaScaricare = NMAX_UTENTI + 8 Then

                                    ' At NMAX_UTENTI + 8 the lookup key is "XTI". The form index
                                    ' is shifted as for the "XM" entries.
                                    strMsg = GetLocaleString(IDLingua, "str" & 1899)

                                    obj7 = CentraleXScarico.Utenti("XTI")
                                    If obj7 IsNot Nothing Then
                                        Call fmainform.ScriviCaption(strMsg)
                                        fmainform.ScaricaUtente(NumeroDaScaricare + (NMAX_UTENTI_PROTOCOLLO - NMAX_UTENTI), NNomeFile, strMsg)
                                    Else
                                        fmainform.VisualizzaGaugeBar(False)
                                        fmainform.ApriScaricato(False)
                                    End If

                                ElseIf NumeroDaScaricare = NMAX_UTENTI + 9 Then
                                    ' NMAX_UTENTI + 9 is the last index any batch reaches; its
                                    ' lookup key is "XTA".
                                    strMsg = GetLocaleString(IDLingua, "str" & 1898)

                                    obj7 = CentraleXScarico.Utenti("XTA")
                                    If obj7 IsNot Nothing Then
                                        Call fmainform.ScriviCaption(strMsg)
                                        fmainform.ScaricaUtente(NumeroDaScaricare + (NMAX_UTENTI_PROTOCOLLO - NMAX_UTENTI), NNomeFile, strMsg)
                                    Else
                                        fmainform.VisualizzaGaugeBar(False)
                                        fmainform.ApriScaricato(False)
                                    End If
                                End If

                            Else

                                ' The batch is over, so the walk moves on and the next step starts
                                ' with its fetch.
                                PrimoAccesso = True
                                Contatore += 1
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)

                            End If

                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then

                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_USER_STRUCT 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then

                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_USER_STRUCT 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================


                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_FEST_STRUCT
                '=================================
                '     SCARICO DATI FESTE
                '=================================

                If ((PrimoAccesso = True)) Then


                    ' AzzeraFeste runs every time this step starts, before Festa.dat is fetched. A
                    ' retry does not call it again, because PrimoAccesso stays False.
                    CentraleXScarico.AzzeraFeste()

                    strMsg = GetLocaleString(IDLingua, "str" & 1659)
                    Call fmainform.ScriviCaption(strMsg)

                    ' The holidays arrive in one block, so this step needs no index.
                    fmainform.ScaricaFeste(NEW_DRV_PATH & "Festa.dat")

                    PrimoAccesso = False

                Else

                    NNomeFile = NEW_DRV_PATH & "Festa.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.AggiornaFesteDaCentrale()

                            ' After AggiornaFesteDaCentrale the walk moves on with PrimoAccesso
                            ' True.
                            PrimoAccesso = True
                            Contatore += 1
                            fmainform.ReqDaEvadereUp = ListStep(0, Contatore)

                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then
                                fmainform.lblGauge1.Text = strMsg
                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_FEST_STRUCT 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then
                            fmainform.lblGauge1.Text = strMsg
                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_FEST_STRUCT 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_ACTION_STRUCT_AREA
                '=================================
                '     SCARICO DATI AZIONI
                '=================================
                If PrimoAccesso = True Then
                    ' Each O_ACTION_STRUCT_AREA entry names one area in ListStep(1, Contatore).
                    ' The caption shows it one-based, so area 0 appears as "01".
                    NumeroDaScaricare = ListStep(1, Contatore)
                    strMsg = GetLocaleString(IDLingua, "str" & 1660) & Format(NumeroDaScaricare + 1, "00") & " ..."
                    Call fmainform.ScriviCaption(strMsg)
                    fmainform.ScaricaAzioni(NumeroDaScaricare, NEW_DRV_PATH & "AzioniArea.dat", strMsg)

                    PrimoAccesso = False
                Else

                    NNomeFile = NEW_DRV_PATH & "AzioniArea.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette


                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.AggiornaAzioniAreaDaCentrale()



                            ' For a following entry with the same code, the area number is taken
                            ' as NumeroDaScaricare + 1, and that entry's own parameter is not
                            ' read. The table must therefore list consecutive areas for the two to
                            ' match. The fetch is issued at once and PrimoAccesso stays False.
                            If ListStep(0, Contatore + 1) = CE64TDriver.CE64TDrv.OpCodeConst.O_ACTION_STRUCT_AREA Then
                                Contatore += 1
                                NumeroDaScaricare += 1
                                strMsg = GetLocaleString(IDLingua, "str" & 1660) & Format(NumeroDaScaricare + 1, "00") & " ..."
                                Call fmainform.ScriviCaption(strMsg)
                                fmainform.ScaricaAzioni(NumeroDaScaricare, NNomeFile, strMsg)

                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                            Else

                                ' After the last consecutive entry, PrimoAccesso returns to True
                                ' for the next step.
                                Contatore += 1
                                PrimoAccesso = True
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                            End If


                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then
                                fmainform.lblGauge1.Text = strMsg
                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_ACTION_STRUCT_AREA 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)


                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then
                            fmainform.lblGauge1.Text = strMsg
                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_ACTION_STRUCT_AREA 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================

                '=================================
            Case 17, 18
                '=================================
                '     SCARICO DATI CANALI
                '=================================
                If PrimoAccesso = True Then
                    ' Requests 17 and 18 share this case, and the starting channel comes from the
                    ' table entry.
                    NumeroDaScaricare = ListStep(1, Contatore)

                    ' Channels come in four groups, chosen by the start in ListStep(1, Contatore):
                    ' 0 to 3, 4 to 7, 8 to 19 and 20 to 31. The first scan uses the exclusive
                    ' bounds 4, 8, 20 and 32.
                    Select Case ListStep(1, Contatore)
                        Case 0
                            bytMaxCanale = 4
                        Case 4
                            bytMaxCanale = 8
                        Case 8
                            bytMaxCanale = 20
                        Case 20
                            bytMaxCanale = 32
                    End Select

                    While NumeroDaScaricare < bytMaxCanale

                        strMsg = GetLocaleString(IDLingua, "str" & 1662) & Format(NumeroDaScaricare + 1, "00") & " ..."
                        Call fmainform.ScriviCaption(strMsg)

                        ' Channel keys are one-based with two digits: channel 0 looks up "N01".
                        obj = CentraleXScarico.Canali("N" & Format(NumeroDaScaricare + 1, "00"))

                        If obj IsNot Nothing Then

                            ' Only channels with Presente equal to 1 are fetched. Tipo 1 uses
                            ' ScaricaCanale and any other type uses ScaricaCanaleAD; both write
                            ' Canale.dat.
                            If obj.Presente = 1 Then

                                If obj.Tipo = 1 Then
                                    fmainform.ScaricaCanale(NumeroDaScaricare, NEW_DRV_PATH & "Canale.dat", strMsg)
                                Else
                                    fmainform.ScaricaCanaleAD(NumeroDaScaricare, NEW_DRV_PATH & "Canale.dat", strMsg)
                                End If

                                PrimoAccesso = False
                                Exit While

                            End If

                            ' Channels that are not present fall through to this increment.
                            ' Reaching the group bound moves the walk on with PrimoAccesso still
                            ' True.
                            NumeroDaScaricare += 1
                            If NumeroDaScaricare = bytMaxCanale Then
                                Contatore += 1
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                                Exit While
                            End If

                        Else
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)
                            Exit While
                        End If

                    End While

                Else

                    NNomeFile = NEW_DRV_PATH & "Canale.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                            'Ok. Siamo riusciti.

                            Call CentraleXScarico.AggiornaCanaleDaCentrale()

                            Dim j As Byte = 0

                            ' The second-phase bounds are one lower (3, 7 and 19) because the
                            ' cursor is incremented before the lookup, so the last index visited
                            ' matches the first scan. For the group starting at 20 the bound is
                            ' SND_VALID.
                            Select Case ListStep(1, Contatore)
                                Case 0
                                    bytMaxCanale = 3
                                Case 4
                                    bytMaxCanale = 7
                                Case 8
                                    bytMaxCanale = 19
                                Case 20
                                    bytMaxCanale = SND_VALID
                            End Select

                            ' The loop runs on from the channel just merged, held in
                            ' NumeroDaScaricare since the first phase.
                            While NumeroDaScaricare < bytMaxCanale

                                NumeroDaScaricare += 1
                                strMsg = GetLocaleString(IDLingua, "str" & 1662) & Format(NumeroDaScaricare + 1, "00") & " ..."
                                Call fmainform.ScriviCaption(strMsg)

                                obj = CentraleXScarico.Canali("N" & Format(NumeroDaScaricare + 1, "00"))

                                If obj IsNot Nothing Then

                                    If obj.Presente = 1 Then

                                        If obj.Tipo = 1 Then
                                            fmainform.ScaricaCanale(NumeroDaScaricare, NNomeFile, strMsg)
                                        Else
                                            fmainform.ScaricaCanaleAD(NumeroDaScaricare, NNomeFile, strMsg)
                                        End If

                                        j = 1

                                        Exit While

                                    End If
                                Else
                                    fmainform.VisualizzaGaugeBar(False)
                                    fmainform.ApriScaricato(False)
                                    Exit While
                                End If

                            End While

                            ' The group ends when its bound is reached with no further fetch.
                            ' NumeroDaScaricare is then reset and PrimoAccesso becomes True.
                            If NumeroDaScaricare = bytMaxCanale And j = 0 Then
                                NumeroDaScaricare = 0
                                Contatore += 1
                                PrimoAccesso = True
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)
                            End If

                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then
                                fmainform.lblGauge1.Text = strMsg
                                ' With obj Nothing, the request code already in ReqDaEvadereUp, 17
                                ' or 18, is kept for the retry. Otherwise Tipo 1 selects 17 and
                                ' any other type selects 18.
                                If obj Is Nothing Then
                                    fmainform.ReqDaEvadereUp = fmainform.ReqDaEvadereUp 'E tenta....
                                ElseIf obj.Tipo = 1 Then
                                    fmainform.ReqDaEvadereUp = 17 'E tenta....
                                Else
                                    fmainform.ReqDaEvadereUp = 18 'E tenta....
                                End If

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then
                            fmainform.lblGauge1.Text = strMsg
                            If obj Is Nothing Then
                                fmainform.ReqDaEvadereUp = fmainform.ReqDaEvadereUp 'E tenta....
                            ElseIf obj.Tipo = 1 Then
                                fmainform.ReqDaEvadereUp = 17 'E tenta....
                            Else
                                fmainform.ReqDaEvadereUp = 18 'E tenta....
                            End If

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================

                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_RUBRICA_STRUCT
                Dim obj8 As CConnessione 'oggetto generico di tipo connessione
                '=================================
                '     SCARICO DATI CONNESSIONI
                '=================================
                If PrimoAccesso = True Then
                    ' Connections come in batches of 16, from start to start + 15. Keys are
                    ' one-based, so start 0 begins at "R01". Each connection is fetched whenever
                    ' its lookup returns an object; there is no presence test.
                    NumeroDaScaricare = ListStep(1, Contatore)
                    strMsg = GetLocaleString(IDLingua, "str" & 1663) & Format((NumeroDaScaricare + 1), "00") & " ..."
                    Call fmainform.ScriviCaption(strMsg)
                    fmainform.ScaricaRubrica(NumeroDaScaricare, NEW_DRV_PATH & "Connessione.dat", strMsg)

                    PrimoAccesso = False
                Else

                    NNomeFile = NEW_DRV_PATH & "Connessione.dat"
                    '============================
                    If System.IO.File.Exists(NNomeFile) = True Then 'Il file è esistente......

                        If FileLen(NNomeFile) = LenFileAttesa Then '..se ha dimensioni corrette

                            Call CentraleXScarico.AggiornaRubricaDaCentrale()

                            ' After the block for start + 15 has been merged, this test fails and
                            ' the walk moves on.
                            If NumeroDaScaricare < ListStep(1, Contatore) + 15 Then
                                NumeroDaScaricare += 1
                                strMsg = GetLocaleString(IDLingua, "str" & 1663) & Format((NumeroDaScaricare + 1), "00") & " ..."
                                Call fmainform.ScriviCaption(strMsg)


                                ' A lookup returning Nothing abandons the read and issues no fetch
                                ' for that connection.
                                obj8 = CentraleXScarico.Connessioni("R" & Format(NumeroDaScaricare + 1, "00"))

                                If obj8 IsNot Nothing Then

                                    fmainform.ScaricaRubrica(NumeroDaScaricare, NNomeFile, strMsg)

                                Else
                                    fmainform.VisualizzaGaugeBar(False)
                                    fmainform.ApriScaricato(False)
                                End If

                            Else

                                ' The walk leaves the batch with PrimoAccesso True, so the next
                                ' step begins with its own fetch.
                                Contatore += 1
                                PrimoAccesso = True
                                fmainform.ReqDaEvadereUp = ListStep(0, Contatore)

                            End If


                        Else 'Dimensiono non corrette

                            N_Attempt += 1

                            If N_Attempt <= 5 Then
                                fmainform.lblGauge1.Text = strMsg
                                fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_RUBRICA_STRUCT 'E tenta....

                            Else
                                'Sono esaurite le N_Attempt....

                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                fmainform.ApriScaricato(False)

                            End If

                        End If

                    Else '....se non esiste

                        N_Attempt += 1

                        If N_Attempt <= 5 Then
                            fmainform.lblGauge1.Text = strMsg
                            fmainform.ReqDaEvadereUp = CE64TDriver.CE64TDrv.OpCodeConst.O_RUBRICA_STRUCT 'E tenta....

                        Else
                            'Sono esaurite le N_Attempt....

                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ApriScaricato(False)

                        End If

                    End If

                End If
                '============================


                '=================================
            Case CE64TDriver.CE64TDrv.OpCodeConst.O_END_SCARICO
                '=================================
                '     Fine Lettura Centrale
                '=================================
                ' Comando di Fine abbiamo tutto nel RAM Disk

                CentraleXScarico.VerificaLineeUscite()

                ' Once every block has been read, lines and outputs are checked together and
                ' CheckAdmin runs. Only then is the CRC kept during the read attached to
                ' CentraleXScarico.
                CheckAdmin()

                ' CodiceCRC was filled when the CRC step copied its result from CRC.dat. It holds
                ' the all-255 values only if it was never filled in this read.
                CentraleXScarico.CodiceCRC = CodiceCRC

                Call fmainform.VisualizzaGaugeBar(False)
                ' This is the only call in this method that passes True to ApriScaricato, and it
                ' comes after the gauge is hidden.
                Call fmainform.ApriScaricato(True)
                Call SetToBeSend(False)

                ' BloccaChildForm(True) and SetToBeSend(False) close the read. No request code is
                ' set here, so the walk leaves ReqDaEvadereUp at O_END_SCARICO.
                BloccaChildForm(True)


                ' CentraleCorrente, when it exists, gets the same CodiceCRC as CentraleXScarico.
                If CentraleCorrente IsNot Nothing Then
                    CentraleCorrente.CodiceCRC = CodiceCRC
                End If


        End Select

    End Sub

#End Region


End Module
