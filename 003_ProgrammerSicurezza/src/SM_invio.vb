Imports Microsoft.VisualBasic.Compatibility

''' <summary>
''' Send-side state machine, the sibling of SM_Scarico. IniziaInvioCompletoSM queues one step for
''' every block of CentraleCorrente still marked ToBeSend; InvioCompletoSM, called on every tick of
''' the request cycle through modCE64.InvioCompleto, writes the block's file, hands it to the
''' driver and waits for the driver's result before it takes the next block.
''' </summary>
Module SM_invio
    ''' <summary>
    ''' One block to send. Scrivi writes the CCentrale record into Filename, Invia queues the
    ''' download of that file with the block's Index; Elemento is the item whose ToBeSend is
    ''' cleared once the panel took the block (none for a block of names).
    ''' </summary>
    Structure InvioStep
        Dim Scrivi As ScriviFn
        Dim Invia As InviaFn
        Dim Filename As String
        Dim Index As Integer
        Dim Elemento As Object
        Dim ResStr As Integer
        ''' <summary>The external module the block is for (its address); Nothing for the panel's own.</summary>
        Dim Modulo As CModuloEsterno
        ''' <summary>Invia's last parameter.</summary>
        Dim Par As Integer
    End Structure

    Structure SISM_Struct
        Dim Operation As Integer
        Dim CurrentStep As InvioStep
        Dim Totale As Integer
        Dim Inviati As Integer
    End Structure

    Public Delegate Sub ScriviFn(ByVal Indice As Integer)
    Public Delegate Sub InviaFn(ByRef NomeFile As String, ByVal Numero As Integer, ByVal par As Integer)

    Public SISM As SISM_Struct
    Dim ListStep As Queue(Of InvioStep)

    ''' <summary>
    ''' Every state except Idle counts as running, as in SM_Scarico.
    ''' </summary>
    Public Function isInvioSMRunning() As Boolean
        Return SISM.Operation <> SM_Scarico.Op.Idle
    End Function

    ''' <summary>
    ''' Queues the changed areas, partitions, lines, outputs and their events, users, the time
    ''' programme, holidays and actions, then the names of lines, outputs, partitions and users, in
    ''' that order. With nothing marked, Start goes straight to Fine.
    ''' </summary>
    Public Sub IniziaInvioCompletoSM()
        If ListStep Is Nothing Then
            ListStep = New Queue(Of InvioStep)
        Else
            ListStep.Clear()
        End If

        If CentraleCorrente IsNot Nothing Then
            Dim c As CCentrale = CentraleCorrente
            AddBlocchi(c.Aree, "A", Costanti.NMAX_AREE, AddressOf c.ScriviArea, AddressOf fmainform.InviaAreaNP, Costanti.DRV_AREA_FILE, 1685)
            AddBlocchi(c.Partizioni, "P", Costanti.NMAX_PARTIZIONI, AddressOf c.ScriviPartizione, AddressOf fmainform.InviaPartizioneNP, Costanti.DRV_PART_FILE, 1686)
            AddBlocchi(c.Linee, "L", Costanti.NMAX_LINEE, AddressOf c.ScriviLinea, AddressOf fmainform.InviaLineaNP, Costanti.DRV_LINEA_FILE, 1690)
            AddBlocchi(c.Uscite, "U", Costanti.NMAX_USCITE, AddressOf c.ScriviUscita, AddressOf fmainform.InviaUscitaNP, Costanti.DRV_USCITA_FILE, 1691)
            AddEventiUscite(c)
            AddBlocchi(c.Utenti, "XU", Costanti.NMAX_UTENTI, AddressOf c.ScriviUtente, AddressOf fmainform.InviaUtenteNP, Costanti.DRV_USER_FILE, 1692)
            If c.ProgrammatoreOrario.ToBeSend Then Accoda(Sub(i) c.ScriviProgrammatoreOrario("", 0, 0), AddressOf fmainform.InviaProgOrario, Costanti.DRV_PROG_OR_FILE, 0, c.ProgrammatoreOrario, 1693)
            AddFeste(c)
            AddAzioni(c)
            AddNomi(c, Tipi_nomi.Linee, SM_Scarico.NMAXs.NomiLinee)
            AddNomi(c, Tipi_nomi.Uscite, SM_Scarico.NMAXs.NomiUscite)
            AddNomi(c, Tipi_nomi.Partizioni, SM_Scarico.NMAXs.NomiPartizioni)
            AddNomi(c, Tipi_nomi.Utenti, SM_Scarico.NMAXs.NomiUtenti)
            AddNomi(c, Tipi_nomi.Tastiere, SM_Scarico.NMAXs.NomiTastiere)
            AddNomi(c, Tipi_nomi.Mod_Ingresso, SM_Scarico.NMAXs.NomiModuliInput)
            AddNomi(c, Tipi_nomi.Mod_Uscita, SM_Scarico.NMAXs.NomiModuliOutput)
            AddNomi(c, Tipi_nomi.MPE, SM_Scarico.NMAXs.NomiMPE)
            AddNomi(c, Tipi_nomi.Azioni, SM_Scarico.NMAXs.NomiAzioni)
            AddTastiere(c)
            AddModuli(c)
            AddCanali(c)
            AddWireless(c)
            AddModuloLAN(c)
        End If

        SISM.Totale = ListStep.Count
        SISM.Inviati = 0
        SISM.Operation = SM_Scarico.Op.Start
    End Sub

    ''' <summary>
    ''' Items are keyed by prefix and number in two digits (as "A01"); index 0 on the panel is the
    ''' item numbered 1.
    ''' </summary>
    Private Sub AddBlocchi(ByVal elenco As Collection, ByVal prefisso As String, ByVal quanti As Integer, ByVal scrivi As ScriviFn, ByVal invia As InviaFn, ByVal file As String, ByVal resStr As Integer)
        Dim chiave As String

        If elenco Is Nothing Then Exit Sub
        For i As Integer = 0 To quanti - 1
            chiave = prefisso & VB6.Format(i + 1, "00")
            If elenco.Contains(chiave) Then
                If elenco(chiave).ToBeSend Then Accoda(scrivi, invia, file, i, elenco(chiave), resStr)
            End If
        Next
    End Sub

    ''' <summary>Queues one block: its file in NEW_DRV_PATH, for the module given (Nothing: the panel's own).</summary>
    Private Sub Accoda(ByVal scrivi As ScriviFn, ByVal invia As InviaFn, ByVal file As String, ByVal indice As Integer, ByVal elemento As Object, ByVal resStr As Integer,
                       Optional ByVal modulo As CModuloEsterno = Nothing, Optional ByVal par As Integer = 0)
        Dim st As InvioStep
        st.Scrivi = scrivi
        st.Invia = invia
        st.Filename = NEW_DRV_PATH & file
        st.Index = indice
        st.Elemento = elemento
        st.ResStr = resStr
        st.Modulo = modulo
        st.Par = par
        ListStep.Enqueue(st)
    End Sub

    ''' <summary>
    ''' The events of each output sent, one O_EVENTI_STRUCT record an event as the read takes them
    ''' (at least one: the first of an output left with none tells the panel so).
    ''' </summary>
    Private Sub AddEventiUscite(ByVal c As CCentrale)
        For i As Integer = 0 To Costanti.NMAX_USCITE - 1
            Dim u As CUscita = c.Uscite("U" & VB6.Format(i + 1, "00"))
            If u.ToBeSend Then
                For g As Integer = 0 To Math.Max(CInt(u(0)), 1) - 1
                    Dim gruppo As Integer = g
                    Accoda(Sub(n) c.ScriviEventiUscita(n, gruppo), Sub(ByRef f As String, n As Integer, p As Integer) fmainform.InviaEventiUscita(f, CByte(n), p),
                           Costanti.DRV_AZIONE_FILE, i, u, 1691)
                Next
            End If
        Next
    End Sub

    ''' <summary>The holidays (O_FEST_STRUCT) when one changed; the flag is cleared once queued, as the CE64's send does.</summary>
    Private Sub AddFeste(ByVal c As CCentrale)
        If Not c.ToBeSent_Festivita Then Exit Sub
        c.ToBeSent_Festivita = False
        Accoda(Sub(i) c.ScriviFeste("", 0, 0), AddressOf fmainform.InviaFeste, Costanti.DRV_FESTA_FILE, 0, Nothing, 1694)
    End Sub

    ''' <summary>
    ''' The actions of each area in the groups the read takes (O_ACTION_STRUCT_AREA_B: Index the
    ''' area, Par the group of 20): a group with an action changed, whose flags are cleared once
    ''' it is queued, as the CE64's send does.
    ''' </summary>
    Private Sub AddAzioni(ByVal c As CCentrale)
        For Area As Integer = 0 To Costanti.NMAX_AREE - 1
            For Gruppo As Integer = 0 To SM_Scarico.GetNMAXValue(SM_Scarico.NMAXs.GruppiAzioni) - 1
                Dim g As Integer = Gruppo
                Dim Cambiata As Boolean = False
                For Each z As CAzione In c.Azioni
                    If z.Area = Area + 1 And (z.Numero - 1) \ 20 = g And z.ToBeSend Then
                        z.ToBeSend = False
                        Cambiata = True
                    End If
                Next
                If Cambiata Then Accoda(Sub(i) c.ScriviAzioniAreaNP(i, g), AddressOf InviaAzioni, Costanti.DRV_AZIONI_AREA_FILE, Area, Nothing, 1695, Nothing, g)
            Next
        Next
    End Sub

    Private Sub InviaAzioni(ByRef NomeFile As String, ByVal Area As Integer, ByVal Gruppo As Integer)
        fmainform.InviaAzioniNP(CByte(Area), CByte(Gruppo), NomeFile, "")
    End Sub

    ''' <summary>
    ''' The keypads present and changed, each followed by its super keys, whose Index is the keypad
    ''' * NMAX_SUPERTASTI + the key.
    ''' </summary>
    Private Sub AddTastiere(ByVal c As CCentrale)
        For Each t As CTastiera In c.Tastiere
            If t.Presente And t.ToBeSend Then
                For k As Integer = -1 To Costanti.NMAX_SUPERTASTI - 1
                    If k < 0 Then
                        Accoda(AddressOf c.ScriviTastiera, AddressOf fmainform.InviaTastieraNP, Costanti.DRV_KEYB_FILE, t.Numero, t, 1687)
                    Else
                        Accoda(AddressOf c.ScriviSupertasto, AddressOf InviaSupertasto, Costanti.DRV_SUPERT_FILE, t.Numero * Costanti.NMAX_SUPERTASTI + k, t, 1687)
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' The input and output modules, as SM_Scarico's module steps read them: of a family whose
    ''' modules were added, deleted or excluded, the modules present (O_MODULI_STRUCT), then each
    ''' module changed (O_MOD_IN_OUT_STRUCT; Par 2 or 3, the family, as the CE64's send gives
    ''' InviaModuliIO).
    ''' </summary>
    Private Sub AddModuli(ByVal c As CCentrale)
        For Tipo As Integer = 0 To 1
            Dim Famiglia As Integer = 2 + Tipo
            Dim t As Integer = Tipo
            If c.ToBeSent_Modules(Famiglia) Then
                c.ToBeSent_Modules(Famiglia) = False
                Accoda(Sub(i) c.ScriviInfoModuliNP(Famiglia), Sub(ByRef f As String, n As Integer, p As Integer) fmainform.InviaInfoModuli(Famiglia, f, ""),
                       Costanti.DRV_MOD_PRES_FILE, 0, Nothing, 1666)
            End If
            For Each m As CModuloInOut In If(Tipo = 0, c.ModuliInput, c.ModuliOutput)
                If m.ToBeSend Then Accoda(Sub(i) c.ScriviModuliIO(2 + i, t), AddressOf fmainform.InviaModuliIO, Costanti.DRV_MOD_IO_FILE, m.Numero, m, 1688 + Tipo, Nothing, Famiglia)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The short names of a table whose names changed, in the groups of 8 the read takes
    ''' (O_NOMI_SHORT); its flag is cleared once they are queued, as the CE64's send does. A CT-BUS
    ''' module's own tables (its flags) go to its address.
    ''' </summary>
    Private Sub AddNomi(ByVal c As CCentrale, ByVal tabella As Integer, ByVal gruppi As Integer, Optional ByVal modulo As CCTBUS = Nothing)
        If modulo Is Nothing Then
            If Not c.ToBeSent_Nomi(tabella) Then Exit Sub
            c.ToBeSent_Nomi(tabella) = False
        Else
            If Not modulo.TobeSent_Nomi(tabella) Then Exit Sub
            modulo.TobeSent_Nomi(tabella) = False
        End If
        Dim Indirizzo As Integer = If(modulo Is Nothing, -1, modulo.Numero)
        For g As Integer = 0 To SM_Scarico.GetNMAXValue(gruppi) - 1
            Accoda(Sub(n) c.ScriviNomiShort(tabella, n, Indirizzo),
                   Sub(ByRef f As String, n As Integer, p As Integer) fmainform.InviaNomiShort(CByte(tabella), CByte(n), f, modMain.GetLocaleString(IDLingua, "str1677")),
                   Costanti.DRV_NOMI_LINEE_FILE, g, Nothing, 1677, modulo)
        Next
    End Sub

    ''' <summary>
    ''' Of each CT-BUS module present, to its address: its dialler (O_COMB_OPT_STRUCT_B and its area
    ''' options, O_COMB_OPT_STRUCT_AREA) and each phone book connection (O_RUBRICA_STRUCT_B) changed,
    ''' as SM_Scarico's dialler steps read them, the changed AD channels (type 0) in their two
    ''' records (Par 0 and 1) and the other changed channels in their type's record (Par the type).
    ''' </summary>
    Private Sub AddCanali(ByVal c As CCentrale)
        For Each m As CModuloEsterno In c.ModuliEsterni
            If m.Presente AndAlso TypeOf m Is CCTBUS Then
                Dim Indirizzo As Integer = m.Numero
                Dim d As CDialler = CType(m, CCTBUS).Dialler
                If d.ToBeSend Then Accoda(Sub(i) c.ScriviDialler(Indirizzo), AddressOf fmainform.InviaDiallerNP, Costanti.DRV_DIALLER_FILE, 0, d, 1696, m)
                If d.ToBeSend Then Accoda(Sub(i) c.ScriviDiallerArea(Indirizzo), AddressOf fmainform.InviaDiallerArea, Costanti.DRV_DIALLER_FILE, 0, d, 1696, m)
                For Each r As CConnessione In CType(m, CCTBUS).Connessioni
                    If r.ToBeSend Then Accoda(Sub(i) c.ScriviConnessione(i, Indirizzo), AddressOf fmainform.InviaRubricaNP, Costanti.DRV_CONN_FILE, r.Numero - 1, r, 1698, m)
                Next
                ' The names of its channels and connections, the module's own tables, as the read asks them there.
                AddNomi(c, Tipi_nomi.Canali, SM_Scarico.NMAXs.NomiCanali, CType(m, CCTBUS))
                AddNomi(c, Tipi_nomi.Connessioni, SM_Scarico.NMAXs.NomiConnessioni, CType(m, CCTBUS))
                For Each n As CCanale In CType(m, CCTBUS).Canali
                    If n.ToBeSend And n.Tipo = 0 Then
                        For Secondo As Integer = 0 To 1
                            Dim Eventi As Boolean = Secondo = 1
                            Accoda(Sub(i) c.ScriviCanaleAD(Indirizzo, i, Eventi), AddressOf InviaCanaleAD, Costanti.DRV_CANALE_FILE, n.Numero - 1, n, 1697, m, Secondo)
                        Next
                    ElseIf n.ToBeSend Then
                        Accoda(Sub(i) c.ScriviCanaleNP(Indirizzo, i), AddressOf InviaCanaleNP, Costanti.DRV_CANALE_FILE, n.Numero - 1, n, 1697, m, n.Tipo)
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' A wireless receiver present and changed (CModuloWL), to its address, in the records its read
    ''' takes (SM_Scarico's O_IFR_* steps): its configuration (144), the map of its devices (145),
    ''' its input and output virtual modules (148), each device defined of sensors, outputs,
    ''' remotes and keypads (146, family and index; a keypad has no virtual module) and each key of a
    ''' remote defined (147, as many as ScriviKey takes for its type).
    ''' </summary>
    Private Sub AddWireless(ByVal c As CCentrale)
        Dim f As String = NEW_DRV_PATH & Costanti.DRV_MOD_EST_FILE
        For Each m As CModuloEsterno In c.ModuliEsterni
            If m.Presente AndAlso TypeOf m Is CModuloWL AndAlso m.ToBeSent Then
                Dim w As CModuloWL = CType(m, CModuloWL)
                Accoda(Sub(i) w.ScriviCommonConf(f, w.Numero, 0), AddressOf CModuloWL.InviaCommonConf, Costanti.DRV_MOD_EST_FILE, 0, Nothing, 1631, m)
                Accoda(Sub(i) w.ScriviDevNum(f, w.Numero, 0), AddressOf CModuloWL.InviaDevNum, Costanti.DRV_MOD_EST_FILE, 0, Nothing, 1631, m)
                For Each Famiglia As Byte In {ModWLDevFamilies.Sensor, ModWLDevFamilies.Siren}
                    Dim fm As Byte = Famiglia
                    For Each v As CModuloVirtuale In w.GetVirtModules(fm)
                        Accoda(Sub(i) w.ScriviModVirt(f, w.Numero, fm, CByte(i)), AddressOf CModuloWL.InviaVirtMod, Costanti.DRV_MOD_EST_FILE, v.Index, Nothing, 1631, m)
                    Next
                Next
                For Each Famiglia As Byte In {ModWLDevFamilies.Sensor, ModWLDevFamilies.Siren, ModWLDevFamilies.RemoteControl, ModWLDevFamilies.Keypad}
                    Dim fm As Byte = Famiglia
                    For Each d As CWLDevice In w.GetDevices({"s", "u", "t", "k"}(fm))
                        If d.Definito Then
                            Accoda(Sub(i) w.ScriviDevice(f, w.Numero, fm, CByte(i)), AddressOf CModuloWL.InviaDevStruct, Costanti.DRV_MOD_EST_FILE, d.Numero - 1, Nothing, 1631, m)
                            Dim t As Byte = 0
                            While fm = ModWLDevFamilies.RemoteControl AndAlso w.ScriviKey(f, w.Numero, CByte(d.Numero - 1), t)
                                Dim Tasto As Byte = t
                                Accoda(Sub(i) w.ScriviKey(f, w.Numero, CByte(i), Tasto), AddressOf CModuloWL.InviaKeyStruct, Costanti.DRV_MOD_EST_FILE, d.Numero - 1, Nothing, 1631, m)
                                t += CByte(1)
                            End While
                        End If
                    Next
                Next
            End If
        Next
    End Sub

    ''' <summary>A LAN module present and changed (CModuloLAN): its network settings (O_ML_NETWORK_STRUCT), to its address, as LeggiConfModLAN reads them.</summary>
    Private Sub AddModuloLAN(ByVal c As CCentrale)
        For Each m As CModuloEsterno In c.ModuliEsterni
            If m.Presente AndAlso TypeOf m Is CModuloLAN AndAlso m.ToBeSent Then
                Dim Indirizzo As Integer = m.Numero
                Accoda(Sub(i) c.ScriviConfModLAN(Indirizzo), AddressOf fmainform.InviaConfLAN, Costanti.DRV_MOD_EST_FILE, 0, Nothing, 1666, m)
            End If
        Next
    End Sub

    Private Sub InviaCanaleAD(ByRef NomeFile As String, ByVal Numero As Integer, ByVal Secondo As Integer)
        If Secondo = 0 Then fmainform.InviaCanaleAD1(Numero, NomeFile) Else fmainform.InviaCanaleAD2(Numero, NomeFile)
    End Sub

    Private Sub InviaCanaleNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal Tipo As Integer)
        Select Case Tipo
            Case 1 : fmainform.InviaCanaleNP(Numero, NomeFile)
            Case 2 : fmainform.InviaCanaleSMS(Numero, NomeFile)
            Case 3 : fmainform.InviaCanaleTELE(Numero, NomeFile)
        End Select
    End Sub

    Private Sub InviaSupertasto(ByRef NomeFile As String, ByVal Numero As Integer, ByVal par As Integer)
        fmainform.InviaSupertasti(NomeFile, Numero \ Costanti.NMAX_SUPERTASTI, Numero Mod Costanti.NMAX_SUPERTASTI)
    End Sub

    Public Sub StopInvioSM()
        SISM.Operation = SM_Scarico.Op.Idle
    End Sub

    ''' <summary>
    ''' One step per call: Start takes the first block, Send writes and queues it, Receive waits
    ''' for the driver's result (0 or 1: not yet; 4 to 6, a file, panel or link failure: the block
    ''' goes again; any other value: the panel took it), and Err or Fine close the send. Five
    ''' failed sends of one block end it with "Send Error".
    ''' </summary>
    Public Sub InvioCompletoSM()
        Select Case SISM.Operation
            Case SM_Scarico.Op.Start
                N_Attempt = 0
                If ProssimoInvio() Then
                    SISM.Operation = SM_Scarico.Op.Send
                Else
                    SISM.Operation = SM_Scarico.Op.Fine
                End If

            Case SM_Scarico.Op.Send
                N_Attempt += 1
                If N_Attempt <= 5 Then
                    InviaBlocco()
                    SISM.Operation = SM_Scarico.Op.Receive
                Else
                    MsgBox("Send Error", MsgBoxStyle.Critical)
                    SISM.Operation = SM_Scarico.Op.Err
                End If

            Case SM_Scarico.Op.Receive
                Select Case fmainform.LclCE64DRv.CE64TDrvRisultatoRichiesta
                    Case 0, 1
                    Case 4, 5, 6
                        SISM.Operation = SM_Scarico.Op.Send
                    Case Else
                        N_Attempt = 0
                        If SISM.CurrentStep.Elemento IsNot Nothing Then SISM.CurrentStep.Elemento.ToBeSend = False
                        SISM.Inviati += 1
                        If ProssimoInvio() Then
                            SISM.Operation = SM_Scarico.Op.Send
                        Else
                            SISM.Operation = SM_Scarico.Op.Fine
                        End If
                End Select

            Case SM_Scarico.Op.Err
                SISM.Operation = SM_Scarico.Op.Idle
                fmainform.SendingConfigurationResult(False)
                FineInvio()

            Case SM_Scarico.Op.Fine
                SISM.Operation = SM_Scarico.Op.Idle
                If CentraleCorrente IsNot Nothing Then CentraleCorrente.ClearCRCModificato()
                fmainform.SendingConfigurationResult(True)
                FineInvio()
        End Select
    End Sub

    ''' <summary>
    ''' Menus, child forms and the session button come back; an enabled session button tells
    ''' CicloLocale_Tick that the send is over.
    ''' </summary>
    Private Sub FineInvio()
        AzioneSelezionata = 0
        fmainform.ReqDaEvadereDn = 0
        fmainform.VisualizzaGaugeBar(False)
        BloccaChildForm(True)
        fmainform.SetAllMenu(True)
        fmainform.cmdChSessione.Enabled = True
    End Sub

    Private Function ProssimoInvio() As Boolean
        If ListStep Is Nothing OrElse ListStep.Count = 0 Then Return False
        SISM.CurrentStep = ListStep.Dequeue()
        Return True
    End Function

    ''' <summary>
    ''' The driver sends the file's opcode byte and the record, so the length handed over is the
    ''' file's length less that byte. The last result is cleared first, so Receive sees only the
    ''' result of this block.
    ''' </summary>
    Private Sub InviaBlocco()
        Dim progress As String

        With SISM.CurrentStep
            If .Scrivi IsNot Nothing Then .Scrivi(.Index)
            If System.IO.File.Exists(.Filename) Then LenFileAttesa = CShort(FileLen(.Filename) - 1)
            fmainform.LenDatiInvio = LenFileAttesa

            progress = modMain.GetLocaleString(IDLingua, "str" & CStr(.ResStr)) & VB6.Format(.Index + 1, "00") & " ..."
            fmainform.AggiornaGaugeBar(0, SISM.Totale, SISM.Inviati + 1, progress)
            fmainform.ScriviCaption(progress)

            fmainform.ResetRisultatoRichiesta()
            ' The module the block is for; the panel's own, whatever module a read asked last.
            fmainform.IndirizzoModulo = CStr(If(.Modulo Is Nothing, SM_Scarico.INDIRIZZO_CENTRALE, .Modulo.Numero))
            .Invia(.Filename, .Index, .Par)
        End With
    End Sub

End Module
