' Sends the configuration held in CentraleCorrente one step per call of InvioCompletoVP, with
' fmainform.ReqDaEvadereDn naming the current step. Most steps have a Scrivi method write a .dat
' file under NEW_DRV_PATH. The file is accepted only if it exists with that table's exact byte
' size; it then goes to the matching fmainform send method, and the flag that selected it is
' cleared. When a step finds nothing flagged it sets the next opcode, often trying that table's
' first item in the same call. Indexes, sub-stages, retries and the closing wait persist between
' calls in NumeroDaScaricare, TipoDaScaricare, fmainform.Parametro1, N_Attempt,
' RichiestaDiVerifica, RitardoTimer and Secondi.
Imports CE64TDriver.CE64TDrv


Imports Pelromex.Utils
Imports System.IO
Imports System.Threading.Thread
Imports System.Threading
Imports CE64Repository
Imports Microsoft.VisualBasic.Compatibility

Partial Module modCE64


#Region "Send complete config to VP"


    ''' <summary>
    ''' Handles only the stage named by fmainform.ReqDaEvadereDn and then returns, so the sequence
    ''' moves forward only when this routine is invoked again with the opcode it left behind. Each
    ''' call sends at most one file. That file comes either from the current stage's scan or, when
    ''' the scan finds nothing, from the first item of the next stage. The routine returns at once
    ''' when CentraleCorrente is Nothing.
    ''' </summary>
    Private Sub InvioCompletoVP()
        ' Byte sub-stage number for the module-presence and names stages, taken from
        ' fmainform.Parametro1 + 1. In the other stages it is only set to 0 or passed to
        ' ScriviNomi and InviaNomi as 0.
        Dim Count As Byte
        Dim AreaDaScaricare As CArea
        Dim Azione As CAzione
        Dim Connessione As CConnessione
        Dim CDialler As CDialler
        Dim Linea As CLinea
        Dim ModIO As CModuloInOut
        Dim Partizione As CPartizione
        Dim ProgOrario As CProgOrario
        Dim Tastiera As CTastiera
        Dim Uscita As CUscita
        ' Initialised because the user stage assigns it only inside an If chain over index ranges.
        ' Every index that loop reaches, 1 through NMAX_UTENTI + 9, falls into one of those
        ' ranges, so Utente is set before ToBeSend is read.
        Dim Utente As CUtente = Nothing
        ' Per-call marker. It becomes True once a scan loop has taken a flagged item, whether the
        ' send went out or a retry was scheduled, and that blocks the hand-off to the next table
        ' in the same call. The action stages assign 0 and 1 to it, which Visual Basic converts to
        ' False and True.
        Dim VerificaCorretta As Boolean
        Dim frmDoc As frmDocument
        Dim Canale As CCanale
        Dim CodOp As Byte

        Dim MessaggioOperativo As String = ""

        Dim NomeFile As String = ""

        '***************************************************
        'Invio Completo Centrale Economy
        '***************************************************
        Count = 0
        ' Each stage builds NomeFile from NEW_DRV_PATH and a fixed .dat name. In the Count 0
        ' sub-stage of O_MODULI_STRUCT it stays empty until the line-state branch sets
        ' StatoLinee.dat.
        NomeFile = ""

        'Verifica se attivo centrale(invio Corrente)
        If CentraleCorrente Is Nothing Then Exit Sub

        'ReqDaEvadereDn può essere:
        'Ø	InvioCompletoCE
        'Ø	InvioMODinamico
        'Ø	InvioParzialeDinamico
        Select Case fmainform.ReqDaEvadereDn

            ' cnsInvioCompletoCE, and any opcode without a Case here, does nothing in this
            ' routine: ReqDaEvadereDn keeps its value. Case labels do not always name the table a
            ' case writes. O_ENABLE_ADMIN writes ProgOr.dat, O_PO_STRUCT writes Festa.dat and
            ' O_FEST_STRUCT writes the actions of area 0.
            Case OpCodeConst.cnsInvioCompletoCE

            Case OpCodeConst.O_SERIALS_MOD
                ' The serials went first (IniziaInvioCompleto): the complete send follows.
                fmainform.ReqDaEvadereDn = OpCodeConst.TEL_X_COMPLETA

            ' Module-presence step. ScriviInfoModuli is called before ToBeSent_Modules(0) is
            ' tested, so KeybPres.dat has been written by the time its existence and size are
            ' checked. The file is sent only when it is exactly 10 bytes long.
            Case OpCodeConst.cnsInvioMODinamico
            
                If CentraleCorrente IsNot Nothing Then CentraleCorrente.ScriviInfoModuli()

                'Invio Stato Moduli
                NomeFile = (NEW_DRV_PATH & "KeybPres.dat")

                'Verifica se Spedire Moduli con l'array ToBeSent_Modules
                '///////////////////////////////////////////////////////
                If CentraleCorrente.ToBeSent_Modules(0) Then
                    'Check presence File
                    If File.Exists(NomeFile) Then

                        'Check Correct File Size
                        '/////////////////////////
                        If FileLen(NomeFile) = 10 Then
                            ' String id 1666 captions this step. The later presence files use 1666
                            ' + Count, so sub-stages 1 to 9 show ids 1667 to 1675.
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1666))
                            fmainform.ScriviCaption(MessaggioOperativo)
                            ' InviaInfoModuli receives the sub-stage as the text "0" here, while
                            ' O_MODULI_STRUCT passes the Byte Count for sub-stages 1 to 9.
                            fmainform.InviaInfoModuli(CStr(0), NomeFile, MessaggioOperativo)
                            CentraleCorrente.ToBeSent_Modules(0) = False

                            ' Raising flag 9 makes sub-stage 9 of O_MODULI_STRUCT run later. That
                            ' sub-stage marks the last entry of ModuliOutput for sending and sets
                            ' RichiestaDiVerifica, which shapes both the output-module pass and
                            ' the closing phase.
                            CentraleCorrente.ToBeSent_Modules(9) = True
                        Else
                            ' Retry rule shared by every stage. N_Attempt rises on each missing or
                            ' wrongly sized file. Values 1 to 5 leave ReqDaEvadereDn on a stage
                            ' that retries. The sixth failure resets N_Attempt to 0, hides the
                            ' gauge, zeroes AzioneSelezionata and sets O_EMPTY, which ends the
                            ' send. This routine resets the counter only on that abort, so
                            ' failures in different stages of one send add up: two bad area files
                            ' and four bad user files abort on the sixth.
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                Count = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.cnsInvioMODinamico
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        ' A missing file counts exactly like a file of the wrong size: same
                        ' counter, same retry target, same abort at the sixth failure.
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            Count = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.cnsInvioMODinamico
                        Else
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                        End If
                    End If

                    'Azzeramento elem di array
                    CentraleCorrente.ToBeSent_Modules(0) = False
                Else
                    ' Parametro1 = 0 makes the next pass start the presence cascade at sub-stage
                    ' 1. Count is derived from it afresh on every call, so this cascade keeps no
                    ' local state between calls.
                    fmainform.ReqDaEvadereDn = OpCodeConst.O_MODULI_STRUCT
                    fmainform.Parametro1 = 0
                End If

            Case OpCodeConst.O_MODULI_STRUCT
                ' Count picks one presence file per call through a cascade. Sub-stages 1, 2 and 3
                ' are taken when ToBeSent_Modules(1), (2) or (3) is set, and each flag is cleared
                ' as it is taken; otherwise Count moves on. Sub-stage 4 jumps straight to 9.
                ' Example with Parametro1 left at 0 and flags 1 and 3 set: this call takes 1, the
                ' next takes 3, and the one after takes 9, because each taken sub-stage raises
                ' flag 9.
                Count = fmainform.Parametro1 + 1

                'Moduli output messi qui in testa e non nella routine di risposta 113
                'perche' nell'evoluto si rompono gli zebedei se lascio lo stato del modulo aggiornato 
                'e perciò gli spengo gli output!!!

                'MODULI INPUT!!: facciamolo come nel server evoluto

                '////////////////////////////////
                'Invio InfoModuli Input Espansi//
                '///////////////////////////////
                If Count = 1 And CentraleCorrente.ToBeSent_Modules(1) Then             'Invia va true per lo stato di modifica
                    CentraleCorrente.ToBeSent_Modules(1) = False
                    ' The key is "O" plus NMAX_MODULI_OUTPUT - 1 in two digits, which is the last
                    ' entry of ModuliOutput. Sub-stages 1, 2, 3 and 9 all mark this same module
                    ' for sending, so whichever of them runs, the output half of
                    ' O_MOD_IN_OUT_STRUCT meets it flagged when its scan reaches that index.
                    ModIO = CentraleCorrente.ModuliOutput.Item("O" & VB6.Format(Costanti.NMAX_MODULI_OUTPUT - 1, "00"))
                    ModIO.ToBeSend = True
                    CentraleCorrente.ToBeSent_Modules(9) = True 'basta accendere questo per far partire tutta la sequenza di invio (Count=9)
                ElseIf Count = 1 Then
                    ' With flag 1 clear, the cascade falls through to sub-stage 2 within the same
                    ' call, and so on down the chain. No call is spent on a sub-stage that has
                    ' nothing to send.
                    Count = 2
                End If

                '///////////////////////////////////
                'Invio info moduli input esistenti//
                '//////////////////////////////////
                If Count = 2 And CentraleCorrente.ToBeSent_Modules(2) Then
                    CentraleCorrente.ToBeSent_Modules(2) = False
                    ModIO = CentraleCorrente.ModuliOutput.Item("O" & VB6.Format(Costanti.NMAX_MODULI_OUTPUT - 1, "00"))
                    ModIO.ToBeSend = True
                    CentraleCorrente.ToBeSent_Modules(9) = True     'basta accendere questo per far partire tutta la sequenza di invio (Count=9)
                ElseIf Count = 2 Then
                    Count = 3
                End If

                '/////////////////////////////////
                'Invio info modulo input tastiera//
                '////////////////////////////////
                If Count = 3 And CentraleCorrente.ToBeSent_Modules(3) Then
                    CentraleCorrente.ToBeSent_Modules(3) = False
                    ModIO = CentraleCorrente.ModuliOutput.Item("O" & VB6.Format(Costanti.NMAX_MODULI_OUTPUT - 1, "00"))
                    ModIO.ToBeSend = True
                    CentraleCorrente.ToBeSent_Modules(9) = True 'basta accendere questo per far partire tutta la sequenza di invio (Count=9)
                ElseIf Count = 3 Then
                    Count = 4
                End If

                '/////////////////////////
                'Invio MODULI INPUT GSM//
                '/////////////////////////

                If Count = 4 Then Count = 9

                '//////////////////////////////////////////////////////////////
                'Invio Moduli Input inseriti per i quali non ci sono indicazioni
                'pregresse trasmesse da protocollo
                'verso la centrale via telecomando
                '//////////////////////////////////////////////////////////////
                If Count = 9 And CentraleCorrente.ToBeSent_Modules(9) Then
                    ModIO = CentraleCorrente.ModuliOutput.Item("O" & VB6.Format(Costanti.NMAX_MODULI_OUTPUT - 1, "00"))
                    ModIO.ToBeSend = True

                    ' RichiestaDiVerifica set here has two effects later in the same send. The
                    ' output-module pass adds a temporary module at the last protocol index, and
                    ' the closing phase after the connections takes its timed verification
                    ' branches.
                    RichiestaDiVerifica = True

                    CentraleCorrente.ToBeSent_Modules(9) = False
                ElseIf Count = 9 Then
                    ' With flag 9 clear as well, Count 10 lies past every presence file and is
                    ' folded to 0 just below, which selects the line-state branch.
                    Count = 10
                End If

                'Fix: bug# 13338
                If Count > 9 Then Count = 0
                ' Maps the sub-stage to its presence file. Values 5 to 8 arise only when
                ' Parametro1 holds 4 to 7 on entry. From Parametro1 0 to 3 the cascade yields only
                ' 1, 2, 3, 9 or, through 10, the value 0.
                Select Case Count

                    Case 0
                        ' Count 0 means no presence file is due. The Else branch of the Count > 0
                        ' test then handles the line state, and NomeFile stays empty until that
                        ' branch sets it.
                        MessaggioOperativo = ""

                    Case 1
                        NomeFile = (NEW_DRV_PATH & "InsPres.dat")

                    Case 2
                        NomeFile = (NEW_DRV_PATH & "InPres.dat")

                    Case 3
                        NomeFile = (NEW_DRV_PATH & "OutPres.dat")

                    Case 4
                        NomeFile = (NEW_DRV_PATH & "GsmPres.dat")

                    Case 5
                        NomeFile = (NEW_DRV_PATH & "VideoPres.dat")

                    Case 6
                        NomeFile = (NEW_DRV_PATH & "SinPres.dat")

                    Case 7
                        NomeFile = (NEW_DRV_PATH & "IntPres.dat")

                    Case 8
                        NomeFile = (NEW_DRV_PATH & "AliPres.dat")

                    Case 9
                        NomeFile = (NEW_DRV_PATH & "AscPres.dat")

                End Select

                'Fix: bug#13130
                If Count > 0 Then
                    ' No Scrivi method is called for sub-stages 1 to 9 in this stage, unlike the
                    ' line state and the names. The presence file is checked exactly as it stands
                    ' on disk when this call runs.
                    If File.Exists(NomeFile) Then

                        'Check Correct File Size
                        '/////////////////////////
                        If FileLen(NomeFile) = 10 Then

                            ' Example: Count 3 selects OutPres.dat and caption string 1669, and
                            ' InviaInfoModuli receives 3 as its sub-stage.
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1666 + Count))
                            fmainform.ScriviCaption(MessaggioOperativo)
                            fmainform.InviaInfoModuli(Count, NomeFile, MessaggioOperativo)
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                Count = 0
                                ' A bad presence file sends control back to O_MODULI_STRUCT under
                                ' the shared attempt limit. Parametro1 is not changed, so the
                                ' retry pass rebuilds Count from the same starting value.
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_MODULI_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            Count = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_MODULI_STRUCT
                        Else
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                        End If
                    End If
                Else
                    'Invio Stato Linee
                    'modificato per bug#7257
                    ' prima mascherava i settaggi
                    '///////////////////////////
                    CentraleCorrente.ScriviStatoLinee()
                    ' ScriviStatoLinee is called on every Count 0 pass, before ToBeSent_StatoLinee
                    ' is tested, whether or not anything is sent. The send needs StatoLinee.dat to
                    ' be exactly 33 bytes and uses caption string 1676.
                    NomeFile = (NEW_DRV_PATH & "StatoLinee.dat")
                    If CentraleCorrente.ToBeSent_StatoLinee = True Then
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 33 Then
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1676))
                                fmainform.ScriviCaption(MessaggioOperativo)
                                ' After InviaStatoLinee the flag is cleared. ReqDaEvadereDn still
                                ' names O_MODULI_STRUCT here, so the next pass that finds every
                                ' module flag clear reaches Count 0 again and finds
                                ' ToBeSent_StatoLinee False.
                                fmainform.InviaStatoLinee(NomeFile, MessaggioOperativo)

                                CentraleCorrente.ToBeSent_StatoLinee = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    Count = 0
                                    ' Retry goes back to O_MODULI_STRUCT, which runs the presence
                                    ' cascade again before reaching the line state, and
                                    ' ScriviStatoLinee is called anew on that pass.
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_MODULI_STRUCT
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                Count = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_MODULI_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        ' With the line state sent or not flagged, the names stage follows.
                        ' O_COM_LIN_ALL starts with the names file at sub-stage 0.
                        fmainform.ReqDaEvadereDn = OpCodeConst.O_COM_LIN_ALL
                    End If
                End If

            Case OpCodeConst.O_COM_LIN_ALL
                'Invia Nomi
                '//////////
                Count = 0
                'scrive nomi
                CentraleCorrente.ScriviNomi(Count)
                ' ScriviNomi(0) runs before ToBeSent_Nomi(0) is tested. Sub-stage 0 is
                ' NomiLinee.dat, which must be 1026 bytes like every names file, and it uses
                ' caption string 1677.
                NomeFile = (NEW_DRV_PATH & "NomiLinee.dat")
                If CentraleCorrente.ToBeSent_Nomi(0) Then
                    If File.Exists(NomeFile) Then
                        'Verifica dimensione corretta
                        '///////////////////////////
                        If FileLen(NomeFile) = 1026 Then
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1677))
                            fmainform.ScriviCaption(MessaggioOperativo)
                            ' Count is 0 here, so InviaNomi receives the same sub-stage number
                            ' that ScriviNomi wrote.
                            fmainform.InviaNomi(Count, NomeFile, MessaggioOperativo)
                            CentraleCorrente.ToBeSent_Nomi(0) = False
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                ' Retry stays on O_COM_LIN_ALL, which calls ScriviNomi(0) again
                                ' before re-checking the file. No Count reset is needed because
                                ' this case always sets Count to 0 itself.
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_COM_LIN_ALL
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_COM_LIN_ALL
                        Else
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                        End If
                    End If
                Else
                    ' Parametro1 = 0 starts the names cascade of O_NOMI at sub-stage 1 on the next
                    ' call.
                    fmainform.ReqDaEvadereDn = OpCodeConst.O_NOMI
                    fmainform.Parametro1 = 0
                End If

            Case OpCodeConst.O_NOMI
                ' Count is a Byte, as in the input-module step. Each stage tests the flag its
                ' table's setters raise: 1 the outputs' (NomiUAT.dat), 2 the partitions'
                ' (NomiParca.dat).
                Count = fmainform.Parametro1 + 1

                'MODULI OUTPUT!!!!!

                '////////////////////////////
                'Invio Nomi Uscite Esistenti//
                '///////////////////////////
                If Count = 1 And CentraleCorrente.ToBeSent_Nomi(1) Then
                    ' The flag is cleared here, before ScriviNomi writes the file and before its
                    ' size is checked.
                    CentraleCorrente.ToBeSent_Nomi(1) = False

                ElseIf Count = 1 Then
                    Count = 2
                End If

                '///////////////////////////
                'Invio Nomi Uscite Da Nome//
                '///////////////////////////
                If Count = 2 And CentraleCorrente.ToBeSent_Nomi(2) Then
                    CentraleCorrente.ToBeSent_Nomi(2) = False
                ElseIf Count = 2 Then
                    Count = 3
                End If

                '////////////////////////////////
                'Invio Nomi Parzializzazioni  //
                '///////////////////////////////
                If Count = 3 And (CentraleCorrente.ToBeSent_Nomi(3) Or CentraleCorrente.ToBeSent_Nomi(9)) Then
                    ' Sub-stage 3 answers to either flag 3 or flag 9 and clears both, so a single
                    ' NomiCoModIn.dat send covers both requests.
                    CentraleCorrente.ToBeSent_Nomi(9) = False
                    CentraleCorrente.ToBeSent_Nomi(3) = False    'elimina le partizioni
                ElseIf Count = 3 Then
                    Count = 4
                End If
                '////////////////////////////////
                'Invio Nomi Moduli IO  //
                '///////////////////////////////
                If Count = 4 And CentraleCorrente.ToBeSent_Nomi(5) Then
                    ' Sub-stage 4 is selected by flag 5, not flag 4. The flag index and the
                    ' sub-stage number differ from here on.
                    CentraleCorrente.ToBeSent_Nomi(5) = False
                ElseIf Count = 4 Then
                    Count = 5
                End If
                '////////////////////////////'
                'Invio nomi Asterisco Tasti //
                '///////////////////////////'
                If Count = 5 And (CentraleCorrente.ToBeSent_Nomi(7) Or CentraleCorrente.ToBeSent_Nomi(8) Or CentraleCorrente.ToBeSent_Nomi(10) Or CentraleCorrente.ToBeSent_Nomi(18)) Then
                    ' Any one of flags 7, 8, 10 and 18 selects sub-stage 5, and all four are
                    ' cleared together, so their names travel in one NomiAltro.dat send.
                    CentraleCorrente.ToBeSent_Nomi(7) = False
                    CentraleCorrente.ToBeSent_Nomi(18) = False
                    CentraleCorrente.ToBeSent_Nomi(10) = False
                    CentraleCorrente.ToBeSent_Nomi(8) = False
                ElseIf Count = 5 Then
                    Count = 6
                End If
                '////////////////////////////'
                'Invio nomi del SND_NOSTOP //
                '////////////////////////////'
                If Count = 6 And CentraleCorrente.ToBeSent_Nomi(SND_NOSTOP) Then
                    ' SND_NOSTOP is used directly as the flag index for sub-stage 6.
                    CentraleCorrente.ToBeSent_Nomi(SND_NOSTOP) = False
                ElseIf Count = 6 Then
                    Count = 7
                End If
                'Fix: bug# 13338
                If Count > 6 Then Count = 0
                ' Maps the names sub-stage to its file. Captions use string 1677 + Count, so
                ' sub-stage 1 shows 1678 and sub-stage 6 shows 1683. A Count of 7, meaning no
                ' names flag is set, is folded to 0 just above and leads to the tags.
                Select Case Count

                    Case 1 'nomi uscite Egalda        
                        NomeFile = (NEW_DRV_PATH & "NomiUAT.dat")

                    Case 2 'Nomi uscite Kedrii         
                        NomeFile = (NEW_DRV_PATH & "NomiParca.dat")

                    Case 3 'Nomi input che il sw considera come 1/2 combinati      
                        NomeFile = (NEW_DRV_PATH & "NomiCoModIn.dat")

                    Case 4 'Nomi canali di comunicazione           
                        NomeFile = (NEW_DRV_PATH & "NomiConn.dat")

                    Case 5 'Nomi     
                        NomeFile = (NEW_DRV_PATH & "NomiAltro.dat")

                    Case 6 'Nomi liberamente assegnabili
                        NomeFile = (NEW_DRV_PATH & "NomiGenUsr.dat")

                End Select
                'Fix: bug#13130
                If Count > 0 Then
                    ' Unlike the presence files, each names file is written here by
                    ' ScriviNomi(Count) just before the existence and 1026-byte checks, so a retry
                    ' writes it again.
                    CentraleCorrente.ScriviNomi(Count)
                    If File.Exists(NomeFile) Then
                        'Verifica dimensione corretta
                        '///////////////////////////
                        If FileLen(NomeFile) = 1026 Then
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1677 + Count))
                            fmainform.ScriviCaption(MessaggioOperativo)
                            fmainform.InviaNomi(Count, NomeFile, MessaggioOperativo)
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                Count = 0
                                ' Retry returns to O_NOMI, which rebuilds Count from Parametro1
                                ' and runs the names cascade again.
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_NOMI

                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            Count = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_NOMI
                        Else
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                        End If
                    End If
                Else
                    ' Count 0 means every names flag is clear, so the tags follow. ScriviTags is
                    ' called only when ToBeSent_Tags is set. Tags.dat must then be 641 bytes, and
                    ' the caption uses string 1684.
                    NomeFile = (NEW_DRV_PATH & "Tags.dat")

                    If CentraleCorrente.ToBeSent_Tags Then
                        CentraleCorrente.ScriviTags()
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 641 Then
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1684))
                                fmainform.ScriviCaption(MessaggioOperativo)
                                ' The tags file goes out through InviaChiaviEl, and ToBeSent_Tags
                                ' is cleared only after that call.
                                fmainform.InviaChiaviEl(NomeFile, MessaggioOperativo)
                                CentraleCorrente.ToBeSent_Tags = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    Count = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_NOMI
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                Count = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_NOMI
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        ' With no tags to send, control passes to O_CHIAVI_EL, which starts the
                        ' areas at index 0.
                        fmainform.ReqDaEvadereDn = OpCodeConst.O_CHIAVI_EL
                    End If
                End If


            Case OpCodeConst.O_CHIAVI_EL
                'Invio Key 
                '////////
                NumeroDaScaricare = 0
                'E' ora di inviare l'Area
                AreaDaScaricare = CentraleCorrente.Aree.Item("A" & VB6.Format(NumeroDaScaricare + 1, "00"))
                If AreaDaScaricare.ToBeSend Then
                    CentraleCorrente.ScriviArea(NumeroDaScaricare)
                    NomeFile = (NEW_DRV_PATH & "Area.dat")
                    If File.Exists(NomeFile) Then
                        'Verifica dimensione corretta
                        '///////////////////////////
                        If FileLen(NomeFile) = 75 Then
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1685)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                            fmainform.ScriviCaption(MessaggioOperativo)
                            fmainform.InviaArea(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                            ' ReqDaEvadereDn is left unchanged here. If it still holds O_CHIAVI_EL
                            ' on the next call, the cleared flag sends that pass on to
                            ' O_AREA_STRUCT. The same pattern follows every first-item send below.
                            AreaDaScaricare.ToBeSend = False
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                ' Retry stays on O_CHIAVI_EL, which resets the index to 0 and
                                ' calls ScriviArea again for area 0.
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_CHIAVI_EL
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_CHIAVI_EL
                        Else
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                        End If
                    End If
                Else

                    ' Area 0 is not flagged, so the scan continues in O_AREA_STRUCT. That stage
                    ' relies on NumeroDaScaricare still being 0, so its first increment lands on
                    ' index 1.
                    fmainform.ReqDaEvadereDn = OpCodeConst.O_AREA_STRUCT
                End If


            Case OpCodeConst.O_AREA_STRUCT
                'Invio Area
                '/////////
                VerificaCorretta = False


                ' Scan loop, repeated in form by most later stages. NumeroDaScaricare is
                ' incremented before use, so a pass entering at 0 tries index 1 first, and the
                ' last index tried is NMAX_AREE - 1. The first flagged area is written, checked
                ' and sent, and the loop exits, so each call sends at most one area. The index
                ' survives in NumeroDaScaricare for the next call: entering at 3, the loop tries
                ' index 4, key "A05", first.
                While NumeroDaScaricare < Costanti.NMAX_AREE - 1
                    NumeroDaScaricare = NumeroDaScaricare + 1
                    AreaDaScaricare = CentraleCorrente.Aree.Item("A" & VB6.Format(NumeroDaScaricare + 1, "00"))
                    If AreaDaScaricare.ToBeSend Then
                        CentraleCorrente.ScriviArea(NumeroDaScaricare)
                        NomeFile = (NEW_DRV_PATH & "Area.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 75 Then
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1685)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaArea(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                                AreaDaScaricare.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_AREA_STRUCT
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_AREA_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                        ' Set even when the file failed and a retry was scheduled, so the hand-off
                        ' to the partitions below is not taken on this call.
                        VerificaCorretta = True
                        Exit While
                    End If
                End While
                'Verifica se il contatore ha raggiunte le puntate estreme della routine di invio Basi (Area=15)
                'Se e' raggiunto senza alcun elemento da trasmettere, significa che l'invio delle basi e' invertito e 
                'occorre passarti direttamente alla routine di invio Estensioni (Area=31)
                If (NumeroDaScaricare = (Costanti.NMAX_AREE - 1) And VerificaCorretta = False) Then
                    'Inizializzazione contatore per invio Partizioni
                    NumeroDaScaricare = 0
                    ' All areas are done, so partition index 0 is tried in this same call. Its key
                    ' is "P01". Partizione.dat must be 11 bytes, and the caption uses string 1686
                    ' with the two-digit number.
                    Partizione = CentraleCorrente.Partizioni.Item("P" & VB6.Format(NumeroDaScaricare + 1, "00"))
                    If Partizione.ToBeSend Then
                        CentraleCorrente.ScriviPartizione(NumeroDaScaricare)
                        NomeFile = (NEW_DRV_PATH & "Partizione.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 11 Then
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1686)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaPartizione(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                                Partizione.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    ' On a bad partition-0 file the caption uses the area string
                                    ' 1685, and control goes back to O_AREA_STRUCT.
                                    ' NumeroDaScaricare is set to NMAX_AREE, which is already past
                                    ' the loop bound, so the area loop does not run on that pass.
                                    MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1685)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                    fmainform.ScriviCaption(MessaggioOperativo)
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_AREA_STRUCT
                                    NumeroDaScaricare = Costanti.NMAX_AREE
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1685)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_AREA_STRUCT
                                NumeroDaScaricare = Costanti.NMAX_AREE
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        ' Partition 0 is not flagged, so O_PART_STRUCT scans on from index 1 with
                        ' NumeroDaScaricare still at 0.
                        fmainform.ReqDaEvadereDn = OpCodeConst.O_PART_STRUCT
                    End If

                End If

            Case OpCodeConst.O_PART_STRUCT
                'Invio Partizione
                '////////////////
                VerificaCorretta = False
                ' Partition scan over indices 1 to NMAX_PARTIZIONI - 1, keys "P02" upward, one
                ' send per call, with the same exit and hand-off rules as the area scan.
                While NumeroDaScaricare < Costanti.NMAX_PARTIZIONI - 1
                    NumeroDaScaricare = NumeroDaScaricare + 1
                    Partizione = CentraleCorrente.Partizioni.Item("P" & VB6.Format(NumeroDaScaricare + 1, "00"))
                    If Partizione.ToBeSend Then
                        CentraleCorrente.ScriviPartizione(NumeroDaScaricare)
                        NomeFile = (NEW_DRV_PATH & "Partizione.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 11 Then
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1686)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaPartizione(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                                Partizione.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_PART_STRUCT
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_PART_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                        VerificaCorretta = True

                        Exit While
                    End If
                End While
                If (NumeroDaScaricare = (Costanti.NMAX_PARTIZIONI - 1) And VerificaCorretta = False) Then
                    NumeroDaScaricare = 0
                    ' Keyboard keys are "T" plus the index itself, not index + 1, so index 0 reads
                    ' "T00" and the caption shows "00". Tastiera.dat must be 12 bytes, and the
                    ' caption uses string 1687.
                    Tastiera = CentraleCorrente.Tastiere.Item("T" & VB6.Format(NumeroDaScaricare, "00"))
                    If Tastiera.ToBeSend Then
                        CentraleCorrente.ScriviTastiera(NumeroDaScaricare)
                        NomeFile = (NEW_DRV_PATH & "Tastiera.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 12 Then
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1687)) & VB6.Format(NumeroDaScaricare, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaTastiera(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                                Tastiera.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    ' A bad keyboard-0 file goes back to O_PART_STRUCT with
                                    ' NumeroDaScaricare at NMAX_PARTIZIONI, past the loop bound,
                                    ' so the partition loop does not run on that pass.
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_PART_STRUCT
                                    NumeroDaScaricare = Costanti.NMAX_PARTIZIONI
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_PART_STRUCT
                                NumeroDaScaricare = Costanti.NMAX_PARTIZIONI
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        fmainform.ReqDaEvadereDn = OpCodeConst.O_KEYB_STRUCT
                    End If
                End If

            Case OpCodeConst.O_KEYB_STRUCT
                'Invio Tastiera
                '//////////////
                VerificaCorretta = False
                ' Keyboard scan over indices 1 to NMAX_TASTIERE - 1, keys "T01" upward, matching
                ' the unshifted numbering used for keyboard 0.
                While NumeroDaScaricare < Costanti.NMAX_TASTIERE - 1
                    NumeroDaScaricare = NumeroDaScaricare + 1
                    Tastiera = CentraleCorrente.Tastiere.Item("T" & VB6.Format(NumeroDaScaricare, "00"))
                    If Tastiera.ToBeSend Then
                        CentraleCorrente.ScriviTastiera(NumeroDaScaricare)
                        NomeFile = (NEW_DRV_PATH & "Tastiera.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 12 Then
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1687)) & VB6.Format(NumeroDaScaricare, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaTastiera(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                                Tastiera.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_KEYB_STRUCT
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_KEYB_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                        VerificaCorretta = True
                        Exit While
                    End If
                End While
                'Se e' raggiunto senza alcun elemento da trasmettere, significa che l'invio delle Tastiere e' invertito e 
                'occorre passarti direttamente alla routine di invio Estensioni 
                If (NumeroDaScaricare = (Costanti.NMAX_TASTIERE - 1) And VerificaCorretta = False) Then
                    NumeroDaScaricare = 0
                    TipoDaScaricare = 0          'Mi preparo per l'invio dei moduli input basi

                    ' Input module 0 has key "I00", since module keys also use the bare index.
                    ' ScriviModuliIO gets 2 + index and the type, while InviaModuliIO gets the
                    ' index and 2 + type. Input module 4, for example, gives ScriviModuliIO(6, 0)
                    ' and InviaModuliIO(file, 4, 2). ModIO.dat must be 11 bytes, and the caption
                    ' uses string 1688.
                    ModIO = CentraleCorrente.ModuliInput.Item("I" & VB6.Format(NumeroDaScaricare, "00"))
                    If ModIO.ToBeSend Then
                        CentraleCorrente.ScriviModuliIO(2 + NumeroDaScaricare, TipoDaScaricare)

                        NomeFile = (NEW_DRV_PATH & "ModIO.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 11 Then
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1688)) & VB6.Format(NumeroDaScaricare, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaModuliIO(NomeFile, NumeroDaScaricare, 2 + TipoDaScaricare)
                                ModIO.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    ' Retry returns to the keyboard stage with NumeroDaScaricare
                                    ' at NMAX_TASTIERE, past the loop bound, so the keyboard loop
                                    ' does not run on that pass.
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_KEYB_STRUCT
                                    NumeroDaScaricare = Costanti.NMAX_TASTIERE
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_KEYB_STRUCT
                                NumeroDaScaricare = Costanti.NMAX_TASTIERE
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        ' Input module 0 is not flagged, so the I/O stage starts with
                        ' TipoDaScaricare 0 and NumeroDaScaricare 0, and its input scan therefore
                        ' begins at index 1.
                        fmainform.ReqDaEvadereDn = OpCodeConst.O_MOD_IN_OUT_STRUCT
                    End If
                End If

            ' TipoDaScaricare persists between calls and selects which half of this stage runs.
            ' With 0 it scans ModuliInput from index 1. With 1 it scans output indices up to
            ' NMAX_MODULI_OUTPUT_PROTOCOLLO - 1. The input half switches to 1 when it finishes,
            ' and a failed output-0 file switches back to 0.
            Case OpCodeConst.O_MOD_IN_OUT_STRUCT
                'Invio Moduli I/O
                '////////////////
                If TipoDaScaricare = 0 Then

                    'Primo passaggio: Moduli INPUT (echo solo mio per il fail over ridondante)
                    VerificaCorretta = False

                    ' Input scan over indices 1 to NMAX_MODULI_INPUT - 1, keys "I01" upward. Each
                    ' send uses kind 2 in InviaModuliIO.
                    While NumeroDaScaricare < Costanti.NMAX_MODULI_INPUT - 1
                        NumeroDaScaricare = NumeroDaScaricare + 1
                        ModIO = CentraleCorrente.ModuliInput.Item("I" & VB6.Format(NumeroDaScaricare, "00"))
                        If ModIO.ToBeSend Then
                            CentraleCorrente.ScriviModuliIO(2 + NumeroDaScaricare, TipoDaScaricare)

                            NomeFile = (NEW_DRV_PATH & "ModIO.dat")
                            If File.Exists(NomeFile) Then
                                'Verifica dimensione corretta
                                '///////////////////////////
                                If FileLen(NomeFile) = 11 Then
                                    MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1688)) & VB6.Format(NumeroDaScaricare, "00") & " ..."
                                    fmainform.ScriviCaption(MessaggioOperativo)
                                    fmainform.InviaModuliIO(NomeFile, NumeroDaScaricare, 2 + TipoDaScaricare)

                                    ModIO.ToBeSend = False
                                Else
                                    N_Attempt = N_Attempt + 1
                                    If N_Attempt <= 5 Then
                                        fmainform.ReqDaEvadereDn = OpCodeConst.O_MOD_IN_OUT_STRUCT
                                    Else
                                        N_Attempt = 0
                                        fmainform.VisualizzaGaugeBar(False)
                                        AzioneSelezionata = 0
                                        fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                    End If
                                End If
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_MOD_IN_OUT_STRUCT
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                            VerificaCorretta = True
                            Exit While
                        End If
                    End While
                    If (NumeroDaScaricare = (Costanti.NMAX_MODULI_INPUT - 1)) And VerificaCorretta = False Then
                        NumeroDaScaricare = 0
                        'Secondo passaggio: Moduli OUTPUT (solo mio per il fail over ridondante)
                        TipoDaScaricare = 1

                        ' Output module 0, key "O00", is tried as soon as the inputs are done. It
                        ' uses caption string 1689 and kind 3 in InviaModuliIO, since
                        ' TipoDaScaricare is now 1.
                        ModIO = CentraleCorrente.ModuliOutput.Item("O" & VB6.Format(NumeroDaScaricare, "00"))
                        If ModIO.ToBeSend Then
                            CentraleCorrente.ScriviModuliIO(2 + NumeroDaScaricare, TipoDaScaricare)

                            NomeFile = (NEW_DRV_PATH & "ModIO.dat")
                            If File.Exists(NomeFile) Then
                                'Verifica dimensione corretta
                                '///////////////////////////
                                If FileLen(NomeFile) = 11 Then
                                    MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1689)) & VB6.Format(NumeroDaScaricare, "00") & " ..."
                                    fmainform.ScriviCaption(MessaggioOperativo)
                                    fmainform.InviaModuliIO(NomeFile, NumeroDaScaricare, 2 + TipoDaScaricare)

                                    ModIO.ToBeSend = False
                                Else
                                    N_Attempt = N_Attempt + 1
                                    If N_Attempt <= 5 Then
                                        ' Retry returns to the input half with NumeroDaScaricare
                                        ' at NMAX_MODULI_INPUT, past the loop bound, so the input
                                        ' loop does not run on that pass.
                                        TipoDaScaricare = 0
                                        NumeroDaScaricare = Costanti.NMAX_MODULI_INPUT
                                        fmainform.ReqDaEvadereDn = OpCodeConst.O_MOD_IN_OUT_STRUCT
                                    Else
                                        N_Attempt = 0
                                        fmainform.VisualizzaGaugeBar(False)
                                        AzioneSelezionata = 0
                                        fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                    End If
                                End If

                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    TipoDaScaricare = 0
                                    NumeroDaScaricare = Costanti.NMAX_MODULI_INPUT
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_MOD_IN_OUT_STRUCT
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If

                            End If
                        End If

                    End If
                Else
                    VerificaCorretta = False
                    ' Indices below NMAX_MODULI_OUTPUT come from ModuliOutput. From
                    ' NMAX_MODULI_OUTPUT up to NMAX_MODULI_OUTPUT_PROTOCOLLO - 2 there is no
                    ' module and the index is skipped. At the last protocol index a module exists
                    ' only when RichiestaDiVerifica is set.
                    While NumeroDaScaricare < Costanti.NMAX_MODULI_OUTPUT_PROTOCOLLO - 1
                        NumeroDaScaricare = NumeroDaScaricare + 1
                        If NumeroDaScaricare < Costanti.NMAX_MODULI_OUTPUT Then
                            ModIO = CentraleCorrente.ModuliOutput.Item("O" & VB6.Format(NumeroDaScaricare, "00"))
                        Else
                            If RichiestaDiVerifica And NumeroDaScaricare = Costanti.NMAX_MODULI_OUTPUT_PROTOCOLLO - 1 Then
                                ' A CModuloInOut of kind 3 is created, numbered with the last
                                ' protocol index, flagged for sending and added to ModuliOutput
                                ' under "O" plus that number. It is then in the collection while
                                ' ScriviModuliIO and InviaModuliIO run for it.
                                ModIO = New CModuloInOut(3, CentraleCorrente)

                                ModIO.Numero = NumeroDaScaricare
                                ModIO.ToBeSend = True

                                'Aggiunge il MO alla lista dei MO
                                CentraleCorrente.ModuliOutput.Add(ModIO, "O" & VB6.Format(ModIO.Numero, "00"), Nothing, Nothing)
                            Else
                                ' Nothing here makes the IsNot Nothing test below skip the index.
                                ' The loop then moves on without counting an attempt.
                                ModIO = Nothing
                            End If
                        End If
                        If ModIO IsNot Nothing Then
                            If ModIO.ToBeSend Then
                                CentraleCorrente.ScriviModuliIO(2 + NumeroDaScaricare, TipoDaScaricare)

                                NomeFile = (NEW_DRV_PATH & "ModIO.dat")
                                If File.Exists(NomeFile) Then
                                    'Verifica dimensione corretta
                                    '///////////////////////////
                                    If FileLen(NomeFile) = 11 Then
                                        'Compongo il messaggio operativo e lo passo alla funzione di invio
                                        MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1689)) & VB6.Format(NumeroDaScaricare, "00") & " ..."
                                        fmainform.ScriviCaption(MessaggioOperativo)
                                        fmainform.InviaModuliIO(NomeFile, NumeroDaScaricare, 2 + TipoDaScaricare)

                                        ModIO.ToBeSend = False

                                        'L'  ho inviato quello che si rimanda indietro
                                        If NumeroDaScaricare > Costanti.NMAX_MODULI_OUTPUT And NumeroDaScaricare = Costanti.NMAX_MODULI_OUTPUT_PROTOCOLLO - 1 Then
                                            ' After the temporary module has been sent it is taken
                                            ' out again. A fresh CModuloInOut is built only to
                                            ' carry the number from which the key is formed, and
                                            ' the entry under that key is removed. The test
                                            ' requires the index to be above NMAX_MODULI_OUTPUT as
                                            ' well as equal to the last protocol index.
                                            ModIO = New CModuloInOut(3, CentraleCorrente)

                                            ModIO.Numero = NumeroDaScaricare
                                            CentraleCorrente.ModuliOutput.Remove("O" & VB6.Format(ModIO.Numero, "00"))
                                        End If
                                    Else
                                        N_Attempt = N_Attempt + 1
                                        If N_Attempt <= 5 Then
                                            fmainform.ReqDaEvadereDn = OpCodeConst.O_MOD_IN_OUT_STRUCT
                                        Else
                                            N_Attempt = 0
                                            fmainform.VisualizzaGaugeBar(False)
                                            AzioneSelezionata = 0
                                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                        End If
                                    End If
                                Else
                                    N_Attempt = N_Attempt + 1
                                    If N_Attempt <= 5 Then
                                        fmainform.ReqDaEvadereDn = OpCodeConst.O_MOD_IN_OUT_STRUCT
                                    Else
                                        N_Attempt = 0
                                        fmainform.VisualizzaGaugeBar(False)
                                        AzioneSelezionata = 0
                                        fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                    End If
                                End If
                                VerificaCorretta = True
                                Exit While
                            End If
                        End If
                    End While

                    If (NumeroDaScaricare = (Costanti.NMAX_MODULI_OUTPUT_PROTOCOLLO - 1)) And VerificaCorretta = False Then
                        'Inizializzazione della routine di invio linee
                        NumeroDaScaricare = 0
                        ' All output indices are done, so line index 0 is tried in this call. Its
                        ' key is "L01". Linea.dat must be 9 bytes, and the caption uses string
                        ' 1690 with index + 1.
                        Linea = CentraleCorrente.Linee.Item("L" & VB6.Format(NumeroDaScaricare + 1, "00"))
                        If Linea.ToBeSend Then
                            CentraleCorrente.ScriviLinea(NumeroDaScaricare)

                            NomeFile = (NEW_DRV_PATH & "Linea.dat")
                            If File.Exists(NomeFile) Then
                                'Verifica dimensione corretta
                                '///////////////////////////
                                If FileLen(NomeFile) = 9 Then
                                    'Compongo il messaggio operativo e lo passo alla funzione di invio
                                    MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1690)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                    fmainform.ScriviCaption(MessaggioOperativo)
                                    fmainform.InviaLinea(NumeroDaScaricare, NomeFile, MessaggioOperativo)

                                    Linea.ToBeSend = False
                                Else
                                    N_Attempt = N_Attempt + 1
                                    If N_Attempt <= 5 Then
                                        ' Retry returns to the output half with NumeroDaScaricare
                                        ' at NMAX_MODULI_OUTPUT. The next pass therefore scans
                                        ' only the indices above it, where only the temporary
                                        ' module can appear, and then reaches this line-0 hand-off
                                        ' again.
                                        TipoDaScaricare = 1
                                        NumeroDaScaricare = Costanti.NMAX_MODULI_OUTPUT
                                        fmainform.ReqDaEvadereDn = OpCodeConst.O_MOD_IN_OUT_STRUCT
                                    Else
                                        N_Attempt = 0
                                        fmainform.VisualizzaGaugeBar(False)
                                        AzioneSelezionata = 0
                                        fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                    End If
                                End If
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    TipoDaScaricare = 1
                                    NumeroDaScaricare = Costanti.NMAX_MODULI_OUTPUT
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_MOD_IN_OUT_STRUCT

                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY

                                End If
                            End If
                        Else
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_LINEA_STRUCT
                        End If
                    End If
                End If

            Case OpCodeConst.O_LINEA_STRUCT
                'Invio Linea
                '////////////
                VerificaCorretta = False

                ' This loop runs while the index is below NMAX_LINEE, not NMAX_LINEE - 1. It
                ' therefore tries indices 1 through NMAX_LINEE, with keys "L02" up to "L" plus
                ' NMAX_LINEE + 1, and the hand-off test below compares with NMAX_LINEE.
                While NumeroDaScaricare < Costanti.NMAX_LINEE
                    NumeroDaScaricare = NumeroDaScaricare + 1
                    Linea = CentraleCorrente.Linee.Item("L" & VB6.Format(NumeroDaScaricare + 1, "00"))
                    If Linea.ToBeSend Then
                        CentraleCorrente.ScriviLinea(NumeroDaScaricare)

                        NomeFile = (NEW_DRV_PATH & "Linea.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 9 Then
                                'Compongo il messaggio operativo e lo passo alla funzione di invio
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1690)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaLinea(NumeroDaScaricare, NomeFile, MessaggioOperativo)

                                Linea.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_LINEA_STRUCT
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_LINEA_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                        VerificaCorretta = True
                        Exit While
                    End If
                End While
                If (NumeroDaScaricare = Costanti.NMAX_LINEE) And VerificaCorretta = False Then
                    'Inizializzazione della routine di invio Uscite
                    NumeroDaScaricare = 0
                    ' All lines are done, so output 0 is tried, key "U01". Uscita.dat must be 46
                    ' bytes, and the caption uses string 1691 with index + 1.
                    Uscita = CentraleCorrente.Uscite.Item("U" & VB6.Format(NumeroDaScaricare + 1, "00"))
                    If Uscita.ToBeSend Then
                        CentraleCorrente.ScriviUscita(NumeroDaScaricare)

                        NomeFile = (NEW_DRV_PATH & "Uscita.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 46 Then
                                'Compongo il messaggio operativo e lo passo alla funzione di invio
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1691)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaUscita(NumeroDaScaricare, NomeFile, MessaggioOperativo)

                                Uscita.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_LINEA_STRUCT
                                    ' Setting NumeroDaScaricare to NMAX_LINEE makes the next
                                    ' O_LINEA_STRUCT pass skip its loop and meet the hand-off test
                                    ' directly, so output 0 is written and checked again.
                                    NumeroDaScaricare = Costanti.NMAX_LINEE
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_LINEA_STRUCT
                                NumeroDaScaricare = Costanti.NMAX_LINEE
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        fmainform.ReqDaEvadereDn = OpCodeConst.O_USCITA_STRUCT
                    End If

                End If

            Case OpCodeConst.O_USCITA_STRUCT
                'Invio Uscita
                '////////////
                VerificaCorretta = False

                ' Output scan over indices 1 to NMAX_USCITE - 1, keys "U02" upward, one send per
                ' call.
                While NumeroDaScaricare < Costanti.NMAX_USCITE - 1
                    NumeroDaScaricare = NumeroDaScaricare + 1
                    Uscita = CentraleCorrente.Uscite.Item("U" & VB6.Format(NumeroDaScaricare + 1, "00"))
                    If Uscita.ToBeSend Then
                        CentraleCorrente.ScriviUscita(NumeroDaScaricare)

                        NomeFile = (NEW_DRV_PATH & "Uscita.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 46 Then
                                'Compongo il messaggio operativo e lo passo alla funzione di invio
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1691)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaUscita(NumeroDaScaricare, NomeFile, MessaggioOperativo)

                                Uscita.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_USCITA_STRUCT
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_USCITA_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                        VerificaCorretta = True
                        Exit While
                    End If
                End While

                If (NumeroDaScaricare = (Costanti.NMAX_USCITE - 1)) And VerificaCorretta = False Then
                    'Inizializzazione routine invio Utenti
                    NumeroDaScaricare = 0
                    ' All outputs are done, so user 0 is tried, key "XU01". Utente.dat must be 42
                    ' bytes, and the caption uses string 1692 with index + 1.
                    Utente = CentraleCorrente.Utenti.Item("XU" & VB6.Format(NumeroDaScaricare + 1, "00"))
                    If Utente.ToBeSend Then
                        CentraleCorrente.ScriviUtente(NumeroDaScaricare)

                        NomeFile = (NEW_DRV_PATH & "Utente.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 42 Then
                                'Compongo il messaggio operativo e lo passo alla funzione di invio
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1692)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaUtente(NumeroDaScaricare, NomeFile, MessaggioOperativo)

                                Utente.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_USCITA_STRUCT
                                    ' Retry returns to O_USCITA_STRUCT with NumeroDaScaricare at
                                    ' NMAX_USCITE, past the loop bound, so the output loop does
                                    ' not run on that pass.
                                    NumeroDaScaricare = Costanti.NMAX_USCITE
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_USCITA_STRUCT
                                NumeroDaScaricare = Costanti.NMAX_USCITE
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        fmainform.ReqDaEvadereDn = OpCodeConst.O_USER_STRUCT
                    End If

                End If

            Case OpCodeConst.O_USER_STRUCT
                'Invio Utente
                '///////////
                While NumeroDaScaricare < Costanti.NMAX_UTENTI + 9
                    ' Users are scanned over four index ranges. Indices 1 to NMAX_UTENTI - 1 read
                    ' keys "XU02" upward. NMAX_UTENTI to NMAX_UTENTI + 7 read "XM1" to "XM8", with
                    ' one digit and no padding. NMAX_UTENTI + 8 reads "XTI" and NMAX_UTENTI + 9
                    ' reads "XTA", after which the loop stops.
                    NumeroDaScaricare = NumeroDaScaricare + 1
                    If NumeroDaScaricare <= Costanti.NMAX_UTENTI - 1 Then
                        ' Users come from CentraleCorrente, whose ScriviUtente writes them, as
                        ' user 0 did (the read's CentraleXScarico is gone once disconnected).
                        Utente = CentraleCorrente.Utenti.Item("XU" & VB6.Format(NumeroDaScaricare + 1, "00"))

                    ElseIf NumeroDaScaricare > Costanti.NMAX_UTENTI - 1 And NumeroDaScaricare <= Costanti.NMAX_UTENTI + 7 Then
                        ' Example: scan index NMAX_UTENTI + 3 gives 3 + 1, so key "XM4".
                        Utente = CentraleCorrente.Utenti.Item("XM" & VB6.Format(NumeroDaScaricare + 1 - Costanti.NMAX_UTENTI, "0"))

                    ElseIf NumeroDaScaricare = Costanti.NMAX_UTENTI + 8 Then
                        Utente = CentraleCorrente.Utenti.Item("XTI")
                    ElseIf NumeroDaScaricare = Costanti.NMAX_UTENTI + 9 Then
                        Utente = CentraleCorrente.Utenti.Item("XTA")
                    End If

                    If Utente.ToBeSend Then
                        ' ScriviUtente receives the unshifted scan index for every range. Only the
                        ' index passed to InviaUtente is shifted below.
                        CentraleCorrente.ScriviUtente(NumeroDaScaricare)       'Va anche scritto il MASTER se lo devo scaricare!!!!!

                        NomeFile = (NEW_DRV_PATH & "Utente.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 42 Then
                                'Compongo il messaggio operativo e lo passo alla funzione di invio
                                If NumeroDaScaricare < Costanti.NMAX_UTENTI Then
                                    MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1692)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                ElseIf NumeroDaScaricare >= Costanti.NMAX_UTENTI And NumeroDaScaricare < Costanti.NMAX_UTENTI + 8 Then
                                    ' Captions for the "XM" range use string 1942 with the same
                                    ' number in two digits, so "XM4" is shown as "04".
                                    MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1942)) & VB6.Format(NumeroDaScaricare + 1 - Costanti.NMAX_UTENTI, "00") & " ..."  'Ci fa stare chiaramente anche il master.... 
                                ElseIf NumeroDaScaricare = Costanti.NMAX_UTENTI + 8 Then
                                    MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1944))
                                ElseIf NumeroDaScaricare = Costanti.NMAX_UTENTI + 9 Then
                                    MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1943))
                                End If

                                fmainform.ScriviCaption(MessaggioOperativo)
                                ' Entries past the ordinary users are sent with their index
                                ' shifted by NMAX_UTENTI_PROTOCOLLO - NMAX_UTENTI. "XM1", at scan
                                ' index NMAX_UTENTI, goes out as NMAX_UTENTI_PROTOCOLLO, and "XTA"
                                ' goes out as NMAX_UTENTI_PROTOCOLLO + 9. Ordinary users keep
                                ' their own index.
                                If NumeroDaScaricare >= Costanti.NMAX_UTENTI Then
                                    fmainform.InviaUtente( _
                                                            NumeroDaScaricare + (Costanti.NMAX_UTENTI_PROTOCOLLO - _
                                                            Costanti.NMAX_UTENTI), _
                                                    NomeFile, _
                                                    MessaggioOperativo )
                                Else

                                    fmainform.InviaUtente(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                                End If

                                Utente.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_USER_STRUCT
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_USER_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                        VerificaCorretta = True
                        Exit While
                    End If
                End While
                ' All users are done, so the admin-enable flag is handled in the same call.
                ' EnableAdmin.dat must be 3 bytes, and the caption uses string 1765 without a
                ' number.
                If (NumeroDaScaricare = (Costanti.NMAX_UTENTI + 9) And VerificaCorretta = False) Then
                    'Inizializzo contatore per invio abilitazione read only
                    NumeroDaScaricare = 0
                    If CentraleCorrente.ToBeSent_ENABLE_ADMIN Then
                        CentraleCorrente.ScriviEnAdmin()
                        NomeFile = (NEW_DRV_PATH & "EnableAdmin.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 3 Then
                                'Compongo il messaggio operativo e lo passo alla funzione di invio
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1765))
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaEnAdmin(NomeFile, MessaggioOperativo)
                                CentraleCorrente.ToBeSent_ENABLE_ADMIN = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_USER_STRUCT
                                    ' NMAX_UTENTI + 10 is above the loop bound of NMAX_UTENTI + 9,
                                    ' so the retry pass does not re-scan the users.
                                    NumeroDaScaricare = Costanti.NMAX_UTENTI + 10
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_USER_STRUCT
                                NumeroDaScaricare = Costanti.NMAX_UTENTI + 10
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        ' Admin enable is not flagged, so control passes to O_ENABLE_ADMIN, the
                        ' stage that writes the time programmer.
                        fmainform.ReqDaEvadereDn = OpCodeConst.O_ENABLE_ADMIN
                    End If
                End If

            Case OpCodeConst.O_ENABLE_ADMIN
                'Invio Programmatore Orario
                '/////////////////////////
                NumeroDaScaricare = 0
                ' The time programmer is a single object, and NomeFile is set before its ToBeSend
                ' is tested. ScriviProgrammatoreOrario and InviaProgOrario take an empty string
                ' and two zeros here. The file must be 15 bytes, and caption string 1693 is shown
                ' but not passed to the send call.
                NomeFile = (NEW_DRV_PATH & "ProgOr.dat")
                ProgOrario = CentraleCorrente.ProgrammatoreOrario
                If ProgOrario.ToBeSend Then
                    CentraleCorrente.ScriviProgrammatoreOrario("", 0, 0)

                    If File.Exists(NomeFile) Then

                        'Verifica dimensione corretta
                        '///////////////////////////
                        If FileLen(NomeFile) = 15 Then
                            'Compongo il messaggio operativo e lo passo alla funzione di invio
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1693))
                            fmainform.ScriviCaption(MessaggioOperativo)
                            fmainform.InviaProgOrario(NomeFile, 0, 0)

                            ProgOrario.ToBeSend = False
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                ' Retry stays on O_ENABLE_ADMIN, which sets NumeroDaScaricare to 0
                                ' again and rewrites ProgOr.dat before the next check.
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_ENABLE_ADMIN
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_ENABLE_ADMIN
                        Else
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                        End If
                    End If
                Else
                    fmainform.ReqDaEvadereDn = OpCodeConst.O_PO_STRUCT
                End If

            Case OpCodeConst.O_PO_STRUCT
                'Invio Festivita'
                '///////////////
                NumeroDaScaricare = 0
                ' Holidays are selected by the panel-level ToBeSent_Festivita flag. ScriviFeste
                ' and InviaFeste take an empty string and two zeros. Festa.dat must be 97 bytes,
                ' and the caption uses string 1694.
                If CentraleCorrente.ToBeSent_Festivita Then
                    CentraleCorrente.ScriviFeste("", 0, 0)
                    NomeFile = (NEW_DRV_PATH & "Festa.dat")
                    If File.Exists(NomeFile) Then
                        'Verifica dimensione corretta
                        '///////////////////////////
                        If FileLen(NomeFile) = 97 Then
                            'Compongo il messaggio operativo e lo passo alla funzione di invio
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1694))
                            fmainform.ScriviCaption(MessaggioOperativo)
                            fmainform.InviaFeste(NomeFile, 0, 0)

                            CentraleCorrente.ToBeSent_Festivita = False
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_PO_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_PO_STRUCT
                        Else
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                        End If
                    End If
                Else
                    ' No holidays are due, so O_FEST_STRUCT follows. It handles the actions of
                    ' area 0 with NumeroDaScaricare at 0.
                    fmainform.ReqDaEvadereDn = OpCodeConst.O_FEST_STRUCT
                End If

            Case OpCodeConst.O_FEST_STRUCT
                'Invio Azioni
                '////////////
                NumeroDaScaricare = 0
                VerificaCorretta = 0
                ' Every action code of area 0 is visited. Keys are "Z", then the area number
                ' (index + 1, unpadded), then the code in two digits: area index 0 with code 5
                ' gives "Z105", and area index 9 with code 5 gives "Z1005". Entries that come back
                ' as Nothing are skipped.
                For CodOp = 1 To Costanti.NMAX_AZIONI Step 1
                    'Se alla linea indice esiste un oggetto lo recupero
                    Azione = CentraleCorrente.Azioni.Item("Z" & VB6.Format(NumeroDaScaricare + 1, "0") & VB6.Format(CodOp, "00"))
                    'Se la linea non e' vuota sperimento
                    If Azione IsNot Nothing Then
                        If Azione.ToBeSend Then
                            ' ToBeSend is cleared when the action is found, before any file is
                            ' written. The send below covers the whole area, so it has no
                            ' per-action flag to clear afterwards.
                            Azione.ToBeSend = False
                            'Messo a livello di linea e no di area
                            VerificaCorretta = 1

                        End If
                    End If
                Next
                If VerificaCorretta Then
                    ' One AzioniArea.dat of 402 bytes carries all actions of the area.
                    ' ScriviAzioniArea takes the 0-based area index, and the caption uses string
                    ' 1695 with index + 1.
                    CentraleCorrente.ScriviAzioniArea(NumeroDaScaricare)

                    NomeFile = (NEW_DRV_PATH & "AzioniArea.dat")
                    If File.Exists(NomeFile) Then

                        'Verifica dimensione corretta
                        '///////////////////////////
                        If FileLen(NomeFile) = 402 Then
                            'Compongo il messaggio operativo e lo passo alla funzione di invio
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1695)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                            fmainform.ScriviCaption(MessaggioOperativo)
                            fmainform.InviaAzioni(NumeroDaScaricare, NomeFile, MessaggioOperativo)

                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                ' Retry stays on O_FEST_STRUCT. The action flags of area 0 were
                                ' already cleared in the loop above, so the retry pass finds none
                                ' set.
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_FEST_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_FEST_STRUCT
                        Else
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                        End If
                    End If
                Else
                    ' Area 0 has no flagged actions, so O_ACTION_STRUCT_AREA scans areas from
                    ' index 1 with NumeroDaScaricare at 0.
                    fmainform.ReqDaEvadereDn = OpCodeConst.O_ACTION_STRUCT_AREA
                End If

            Case OpCodeConst.O_ACTION_STRUCT_AREA


                VerificaCorretta = False
                ' Areas 1 to NMAX_AREE - 1 are scanned for flagged actions, one area per call.
                ' VerificaCorretta is reset for each area, so it reports only the area just
                ' examined and ends False when no area had flagged actions.
                While NumeroDaScaricare < Costanti.NMAX_AREE - 1
                    NumeroDaScaricare = NumeroDaScaricare + 1


                    VerificaCorretta = False
                    For CodOp = 1 To Costanti.NMAX_AZIONI Step 1
                        'Se alla linea indice esiste un oggetto lo recupero
                        Azione = CentraleCorrente.Azioni.Item("Z" & VB6.Format(NumeroDaScaricare + 1, "0") & VB6.Format(CodOp, "00"))
                        'Se la linea non e' vuota sperimento
                        If Azione IsNot Nothing Then
                            If Azione.ToBeSend Then
                                Azione.ToBeSend = False
                                'Messo a livello di linea e no di area
                                VerificaCorretta = 1

                            End If
                        End If
                    Next

                    ' The area being examined had at least one flagged action. Its file is written
                    ' and checked, and the loop exits after this block whatever the outcome.
                    If VerificaCorretta Then
                        CentraleCorrente.ScriviAzioniArea(NumeroDaScaricare)

                        NomeFile = (NEW_DRV_PATH & "AzioniArea.dat")
                        If File.Exists(NomeFile) Then

                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 402 Then
                                'Compongo il messaggio operativo e lo passo alla funzione di invio
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1695)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaAzioni(NumeroDaScaricare, NomeFile, MessaggioOperativo)

                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_ACTION_STRUCT_AREA
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_ACTION_STRUCT_AREA
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                        VerificaCorretta = True
                        Exit While
                    End If
                End While

                'Verifica se il contatore ha raggiunte le puntate estreme della routine di invio Basi (Area=15)
                'Se e' raggiunto senza alcun elemento da trasmettere, significa che l'invio delle basi e' invertito e 
                'occorre passarti direttamente alla routine di invio Estensioni (Area=31)
                If (NumeroDaScaricare = (Costanti.NMAX_AREE - 1) And VerificaCorretta = False) Then
                    NumeroDaScaricare = 0
                    ' All action areas are done, so channel 0, key "N01", is tried. ScriviCanale
                    ' takes the 0-based index.
                    Canale = CentraleCorrente.Canali.Item("N" & VB6.Format((NumeroDaScaricare + 1), "00"))
                    If Canale.ToBeSend Then
                        CentraleCorrente.ScriviCanale(NumeroDaScaricare)
                        NomeFile = (NEW_DRV_PATH & "Canale.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1697)) & VB6.Format((NumeroDaScaricare + 1), "00") & " ..."
                            If Canale IsNot Nothing Then
                                ' The expected size depends on Canale.Tipo. Type 0 needs 188 bytes
                                ' and goes through InviaCanaleAD; any other type needs 38 bytes
                                ' and goes through InviaCanale. Caption string 1697 is built
                                ' before the type test, so both paths share it.
                                If Canale.Tipo = 0 Then
                                    If FileLen(NomeFile) = 188 Then
                                        'Compongo il messaggio operativo e lo passo alla funzione di invio
                                        fmainform.ScriviCaption(MessaggioOperativo)
                                        fmainform.InviaCanaleAD(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                                    Else
                                        ' A wrongly sized type-0 file returns to
                                        ' O_ACTION_STRUCT_AREA without counting an attempt.
                                        ' NumeroDaScaricare is set past the area loop bound, so
                                        ' that loop does not run on the retry pass.
                                        fmainform.ReqDaEvadereDn = OpCodeConst.O_ACTION_STRUCT_AREA
                                        NumeroDaScaricare = Costanti.NMAX_AREE
                                    End If
                                Else
                                    If FileLen(NomeFile) = 38 Then
                                        'Compongo il messaggio operativo e lo passo alla funzione di invio
                                        fmainform.ScriviCaption(MessaggioOperativo)
                                        fmainform.InviaCanale(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                                    Else
                                        N_Attempt = N_Attempt + 1
                                        If N_Attempt <= 5 Then
                                            fmainform.ReqDaEvadereDn = OpCodeConst.O_ACTION_STRUCT_AREA
                                            NumeroDaScaricare = Costanti.NMAX_AREE
                                        Else
                                            N_Attempt = 0
                                            fmainform.VisualizzaGaugeBar(False)
                                            AzioneSelezionata = 0
                                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                        End If
                                    End If
                                End If
                                Canale.ToBeSend = False
                            Else
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.SetAllMenu(True)
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_ACTION_STRUCT_AREA
                                NumeroDaScaricare = Costanti.NMAX_AREE
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        ' Channel 0 is not flagged, so O_CANALE_STRUCT scans on from index 1.
                        fmainform.ReqDaEvadereDn = OpCodeConst.O_CANALE_STRUCT
                    End If
                End If

            Case OpCodeConst.O_CANALE_STRUCT, OpCodeConst.O_CANALE_AD_STRUCT    '---

                'Invio Canale estensione (Kedrii)
                VerificaCorretta = False
                ' This Case serves both O_CANALE_STRUCT and O_CANALE_AD_STRUCT. It scans channels
                ' 1 to NMAX_CANALI - 1, keys "N02" upward, with the same size rule by Tipo as
                ' channel 0.
                While NumeroDaScaricare < Costanti.NMAX_CANALI - 1
                    NumeroDaScaricare = NumeroDaScaricare + 1
                    Canale = CentraleCorrente.Canali.Item("N" & VB6.Format((NumeroDaScaricare + 1), "00"))
                    If Canale.ToBeSend Then
                        CentraleCorrente.ScriviCanale(NumeroDaScaricare)
                        NomeFile = (NEW_DRV_PATH & "Canale.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1697)) & VB6.Format((NumeroDaScaricare + 1), "00") & " ..."
                            If Canale IsNot Nothing Then
                                If Canale.Tipo = 0 Then
                                    If FileLen(NomeFile) = 188 Then
                                        'Compongo il messaggio operativo e lo passo alla funzione di invio
                                        fmainform.ScriviCaption(MessaggioOperativo)
                                        fmainform.InviaCanaleAD(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                                    Else
                                        ' A wrongly sized type-0 file sets O_CANALE_AD_STRUCT,
                                        ' which lands back in this same Case, without counting an
                                        ' attempt.
                                        fmainform.ReqDaEvadereDn = OpCodeConst.O_CANALE_AD_STRUCT
                                    End If
                                Else
                                    If FileLen(NomeFile) = 38 Then
                                        'Compongo il messaggio operativo e lo passo alla funzione di invio
                                        fmainform.ScriviCaption(MessaggioOperativo)
                                        fmainform.InviaCanale(NumeroDaScaricare, NomeFile, MessaggioOperativo)
                                    Else
                                        N_Attempt = N_Attempt + 1
                                        If N_Attempt <= 5 Then
                                            fmainform.ReqDaEvadereDn = OpCodeConst.O_CANALE_STRUCT
                                        Else
                                            N_Attempt = 0
                                            fmainform.VisualizzaGaugeBar(False)
                                            AzioneSelezionata = 0
                                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                        End If
                                    End If
                                End If
                                Canale.ToBeSend = False
                            Else
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.SetAllMenu(True)
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_CANALE_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                        VerificaCorretta = True
                        Exit While
                    End If
                End While

                If (NumeroDaScaricare = (Costanti.NMAX_CANALI - 1) And VerificaCorretta = False) Then
                    NumeroDaScaricare = 0
                    ' All channels are done, so the dialler, a single object, is tried.
                    ' Dialler.dat must be 69 bytes, and the caption uses string 1696.
                    CDialler = CentraleCorrente.Dialler
                    If CDialler.ToBeSend Then
                        CentraleCorrente.ScriviDialler()

                        NomeFile = (NEW_DRV_PATH & "Dialler.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 69 Then
                                'Compongo il messaggio operativo e lo passo alla funzione di invio
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1696))
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaDialler(NomeFile, MessaggioOperativo)

                                CDialler.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_CANALE_STRUCT
                                    ' Retry goes back to the channel stage with NumeroDaScaricare
                                    ' at NMAX_CANALI, past the loop bound, so the channel loop
                                    ' does not run on that pass.
                                    NumeroDaScaricare = Costanti.NMAX_CANALI
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_CANALE_STRUCT
                                NumeroDaScaricare = Costanti.NMAX_CANALI
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        ' The dialler is not flagged, so O_COMB_OPT_STRUCT follows and handles
                        ' connection 0.
                        fmainform.ReqDaEvadereDn = OpCodeConst.O_COMB_OPT_STRUCT
                    End If
                End If

            Case OpCodeConst.O_COMB_OPT_STRUCT
                NumeroDaScaricare = 0
                ' Connection 0 has key "R01". Connessione.dat must be 36 bytes, the caption uses
                ' string 1698, and the file goes out through InviaRubrica.
                Connessione = CentraleCorrente.Connessioni.Item("R" & VB6.Format(NumeroDaScaricare + 1, "00"))
                If Connessione.ToBeSend Then
                    CentraleCorrente.ScriviConnessione(NumeroDaScaricare)
                    NomeFile = (NEW_DRV_PATH & "Connessione.dat")
                    If File.Exists(NomeFile) Then
                        'Verifica dimensione corretta
                        '///////////////////////////
                        If FileLen(NomeFile) = 36 Then
                            'Compongo il messaggio operativo e lo passo alla funzione di invio
                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1698)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                            fmainform.ScriviCaption(MessaggioOperativo)
                            fmainform.InviaRubrica(NumeroDaScaricare, NomeFile, MessaggioOperativo)

                            Connessione.ToBeSend = False
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_COMB_OPT_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                    Else
                        N_Attempt = N_Attempt + 1
                        If N_Attempt <= 5 Then
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_COMB_OPT_STRUCT
                        Else
                            N_Attempt = 0
                            fmainform.VisualizzaGaugeBar(False)
                            AzioneSelezionata = 0
                            fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                        End If
                    End If
                Else
                    ' Connection 0 is not flagged, so O_RUBRICA_STRUCT scans on from index 1 and
                    ' then runs the closing phase.
                    fmainform.ReqDaEvadereDn = OpCodeConst.O_RUBRICA_STRUCT
                End If

            Case OpCodeConst.O_RUBRICA_STRUCT
                VerificaCorretta = False

                'Invio Connessione
                '////////////////
                While NumeroDaScaricare < Costanti.NMAX_CONN - 1
                    'Mod per gestire attese........
                    RitardoTimer = 0

                    ' Zeroing RitardoTimer inside the loop means the closing phase, reached once
                    ' the loop is finished, begins in its first-pass branch. On later calls the
                    ' index already equals NMAX_CONN - 1, so the loop does not run, and
                    ' RitardoTimer keeps whatever value the closing phase gave it.
                    NumeroDaScaricare = NumeroDaScaricare + 1
                    Connessione = CentraleCorrente.Connessioni.Item("R" & VB6.Format(NumeroDaScaricare + 1, "00"))
                    If Connessione.ToBeSend Then
                        CentraleCorrente.ScriviConnessione(NumeroDaScaricare)
                        NomeFile = (NEW_DRV_PATH & "Connessione.dat")
                        If File.Exists(NomeFile) Then
                            'Verifica dimensione corretta
                            '///////////////////////////
                            If FileLen(NomeFile) = 36 Then
                                'Compongo il messaggio operativo e lo passo alla funzione di invio
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1698)) & VB6.Format(NumeroDaScaricare + 1, "00") & " ..."
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.InviaRubrica(NumeroDaScaricare, NomeFile, MessaggioOperativo)

                                Connessione.ToBeSend = False
                            Else
                                N_Attempt = N_Attempt + 1
                                If N_Attempt <= 5 Then
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_RUBRICA_STRUCT
                                Else
                                    N_Attempt = 0
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                                End If
                            End If
                        Else
                            N_Attempt = N_Attempt + 1
                            If N_Attempt <= 5 Then
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_RUBRICA_STRUCT
                            Else
                                N_Attempt = 0
                                fmainform.VisualizzaGaugeBar(False)
                                AzioneSelezionata = 0
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_EMPTY
                            End If
                        End If
                        VerificaCorretta = True
                        Exit While

                    End If
                End While

                ' Closing phase, reached once every connection is handled. The next test reads as
                ' InfoDaCentrale = 3 Or (Modello = Evolution And FirmWare equal to string 1614),
                ' since And binds tighter than Or. And and Or do not short-circuit, so
                ' GetLocaleString runs even when InfoDaCentrale is 3. True leads to the local
                ' finish; False leads to the reconnection and read-back path.
                If NumeroDaScaricare = (Costanti.NMAX_CONN - 1) And VerificaCorretta = False Then

                    'SE LA CENTRALE E' EVOLUTA LA SOSTITUZION E' AUTOMATICA

                    If fmainform.InfoDaCentrale = 3 _
                        Or fmainform.Modello = PanelModel.Evolution _
                        And _
                        CentraleCorrente.FirmWare = _
                        GetLocaleString(IDLingua, "str" & CStr(1614)) Then
                        ' patch per bug#8075
                        ' NOTA:
                        ' in teoria solo la variabile pubblica VerificaModuli, deve
                        ' decidere cosa fare ovvero ripetere la connessione per rileggere la centrale o no
                        ' con richiestadiverifica continuamente messa a true la riconessione ricomincia
                        ' all'infinito.

                        'SI è giustamente sovrapposto alla richiestadiVerifica del server
                        ' si utilizza questa sola per scaricare in punti che si utilizzano x inviare righe da server
                        If RichiestaDiVerifica Then
                            ' First pass of the timed finish with a verification pending.
                            ' ReqDaEvadereDn is set back to O_RUBRICA_STRUCT so later calls return
                            ' to this phase, and the session is deactivated. RitardoTimer becomes
                            ' a target of 10 for Secondi and TimerOrario is started.
                            ' AzioneSelezionata 2 and the disabled toolbar hold the UI during the
                            ' wait.
                            If RitardoTimer = 0 Then
                                DAINVIO = True
                                CentraleCorrente.FirmWare = GetLocaleString(IDLingua, "str" & CStr(1614))
                                fmainform.AttivaSessione(False)
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_RUBRICA_STRUCT
                                fmainform.ReqDaEvadereUp = OpCodeConst.O_EMPTY
                                AzioneSelezionata = 2
                                fmainform.tlbConnessione.Enabled = False
                                RitardoTimer = 10
                                ' patch per richiesta N#0805
                                Secondi = 0
                                fmainform.prgBarGauge1.Value = CShort(Secondi)
                                ' The gauge runs from 0 to the same target of 10 that Secondi must
                                ' pass.
                                fmainform.prgBarGauge1.Maximum = RitardoTimer
                                'Attiva Timer per gestione Attesa connessione
                                frmTastiera.TimerOrario.Enabled = True
                                'Screen notify wait phase for DownLoad
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1612))
                                fmainform.ScriviCaption(MessaggioOperativo)
                                ' AttesaCalcoloCRC receives the same wait caption, string 1612.
                                ' BloccaChildForm(False) keeps the child forms locked until the
                                ' finish below passes True.
                                fmainform.AttesaCalcoloCRC(MessaggioOperativo)
                                BloccaChildForm(False)
                            Else
                                ' Later passes redraw the gauge only when Secondi has changed.
                                ' Secondi is not advanced in this routine, so the wait depends on
                                ' its value changing between calls while TimerOrario runs.
                                If fmainform.prgBarGauge1.Value <> Secondi Then
                                    fmainform.prgBarGauge1.Maximum = RitardoTimer
                                    fmainform.prgBarGauge1.Value = CShort(Secondi)
                                End If
                                ' The finish comes on the first pass where Secondi exceeds
                                ' RitardoTimer: with the target of 10, at Secondi 11.
                                If RitardoTimer < Secondi Then
                                    RitardoTimer = 0
                                    'Disattiva Timer per gestione Attesa connessione
                                    frmTastiera.TimerOrario.Enabled = False

                                    fmainform.AttivaSessione(True)
                                    fmainform.tlbConnessione.Enabled = True
                                    ' The child document for this panel is looked up by the
                                    ' panel's Numero as text. Its combo boxes are rebuilt, and
                                    ' RiempiCampi is called with the first letter of the current
                                    ' tree node's name and 3.
                                    frmDoc = fmainform.frmChildren.Item(CStr(CentraleCorrente.Numero))
                                    frmDoc.InitComboBoxes()

                                    '10/04/07 fmainform bug#6834
                                    'MODIFICA PER BUG#8864 Patch#WSCE#11
                                    frmDoc.RiempiCampi(Left(frmDoc.NodoCorrente.Name, 1), 3)

                                    ' CodiceCRC is zeroed in place over its full length. The steps
                                    ' after it restore the UI, and RichiestaDiVerifica is cleared
                                    ' last on this path; ReqDaEvadereDn is not changed here.
                                    Array.Clear(CentraleCorrente.CodiceCRC, 0, CentraleCorrente.CodiceCRC.Length)
                                    fmainform.VisualizzaGaugeBar(False)
                                    AzioneSelezionata = 0
                                    fmainform.SetAllMenu(True)
                                    BloccaChildForm(True)
                                    fmainform.cmdChSessione.Enabled = True
                                    fmainform.RipristinaDaIcona()
                                    DAINVIO = False
                                    SetToBeSend(False)
                                    RichiestaDiVerifica = False
                                End If
                            End If
                        Else
                            ' Without a pending verification the finish is immediate. The UI is
                            ' restored the same way as in the timed path, without any timer, gauge
                            ' target or session change.
                            CentraleCorrente.FirmWare = GetLocaleString(IDLingua, "str" & CStr(1614))

                            frmDoc = fmainform.frmChildren.Item(CStr(CentraleCorrente.Numero))
                            frmDoc.InitComboBoxes()

                            '10/04/07 fmainform bug#6834
                            'MODIFICA PER BUG#7489/7476
                            frmDoc.RiempiCampi(Left(frmDoc.NodoCorrente.Name, 1), 3) 'passo  parziale postioni file di invio senza ctrl CRC

                            Array.Clear(CentraleCorrente.CodiceCRC, 0, CentraleCorrente.CodiceCRC.Length)
                            fmainform.VisualizzaGaugeBar(False)
                            AzioneSelezionata = 0
                            fmainform.SetAllMenu(True)
                            BloccaChildForm(True)
                            fmainform.cmdChSessione.Enabled = True
                            fmainform.RipristinaDaIcona()
                            DAINVIO = False
                            SetToBeSend(False)
                        End If
                    Else
                        ' First pass of the reconnection path. Without a pending verification, the
                        ' session is changed at once, RitardoTimer is set to 1 and the opcode is
                        ' kept at O_RUBRICA_STRUCT. With one pending, RitardoTimer is set to 3 and
                        ' the reconnection waits until Secondi reaches 3. Exit Sub ends the call
                        ' after the gauge and TimerOrario are set up.
                        If RitardoTimer = 0 Then
                            DAINVIO = True
                            If Not (RichiestaDiVerifica) Then
                                ' Riconnessione is True only while CambiaSessione runs and is set
                                ' back right after it.
                                frmLogin.Riconnessione = True
                                fmainform.CambiaSessione()
                                frmLogin.Riconnessione = False
                                RitardoTimer = 1
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_RUBRICA_STRUCT
                                fmainform.ReqDaEvadereUp = OpCodeConst.O_EMPTY
                                AzioneSelezionata = 2
                            Else
                                RitardoTimer = 3
                            End If

                            MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1612))
                            fmainform.ScriviCaption(MessaggioOperativo)
                            BloccaChildForm(False)
                            'patch#0805
                            Secondi = 0
                            fmainform.prgBarGauge1.Value = CShort(Secondi)
                            ' The gauge maximum is 5 with a verification pending and 1 without.
                            fmainform.prgBarGauge1.Maximum = IIf(RichiestaDiVerifica, 5, 1)
                            'Attiva Timer per gestione Attesa connessione
                            frmTastiera.TimerOrario.Enabled = True
                            fmainform.AttesaCalcoloCRC(MessaggioOperativo)
                            Exit Sub
                        Else
                            ' Later passes redraw the gauge only while a verification is pending,
                            ' and the value is clamped so it never exceeds Maximum.
                            If fmainform.prgBarGauge1.Value <> Secondi And RichiestaDiVerifica Then
                                fmainform.prgBarGauge1.Maximum = IIf(RichiestaDiVerifica, 5, 1)
                                If Secondi > fmainform.prgBarGauge1.Maximum Then
                                    fmainform.prgBarGauge1.Value = fmainform.prgBarGauge1.Maximum
                                Else
                                    fmainform.prgBarGauge1.Value = CInt(Secondi)
                                End If
                            End If
                            ' Secondi 3 with RitardoTimer 3 triggers the deferred reconnection and
                            ' raises the target to 5, so the finish below waits for Secondi 6. The
                            ' test is for equality: if Secondi moves past 3 between two calls,
                            ' this step is skipped and the finish test, 3 < Secondi, ends the wait
                            ' instead.
                            If (Secondi = 3 And RitardoTimer = 3) Then
                                RitardoTimer = 5
                                frmLogin.Riconnessione = True
                                fmainform.CambiaSessione()
                                frmLogin.Riconnessione = False
                                fmainform.ReqDaEvadereDn = OpCodeConst.O_RUBRICA_STRUCT
                                fmainform.ReqDaEvadereUp = OpCodeConst.O_EMPTY
                                AzioneSelezionata = 2
                            End If
                            ' Without a pending verification this finish runs on the first later
                            ' pass, whatever Secondi holds.
                            If RitardoTimer < Secondi Or Not (RichiestaDiVerifica) Then
                                ' Hands over to a read-back. The download opcode is cleared to 0
                                ' and ReqDaEvadereUp is set to cnsDataRequest, AzioneSelezionata
                                ' becomes 1 and PrimoAccesso is raised, with TimerOrario stopped
                                ' and Secondi reset first.
                                fmainform.InfoDaCentrale = 0

                                RitardoTimer = 0
                                'Disattiva Timer per gestione Attesa connessione
                                frmTastiera.TimerOrario.Enabled = False
                                Secondi = 0
                                fmainform.ReqDaEvadereDn = 0
                                fmainform.ReqDaEvadereUp = OpCodeConst.cnsDataRequest
                                fmainform.tlbConnessione.Enabled = True
                                BloccaChildForm(True)

                                AzioneSelezionata = 1
                                ' CentraleXScarico now refers to the same object as
                                ' CentraleCorrente, which the CRC read back fills.
                                CentraleXScarico = CentraleCorrente
                                'Setta Flag per inizio gestione scarico in centrale           
                                PrimoAccesso = True

                                'Aggiorna le proprietà MDI
                                MessaggioOperativo = GetLocaleString(IDLingua, "str" & CStr(1613))
                                fmainform.ScriviCaption(MessaggioOperativo)
                                fmainform.lblGauge1.Text = MessaggioOperativo
                                fmainform.prgBarGauge1.Maximum = 5
                                fmainform.prgBarGauge1.Value = 0
                                ' RitardoTimer changes meaning here. DateAndTime.Timer is the
                                ' number of seconds since midnight, so RitardoTimer now holds a
                                ' time of day one second ahead rather than a target for Secondi.
                                RitardoTimer = DateAndTime.Timer + 1
                                ' VerificaModuli stays True if it already was, and otherwise takes
                                ' RichiestaDiVerifica, so it ends as the Or of the two. Example:
                                ' False and True give True. RichiestaDiVerifica is cleared right
                                ' after, which leaves the pending verification recorded in
                                ' VerificaModuli.
                                VerificaModuli = IIf(VerificaModuli,  VerificaModuli, RichiestaDiVerifica)

                                RichiestaDiVerifica = False
                                ' This routine reports the configuration send only as successful,
                                ' passing True here just before EndSendingConfigurationToDevice.
                                fmainform.SendingConfigurationResult(True)
                                fmainform.EndSendingConfigurationToDevice()
                            End If
                        End If
                    End If


                End If

        End Select

    End Sub
#End Region

End Module
