Option Strict Off
Option Explicit On

''' <summary>
''' One panel configuration (the document): its header, the keyed collections of its elements, the
''' plant file (.dat), the INI and XML exports, and the request and reply files of the driver.
''' Keys: "A01" areas, "P01" partitions, "L01" lines, "U01" outputs (keypad LEDs follow from
''' NMAX_USCITE + 1, four a keypad), "XU01"/"XM1"/"XTI"/"XTA" users, "T00" keypads, "I00"/"O00"
''' input and output modules, "C00" inserters, "H00" audio modules, "W00" external modules, "F01"
''' holidays, "Z" + area + "01" actions, "N01" channels, "R01" connections, "E01" tags, "Q01"
''' serials.
''' </summary>
Friend Class CCentrale

    ''' <summary>
    ''' Length of the header that opens the plant file. Every element record after it starts with
    ''' its IDChar, which is how Carica tells the records apart.
    ''' </summary>
    Private Const LEN_TESTATA As Integer = 336
    Private Const LEN_CRC As Integer = 106
    Private Const LEN_NOME As Integer = 16
    Private Const N_NOMI_TABELLA As Integer = 64

    Private mModello As Byte
    Private mNome As String = ""
    Private mDescrizione As String = ""
    Private mIndirizzo As String = ""
    Private mCitta As String = ""
    Private mTelCliente As String = ""
    Private mTelCentrale As String = ""
    Private mFirmWare As String = ""
    Private mDataModifica As Date = Now
    Private mSchedaRTC As Byte
    Private mOpzioni As Byte
    Private mSuoni As Short
    Private mNumero As Short
    Private mNomeFile As String = ""
    Private mNomeExpFile As String = ""
    Private mNuovo As Boolean
    Private mModificato As Boolean
    Private mConnessa As Boolean
    Private mEditEnabled As Boolean
    Private mXNode As System.Xml.XmlNode
    Private mRilevatoModuloSconosciuto As Boolean

    Private mCodiceCRC(LEN_CRC - 1) As Byte
    Private mCRCModificato As New BitVar(LEN_CRC)
    Private mToBeSentNomi(18) As Boolean
    Private mToBeSentModules(10) As Boolean
    Private mToBeSentEnableAdmin As Boolean
    Private mToBeSentFestivita As Boolean
    Private mToBeSentSerials As Boolean
    Private mToBeSentStatoLinee As Boolean
    Private mToBeSentTags As Boolean

    Private mAree As New Collection
    Private mPartizioni As New Collection
    Private mLinee As New Collection
    Private mUscite As New Collection
    Private mUtenti As New Collection
    Private mTastiere As New Collection
    Private mModuliInput As New Collection
    Private mModuliOutput As New Collection
    Private mInseritori As New Collection
    Private mModuliAudio As New Collection
    Private mModuliEsterni As New Collection
    Private mFeste As New Collection
    Private mAzioni As New Collection
    Private mCanali As New Collection
    Private mConnessioni As New Collection
    Private mTags As New Collection
    Private mSerials As New Collection
    Private mDialler As CDialler
    Private mProgOrario As CProgOrario

#Region "Testata"

    Public Property ModelloCentrale() As Byte
        Get
            Return mModello
        End Get
        Set(ByVal Value As Byte)
            mModello = Value
        End Set
    End Property

    Public ReadOnly Property IDChar() As String
        Get
            Return ID_CENTRALE
        End Get
    End Property

    Public Property Numero() As Short
        Get
            Return mNumero
        End Get
        Set(ByVal Value As Short)
            mNumero = Value
        End Set
    End Property

    ' Nome to TelCentrale, the customer fields, are the plant's own (no CRC section of the panel):
    ' an edit marks the plant modified while editing is enabled.
    Public Property Nome() As String
        Get
            Return mNome
        End Get
        Set(ByVal Value As String)
            mNome = Value
            If mEditEnabled Then mModificato = True
        End Set
    End Property

    Public Property Descrizione() As String
        Get
            Return mDescrizione
        End Get
        Set(ByVal Value As String)
            mDescrizione = Value
            If mEditEnabled Then mModificato = True
        End Set
    End Property

    Public Property Indirizzo() As String
        Get
            Return mIndirizzo
        End Get
        Set(ByVal Value As String)
            mIndirizzo = Value
            If mEditEnabled Then mModificato = True
        End Set
    End Property

    Public Property Città() As String
        Get
            Return mCitta
        End Get
        Set(ByVal Value As String)
            mCitta = Value
            If mEditEnabled Then mModificato = True
        End Set
    End Property

    Public Property TelCliente() As String
        Get
            Return mTelCliente
        End Get
        Set(ByVal Value As String)
            mTelCliente = Value
            If mEditEnabled Then mModificato = True
        End Set
    End Property

    Public Property TelCentrale() As String
        Get
            Return mTelCentrale
        End Get
        Set(ByVal Value As String)
            mTelCentrale = Value
            If mEditEnabled Then mModificato = True
        End Set
    End Property

    Public Property FirmWare() As String
        Get
            Return mFirmWare
        End Get
        Set(ByVal Value As String)
            mFirmWare = Value
        End Set
    End Property

    Public Property DataModifica() As Date
        Get
            Return mDataModifica
        End Get
        Set(ByVal Value As Date)
            mDataModifica = Value
        End Set
    End Property

    Public Property SchedaRTC() As Byte
        Get
            Return mSchedaRTC
        End Get
        Set(ByVal Value As Byte)
            mSchedaRTC = Value
        End Set
    End Property

    Public Property Opzioni() As Byte
        Get
            Return mOpzioni
        End Get
        Set(ByVal Value As Byte)
            mOpzioni = Value
        End Set
    End Property

    Public Property Suoni() As Short
        Get
            Return mSuoni
        End Get
        Set(ByVal Value As Short)
            mSuoni = Value
        End Set
    End Property

    Public Property NomeFile() As String
        Get
            Return mNomeFile
        End Get
        Set(ByVal Value As String)
            mNomeFile = Value
        End Set
    End Property

    Public Property NomeExpFile() As String
        Get
            Return mNomeExpFile
        End Get
        Set(ByVal Value As String)
            mNomeExpFile = Value
        End Set
    End Property

    Public Property Nuovo() As Boolean
        Get
            Return mNuovo
        End Get
        Set(ByVal Value As Boolean)
            mNuovo = Value
        End Set
    End Property

    Public Property Modificato() As Boolean
        Get
            Return mModificato
        End Get
        Set(ByVal Value As Boolean)
            mModificato = Value
        End Set
    End Property

    Public Property Connessa() As Boolean
        Get
            Return mConnessa
        End Get
        Set(ByVal Value As Boolean)
            mConnessa = Value
        End Set
    End Property

    ''' <summary>
    ''' While False (loading, downloading), element setters leave the CRC and send flags alone.
    ''' </summary>
    Public Property EditEnabled() As Boolean
        Get
            Return mEditEnabled
        End Get
        Set(ByVal Value As Boolean)
            mEditEnabled = Value
        End Set
    End Property

    ''' <summary>
    ''' The PLANT node of the repository document; Salva appends the CENTRALE element under it.
    ''' </summary>
    Public Property XNode() As System.Xml.XmlNode
        Get
            Return mXNode
        End Get
        Set(ByVal Value As System.Xml.XmlNode)
            mXNode = Value
        End Set
    End Property

    Public ReadOnly Property Rilevato_ModuloSconosciuto() As Boolean
        Get
            Return mRilevatoModuloSconosciuto
        End Get
    End Property

#End Region

#Region "Elementi"

    Public ReadOnly Property Aree() As Collection
        Get
            Return mAree
        End Get
    End Property

    Public ReadOnly Property Partizioni() As Collection
        Get
            Return mPartizioni
        End Get
    End Property

    Public ReadOnly Property Linee() As Collection
        Get
            Return mLinee
        End Get
    End Property

    Public ReadOnly Property Uscite() As Collection
        Get
            Return mUscite
        End Get
    End Property

    Public ReadOnly Property Utenti() As Collection
        Get
            Return mUtenti
        End Get
    End Property

    Public ReadOnly Property Tastiere() As Collection
        Get
            Return mTastiere
        End Get
    End Property

    Public ReadOnly Property ModuliInput() As Collection
        Get
            Return mModuliInput
        End Get
    End Property

    Public ReadOnly Property ModuliOutput() As Collection
        Get
            Return mModuliOutput
        End Get
    End Property

    Public ReadOnly Property Inseritori() As Collection
        Get
            Return mInseritori
        End Get
    End Property

    Public ReadOnly Property ModuliAudio() As Collection
        Get
            Return mModuliAudio
        End Get
    End Property

    Public ReadOnly Property ModuliEsterni() As Collection
        Get
            Return mModuliEsterni
        End Get
    End Property

    Public ReadOnly Property Feste() As Collection
        Get
            Return mFeste
        End Get
    End Property

    Public ReadOnly Property Azioni() As Collection
        Get
            Return mAzioni
        End Get
    End Property

    Public ReadOnly Property Canali() As Collection
        Get
            Return mCanali
        End Get
    End Property

    Public ReadOnly Property Connessioni() As Collection
        Get
            Return mConnessioni
        End Get
    End Property

    Public ReadOnly Property Dialler() As CDialler
        Get
            Return mDialler
        End Get
    End Property

    Public ReadOnly Property ProgrammatoreOrario() As CProgOrario
        Get
            Return mProgOrario
        End Get
    End Property

    ''' <summary>
    ''' The channels of the external module at this address (a CT-BUS dialler), or the panel's own
    ''' channels for any other module.
    ''' </summary>
    Default Public ReadOnly Property CanaliModulo(ByVal Indirizzo As Integer) As Collection
        Get
            Dim m As CModuloEsterno = GetMPE(Indirizzo)
            If TypeOf m Is CCTBUS Then Return CType(m, CCTBUS).Canali
            Return mCanali
        End Get
    End Property

    ''' <summary>The connections of the external module at this address (a CT-BUS dialler), or the panel's own.</summary>
    Private ReadOnly Property ConnessioniModulo(ByVal Indirizzo As Integer) As Collection
        Get
            Dim m As CModuloEsterno = GetMPE(Indirizzo)
            Return If(TypeOf m Is CCTBUS, CType(m, CCTBUS).Connessioni, mConnessioni)
        End Get
    End Property

    Private Shared Function Chiave(ByVal Prefisso As String, ByVal n As Integer) As String
        Return Prefisso & Format(n, "00")
    End Function

    Private Shared Function ChiaveUtente(ByVal n As Integer) As String
        Select Case n - NMAX_UTENTI
            Case Is <= 0
                Return "XU" & Format(n, "00")
            Case 1 To 8
                Return "XM" & Format(n - NMAX_UTENTI, "0")
            Case 9
                Return "XTI"
            Case Else
                Return "XTA"
        End Select
    End Function

    ''' <summary>
    ''' Puts the element under its key, in the place of the one already there if any.
    ''' </summary>
    Private Shared Sub Sostituisci(ByVal col As Collection, ByVal Key As String, ByVal Item As Object)
        Dim i As Integer
        If col.Contains(Key) Then
            For i = 1 To col.Count
                If col(i) Is col(Key) Then Exit For
            Next i
            col.Remove(Key)
            If i <= col.Count Then
                col.Add(Item, Key, i)
                Exit Sub
            End If
        End If
        col.Add(Item, Key)
    End Sub

    ''' <summary>
    ''' Builds every element of the panel from the limits of its model (Costanti NMAX_*, which
    ''' AggiornaModello sets), all empty and numbered as the keys say; the lines end with the
    ''' extra line NMAX_LINEE + 1 that the areas and pages look for.
    ''' </summary>
    Public Sub CreaStruttura()
        CreaElementi(NMAX_AREE, NMAX_PARTIZIONI, NMAX_LINEE + 1, NMAX_USCITE + NMAX_TASTIERE * 4, NMAX_UTENTI + 10, NMAX_TASTIERE, _
                     NMAX_MODULI_INPUT, NMAX_MODULI_OUTPUT, NMAX_INSERITORI, NMAX_AUDIO, NMAX_MPE, NMAX_FESTE, _
                     NMAX_AZIONI, NMAX_CANALI, NMAX_CONN, NMAX_CHIAVI_EL, NMAX_SERIALS)
        ' A hybrid's wireless receiver is inside the panel, so present, at its own module address (the areas' tree shows it).
        If Pelromex.Utils.Is_DEFENDER_HYBRID(mModello) Then
            ChangeMPEType(INTERNAL_WL_MODULE_ADDRESS, 2, 2)
            CType(GetMPE(INTERNAL_WL_MODULE_ADDRESS), CModuloWL).InternalModule = True
            GetMPE(INTERNAL_WL_MODULE_ADDRESS).Presente = True
        End If
    End Sub

    Private Sub CreaElementi(ByVal nAree As Integer, ByVal nPart As Integer, ByVal nLinee As Integer, ByVal nUscite As Integer, _
                             ByVal nUtenti As Integer, ByVal nTastiere As Integer, ByVal nModIn As Integer, ByVal nModOut As Integer, _
                             ByVal nInseritori As Integer, ByVal nAudio As Integer, ByVal nMPE As Integer, ByVal nFeste As Integer, _
                             ByVal nAzioni As Integer, ByVal nCanali As Integer, ByVal nConn As Integer, ByVal nTags As Integer, _
                             ByVal nSerials As Integer)
        Dim i, j As Integer

        mAree = New Collection
        For i = 1 To nAree
            Dim a As New CArea(Me)
            a.Numero = i
            mAree.Add(a, Chiave("A", i))
        Next i
        mPartizioni = New Collection
        For i = 1 To nPart
            Dim p As New CPartizione(Me)
            p.Numero = i
            mPartizioni.Add(p, Chiave("P", i))
        Next i
        mLinee = New Collection
        For i = 1 To nLinee
            Dim l As New CLinea(Me)
            l.Numero = i
            mLinee.Add(l, Chiave("L", i))
        Next i
        mUscite = New Collection
        For i = 1 To nUscite
            Dim u As New CUscita(Me)
            u.Numero = i
            mUscite.Add(u, Chiave("U", i))
        Next i
        mUtenti = New Collection
        For i = 1 To nUtenti
            Dim ut As New CUtente(Me)
            ut.Numero = i
            mUtenti.Add(ut, ChiaveUtente(i))
        Next i
        mTastiere = New Collection
        For i = 0 To nTastiere - 1
            Dim t As New CTastiera(Me)
            t.Numero = i
            mTastiere.Add(t, Chiave("T", i))
        Next i
        mModuliInput = New Collection
        For i = 0 To nModIn - 1
            Dim mi As New CModuloInOut(2, Me)
            mi.Numero = i
            mModuliInput.Add(mi, Chiave("I", i))
        Next i
        mModuliOutput = New Collection
        For i = 0 To nModOut - 1
            Dim mo As New CModuloInOut(3, Me)
            mo.Numero = i
            mModuliOutput.Add(mo, Chiave("O", i))
        Next i
        mInseritori = New Collection
        For i = 0 To nInseritori - 1
            Dim c As New CInseritore(Me)
            c.Numero = i
            mInseritori.Add(c, Chiave("C", i))
        Next i
        mModuliAudio = New Collection
        For i = 0 To nAudio - 1
            Dim h As New CMicrofono(Me)
            h.Numero = i
            mModuliAudio.Add(h, Chiave("H", i))
        Next i
        mModuliEsterni = New Collection
        For i = 0 To nMPE - 1
            Dim w As New CModuloEsterno(Me)
            w.Numero = i
            mModuliEsterni.Add(w, Chiave("W", i))
        Next i
        mFeste = New Collection
        For i = 1 To nFeste
            Dim f As New CFeste(Me)
            f.Numero = i
            mFeste.Add(f, Chiave("F", i))
        Next i
        mAzioni = New Collection
        For i = 1 To nAree
            For j = 1 To nAzioni
                Dim z As New CAzione(Me)
                z.Area = i
                z.Numero = j
                mAzioni.Add(z, "Z" & Format(i, "0") & Format(j, "00"))
            Next j
        Next i
        mCanali = New Collection
        For i = 1 To nCanali
            Dim n As New CCanale(Me)
            n.Numero = i
            mCanali.Add(n, Chiave("N", i))
        Next i
        mConnessioni = New Collection
        For i = 1 To nConn
            Dim r As New CConnessione(Me)
            r.Numero = i
            mConnessioni.Add(r, Chiave("R", i))
        Next i
        mTags = New Collection
        For i = 1 To nTags
            Dim e As New CTags(Me)
            e.Numero = i
            mTags.Add(e, Chiave("E", i))
        Next i
        mSerials = New Collection
        For i = 1 To nSerials
            Dim q As New CSerials(Me)
            q.Numero = i
            mSerials.Add(q, Chiave("Q", i))
        Next i
        mDialler = New CDialler(Me)
        mProgOrario = New CProgOrario(Me)
    End Sub

    ''' <summary>
    ''' The outputs on the panel's own board: the first N_USCITE_ONBOARD, defined and tied to the
    ''' board, whose module number is NMAX_MODULI_OUTPUT.
    ''' </summary>
    Public Sub ImpostaUsciteOnBoard()
        Dim i As Integer
        For i = 1 To N_USCITE_ONBOARD
            If mUscite.Contains(Chiave("U", i)) Then
                Dim u As CUscita = mUscite(Chiave("U", i))
                u.Definita = True
                u.ModuloUscite = NMAX_MODULI_OUTPUT
                u.Morsetto = i
                u.Assegnata = True
            End If
        Next i
    End Sub

    Public Sub EliminaLineeOnBoard()
        Dim i As Integer
        For i = 1 To N_LINEE_ONBOARD
            If mLinee.Contains(Chiave("L", i)) Then
                Dim l As CLinea = mLinee(Chiave("L", i))
                l.Definita = False
                l.Assegnata = False
            End If
        Next i
    End Sub

#End Region

#Region "Ricerche"

    Public Function GetMPE(ByVal Indirizzo As Integer) As CModuloEsterno
        If mModuliEsterni.Contains(Chiave("W", Indirizzo)) Then Return mModuliEsterni(Chiave("W", Indirizzo))
        Return Nothing
    End Function

    ''' <summary>
    ''' Replaces the external module at this address with the class of its type: 0, 1 and 4 a
    ''' CT-BUS dialler, 2 a wireless module of the given model, 3 a LAN module, any other a plain
    ''' module of that type. A module of that type already (its type is set here only, the read's
    ''' module info leaves it) is kept, with its channels and settings: the classes build their
    ''' defaults only when the type changes.
    ''' </summary>
    Public Sub ChangeMPEType(ByVal Indirizzo As Integer, ByVal Tipo As Byte, ByVal Modello As Integer)
        Dim Vecchio As CModuloEsterno = GetMPE(Indirizzo)
        Dim Nuovo As CModuloEsterno
        Dim Modifica As Boolean = mEditEnabled
        If Vecchio Is Nothing OrElse Vecchio.Tipo = Tipo Then Exit Sub
        ' Built as a read from the panel builds it: its channels and receivers take their default
        ' names before it stands at this address, where their setters look their module up.
        mEditEnabled = False
        Select Case Tipo
            Case 0, 1, 4
                Nuovo = New CCTBUS(Vecchio, Me, Tipo)
            Case 2
                Nuovo = New CModuloWL(Vecchio, Me, Modello)
            Case 3
                Nuovo = New CModuloLAN(Vecchio, Me)
            Case Else
                Nuovo = New CModuloEsterno(Vecchio, Me)
                Nuovo.Tipo = Tipo
        End Select
        mEditEnabled = Modifica
        Sostituisci(mModuliEsterni, Chiave("W", Indirizzo), Nuovo)
    End Sub

    Public Function GetLineOfModule(ByVal Indirizzo As Integer, ByVal Morsetto As Integer) As CLinea
        For Each l As CLinea In mLinee
            If l.Definita And l.ModuloIngressi = Indirizzo And l.Ingresso = Morsetto Then Return l
        Next
        Return Nothing
    End Function

    Public Function GetOutputOfModule(ByVal Indirizzo As Integer, ByVal Morsetto As Integer) As CUscita
        For Each u As CUscita In mUscite
            If u.Definita And u.ModuloUscite = Indirizzo And u.Morsetto = Morsetto Then Return u
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Ties terminal Morsetto (zero-based) of a module to a line (input module) or an output
    ''' (output module): the one given, else the first one not defined. False when none is free.
    ''' </summary>
    Public Function AssociaMorsetto(ByVal Modulo As CModuloInOut, ByVal Morsetto As Byte, ByVal Elemento As Object) As Boolean
        If Modulo Is Nothing Then Return False
        If Modulo.IDChar = ID_MOD_IN Then
            Dim l As CLinea = GetLineOfModule(Modulo.Numero, Morsetto + 1)
            If l Is Nothing Then l = IIf(Elemento Is Nothing, PrimaLineaNonDefinita, Elemento)
            If l Is Nothing Then Return False
            l.ModuloIngressi = Modulo.Numero
            l.Ingresso = Morsetto + 1
            l.Definita = True
            l.Assegnata = True
        Else
            Dim u As CUscita = GetOutputOfModule(Modulo.Numero, Morsetto + 1)
            If u Is Nothing Then u = IIf(Elemento Is Nothing, PrimaUscitaNonDefinita, Elemento)
            If u Is Nothing Then Return False
            u.ModuloUscite = Modulo.Numero
            u.Morsetto = Morsetto + 1
            u.Definita = True
            u.Assegnata = True
        End If
        Return True
    End Function

    Public Sub DisassociaMorsetto(ByVal Modulo As CModuloInOut, ByVal Morsetto As Byte)
        If Modulo Is Nothing Then Exit Sub
        If Modulo.IDChar = ID_MOD_IN Then
            Dim l As CLinea = GetLineOfModule(Modulo.Numero, Morsetto + 1)
            If l Is Nothing Then Exit Sub
            l.Definita = False
            l.Assegnata = False
        Else
            Dim u As CUscita = GetOutputOfModule(Modulo.Numero, Morsetto + 1)
            If u Is Nothing Then Exit Sub
            u.Definita = False
            u.Assegnata = False
        End If
    End Sub

    Public ReadOnly Property PrimaAreaLibera() As CArea
        Get
            For Each a As CArea In mAree
                If Not a.Definita Then Return a
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimaPartizioneLibera() As CPartizione
        Get
            For Each p As CPartizione In mPartizioni
                If Not p.Assegnata Then Return p
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' First defined line that is not yet in this partition (Partizione holds one bit a partition).
    ''' </summary>
    Public Function PrimaLineaDisponibile(ByVal Partizione As CPartizione) As CLinea
        If Partizione Is Nothing Then Return Nothing
        For Each l As CLinea In mLinee
            If l.Definita And (l.Partizione And CLng(2 ^ (Partizione.Numero - 1))) = 0 Then Return l
        Next
        Return Nothing
    End Function

    Public ReadOnly Property PrimaLineaNonAssegnata() As CLinea
        Get
            For Each l As CLinea In mLinee
                If Not l.Assegnata Then Return l
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimaLineaNonDefinita() As CLinea
        Get
            For Each l As CLinea In mLinee
                If Not l.Definita Then Return l
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimaUscitaNonAssegnata() As CUscita
        Get
            For Each u As CUscita In mUscite
                If u.Numero <= NMAX_USCITE And Not u.Assegnata Then Return u
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' First output on the panel (defined) that no area holds (Area 0), the one an area's outputs
    ''' folder takes in.
    ''' </summary>
    Public ReadOnly Property PrimaUscitaSenzaArea() As CUscita
        Get
            For Each u As CUscita In mUscite
                If u.Numero <= NMAX_USCITE And u.Definita And u.Area = 0 Then Return u
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimaUscitaNonDefinita() As CUscita
        Get
            For Each u As CUscita In mUscite
                If u.Numero <= NMAX_USCITE And Not u.Definita Then Return u
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimoModuloINLibero() As CModuloInOut
        Get
            For Each m As CModuloInOut In mModuliInput
                If Not m.Presente Then Return m
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimoModuloOutLibero() As CModuloInOut
        Get
            For Each m As CModuloInOut In mModuliOutput
                If Not m.Presente Then Return m
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimoUtenteNonDefinito() As CUtente
        Get
            For Each ut As CUtente In mUtenti
                If ut.Numero <= NMAX_UTENTI And Not ut.Attivo Then Return ut
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimaTastieraLibera() As CTastiera
        Get
            For Each t As CTastiera In mTastiere
                If Not t.Presente Then Return t
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimoInseritoreLibero() As CInseritore
        Get
            For Each c As CInseritore In mInseritori
                If Not c.Presente Then Return c
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimoModuloAudioLibero() As CMicrofono
        Get
            For Each h As CMicrofono In mModuliAudio
                If Not h.Presente Then Return h
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimoModuloEsternoLibero() As CModuloEsterno
        Get
            For Each w As CModuloEsterno In mModuliEsterni
                If Not w.Presente Then Return w
            Next
            Return Nothing
        End Get
    End Property

    Public Function PrimaAzioneNonDefinita(ByVal Area As Short) As CAzione
        For Each z As CAzione In mAzioni
            If z.Area = Area And Not z.Definita Then Return z
        Next
        Return Nothing
    End Function

    Public ReadOnly Property PrimoCanaleNonAttivo() As CCanale
        Get
            For Each n As CCanale In mCanali
                If n.Presente = 0 Then Return n
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PrimaConnessioneDisponibile() As CConnessione
        Get
            For Each r As CConnessione In mConnessioni
                If Not r.Definita Then Return r
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' 0 when the code is free, 1 when another active user already has it (a stored code is
    ''' padded with &HFF to its length, the code asked for is not).
    ''' </summary>
    Public Function VerificaCodice(ByVal Utente As CUtente, ByVal Codice As String) As Integer
        Dim Cercato As String = Trim(Codice)
        For Each ut As CUtente In mUtenti
            If ut IsNot Utente AndAlso ut.Attivo Then
                If Trim(modMain.BytesArrayToString(ut.Codice)).TrimEnd(Chr(&HFF)) = Cercato Then Return 1
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' A connection just defined belongs to the area of the first channel of the panel that has an
    ''' area, or to area 1.
    ''' </summary>
    Public Sub CalcolaAreaConnessione(ByVal NumeroConnessione As Short)
        If Not mConnessioni.Contains(Chiave("R", NumeroConnessione)) Then Exit Sub
        Dim r As CConnessione = mConnessioni(Chiave("R", NumeroConnessione))
        r.Area = 1
        For Each n As CCanale In mCanali
            If n.Presente <> 0 And n.Area <> 0 Then
                r.Area = n.Area
                Exit For
            End If
        Next
    End Sub

#End Region

#Region "CRC e flag di invio"

    ''' <summary>
    ''' The 106 checksum bytes of the panel's sections, as last read from the panel.
    ''' </summary>
    Public Property CodiceCRC() As Byte()
        Get
            Return mCodiceCRC
        End Get
        Set(ByVal Value As Byte())
            ReDim mCodiceCRC(LEN_CRC - 1)
            If Value IsNot Nothing Then Array.Copy(Value, mCodiceCRC, Math.Min(Value.Length, LEN_CRC))
        End Set
    End Property

    ''' <summary>
    ''' Marks the section at this CRC offset as changed here, and the plant as modified, while
    ''' editing is enabled.
    ''' </summary>
    Public Sub AzzeraCRC(ByVal pos As Integer)
        If mEditEnabled Then mCRCModificato.SetBit(pos \ 2) : mModificato = True
    End Sub

    Public Function IsDifferentOrModified(ByRef crc() As Byte, ByVal offset As Integer) As Boolean
        Return Not IsSameCRC(crc, mCodiceCRC, offset) Or mCRCModificato.IsBitSet(offset \ 2)
    End Function

    Public Sub ClearCRCModificato()
        mCRCModificato.clear()
        For Each w As CModuloEsterno In mModuliEsterni
            w.ClearCRCModificato()
        Next
    End Sub

    Public Property ToBeSent_Nomi(ByVal Indice As Integer) As Boolean
        Get
            Return mToBeSentNomi(Indice)
        End Get
        Set(ByVal Value As Boolean)
            mToBeSentNomi(Indice) = Value
        End Set
    End Property

    Public Property ToBeSent_Modules(ByVal Indice As Integer) As Boolean
        Get
            Return mToBeSentModules(Indice)
        End Get
        Set(ByVal Value As Boolean)
            mToBeSentModules(Indice) = Value
        End Set
    End Property

    Public Property ToBeSent_ENABLE_ADMIN() As Boolean
        Get
            Return mToBeSentEnableAdmin
        End Get
        Set(ByVal Value As Boolean)
            mToBeSentEnableAdmin = Value
        End Set
    End Property

    Public Property ToBeSent_Festivita() As Boolean
        Get
            Return mToBeSentFestivita
        End Get
        Set(ByVal Value As Boolean)
            mToBeSentFestivita = Value
        End Set
    End Property

    Public Property ToBeSent_Serials() As Boolean
        Get
            Return mToBeSentSerials
        End Get
        Set(ByVal Value As Boolean)
            mToBeSentSerials = Value
        End Set
    End Property

    Public Property ToBeSent_StatoLinee() As Boolean
        Get
            Return mToBeSentStatoLinee
        End Get
        Set(ByVal Value As Boolean)
            mToBeSentStatoLinee = Value
        End Set
    End Property

    Public Property ToBeSent_Tags() As Boolean
        Get
            Return mToBeSentTags
        End Get
        Set(ByVal Value As Boolean)
            mToBeSentTags = Value
        End Set
    End Property

    ''' <summary>
    ''' Marks (or clears) every element and every section of the panel for sending.
    ''' </summary>
    Public Sub SetToBeSent(ByVal Valore As Boolean)
        Dim i As Integer
        For Each a As CArea In mAree : a.ToBeSend = Valore : Next
        For Each p As CPartizione In mPartizioni : p.ToBeSend = Valore : Next
        For Each l As CLinea In mLinee : l.ToBeSend = Valore : Next
        For Each u As CUscita In mUscite : u.ToBeSend = Valore : Next
        For Each ut As CUtente In mUtenti : ut.ToBeSend = Valore : Next
        For Each t As CTastiera In mTastiere : t.ToBeSend = Valore : Next
        For Each m As CModuloInOut In mModuliInput : m.ToBeSend = Valore : Next
        For Each m As CModuloInOut In mModuliOutput : m.ToBeSend = Valore : Next
        For Each w As CModuloEsterno In mModuliEsterni
            w.ToBeSent = Valore
            If TypeOf w Is CCTBUS Then
                With CType(w, CCTBUS)
                    For Each n As CCanale In .Canali : n.ToBeSend = Valore : Next
                    For i = 0 To UBound(.TobeSent_Nomi) : .TobeSent_Nomi(i) = Valore : Next i
                End With
            End If
        Next
        For Each z As CAzione In mAzioni : z.ToBeSend = Valore : Next
        For Each n As CCanale In mCanali : n.ToBeSend = Valore : Next
        For Each r As CConnessione In mConnessioni : r.ToBeSend = Valore : Next
        If mDialler IsNot Nothing Then mDialler.ToBeSend = Valore
        If mProgOrario IsNot Nothing Then mProgOrario.ToBeSend = Valore
        For i = 0 To UBound(mToBeSentNomi) : mToBeSentNomi(i) = Valore : Next i
        For i = 0 To UBound(mToBeSentModules) : mToBeSentModules(i) = Valore : Next i
        mToBeSentEnableAdmin = Valore
        mToBeSentFestivita = Valore
        mToBeSentSerials = Valore
        mToBeSentStatoLinee = Valore
        mToBeSentTags = Valore
    End Sub

#End Region

#Region "File impianto (.dat) e XML"

    Private Shared Sub PutTesto(ByVal buf() As Byte, ByVal Offset As Integer, ByVal Testo As String, ByVal Lunghezza As Integer)
        Dim b() As Byte = modMain.StringToBytesArray(Testo)
        Array.Copy(b, 0, buf, Offset, Math.Min(b.Length, Lunghezza))
    End Sub

    Private Shared Function GetTesto(ByVal buf() As Byte, ByVal Offset As Integer, ByVal Lunghezza As Integer) As String
        Dim b(Lunghezza - 1) As Byte
        Array.Copy(buf, Offset, b, 0, Lunghezza)
        Return modMain.BytesArrayToString(b)
    End Function

    ''' <summary>
    ''' Header layout: IDChar "Y" 0, model 1, name 2 (30), description 32 (30), address 62 (30),
    ''' town 92 (30), customer phone 122 (16), panel phone 138 (16), firmware 154 (10), date of
    ''' change 164 (8, OLE date), RTC board 172, options 173, sounds 174 (2), CRC 230 (106).
    ''' </summary>
    Private Function CreaTestata() As Byte()
        Dim buf(LEN_TESTATA - 1) As Byte
        PutTesto(buf, 0, ID_CENTRALE, 1)
        buf(1) = mModello
        PutTesto(buf, 2, mNome, 30)
        PutTesto(buf, 32, mDescrizione, 30)
        PutTesto(buf, 62, mIndirizzo, 30)
        PutTesto(buf, 92, mCitta, 30)
        PutTesto(buf, 122, mTelCliente, 16)
        PutTesto(buf, 138, mTelCentrale, 16)
        PutTesto(buf, 154, mFirmWare, 10)
        BitConverter.GetBytes(mDataModifica.ToOADate).CopyTo(buf, 164)
        buf(172) = mSchedaRTC
        buf(173) = mOpzioni
        BitConverter.GetBytes(mSuoni).CopyTo(buf, 174)
        mCodiceCRC.CopyTo(buf, 230)
        Return buf
    End Function

    Private Sub LeggiTestata(ByVal buf() As Byte)
        mModello = buf(1)
        mNome = GetTesto(buf, 2, 30)
        mDescrizione = GetTesto(buf, 32, 30)
        mIndirizzo = GetTesto(buf, 62, 30)
        mCitta = GetTesto(buf, 92, 30)
        mTelCliente = GetTesto(buf, 122, 16)
        mTelCentrale = GetTesto(buf, 138, 16)
        mFirmWare = GetTesto(buf, 154, 10)
        mDataModifica = Date.FromOADate(BitConverter.ToDouble(buf, 164))
        mSchedaRTC = buf(172)
        mOpzioni = buf(173)
        mSuoni = BitConverter.ToInt16(buf, 174)
        Array.Copy(buf, 230, mCodiceCRC, 0, LEN_CRC)
    End Sub

    Private Shared Function NodoXml(ByVal Padre As System.Xml.XmlNode, ByVal NomeNodo As String, Optional ByVal Testo As String = Nothing) As System.Xml.XmlNode
        If Padre Is Nothing Then Return Nothing
        Dim n As System.Xml.XmlNode = Padre.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, NomeNodo, "")
        If Testo IsNot Nothing Then n.InnerText = Testo
        Padre.AppendChild(n)
        Return n
    End Function

    ''' <summary>
    ''' Writes the plant file (NomeFile, or the given name): the header, then every element in a
    ''' fixed order, each at the byte after the previous one; the same elements go under the
    ''' CENTRALE element of XNode when there is one.
    ''' </summary>
    Public Sub Salva(ByVal Monitor As ProgressMonitor, ByVal NomeFileDat As String)
        Dim fn As Short
        Dim pos As Integer = 1
        Dim xc As System.Xml.XmlNode = Nothing
        Dim xn As System.Xml.XmlNode
        If NomeFileDat = "" Then NomeFileDat = mNomeFile
        If System.IO.File.Exists(NomeFileDat) Then System.IO.File.Delete(NomeFileDat)

        If mXNode IsNot Nothing Then
            xc = NodoXml(mXNode, "CENTRALE")
            NodoXml(xc, "MODELLO", CStr(mModello))
            NodoXml(xc, "IDChar", ID_CENTRALE)
            NodoXml(xc, "Nome", mNome)
            NodoXml(xc, "Descrizione", mDescrizione)
            NodoXml(xc, "Indirizzo", mIndirizzo)
            NodoXml(xc, "Citta", mCitta)
            NodoXml(xc, "TelCliente", mTelCliente)
            NodoXml(xc, "TelCentrale", mTelCentrale)
            NodoXml(xc, "FirmWare", mFirmWare)
            NodoXml(xc, "DataModifica", mDataModifica.ToString(New System.Globalization.CultureInfo("")))
            NodoXml(xc, "SchedaRTC", CStr(mSchedaRTC))
            NodoXml(xc, "Opzioni", CStr(mOpzioni))
            NodoXml(xc, "CRC", BitConverter.ToString(mCodiceCRC))
        End If
        If Monitor IsNot Nothing Then
            Monitor.Maximum = 17
            Monitor.Value = 0
        End If

        fn = FreeFile()
        FileOpen(fn, NomeFileDat, OpenMode.Binary)
        FilePut(fn, CreaTestata(), pos)
        pos += LEN_TESTATA

        xn = NodoXml(xc, "AREE")
        For Each a As CArea In mAree : pos += a.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "PARTIZIONI")
        For Each p As CPartizione In mPartizioni : pos += p.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "LINEE")
        For Each l As CLinea In mLinee : pos += l.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "USCITE")
        For Each u As CUscita In mUscite : pos += u.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "UTENTI")
        For Each ut As CUtente In mUtenti : pos += ut.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "TASTIERE")
        For Each t As CTastiera In mTastiere : pos += t.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "MODULIIN")
        For Each m As CModuloInOut In mModuliInput : pos += m.Salva(fn, pos, xn) : Next
        xn = NodoXml(xc, "MODULIOUT")
        For Each m As CModuloInOut In mModuliOutput : pos += m.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "INSERITORI")
        For Each c As CInseritore In mInseritori : pos += c.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "MODULIAUDIO")
        For Each h As CMicrofono In mModuliAudio : pos += h.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "FESTE")
        For Each f As CFeste In mFeste : pos += f.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "AZIONI")
        For Each z As CAzione In mAzioni : pos += z.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "TAGS")
        For Each e As CTags In mTags : pos += e.Salva(fn, pos, xn) : Next
        xn = NodoXml(xc, "SERIALS")
        For Each q As CSerials In mSerials : pos += q.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        pos += mProgOrario.Salva(fn, pos, NodoXml(xc, "PROGORARIO"))
        ' The panel's own dialler, channels and connections come before the external modules,
        ' whose CT-BUS diallers write theirs right after their own record.
        pos += mDialler.Salva(fn, pos, NodoXml(xc, "DIALLER"))
        xn = NodoXml(xc, "CANALI")
        For Each n As CCanale In mCanali : pos += n.Salva(fn, pos, xn) : Next
        xn = NodoXml(xc, "CONNESSIONI")
        For Each r As CConnessione In mConnessioni : pos += r.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        xn = NodoXml(xc, "MODULIESTERNI")
        For Each w As CModuloEsterno In mModuliEsterni : pos += w.Salva(fn, pos, xn) : Next
        Avanza(Monitor)
        FileClose(fn)
    End Sub

    Private Shared Sub Avanza(ByVal Monitor As ProgressMonitor)
        If Monitor IsNot Nothing Then Monitor.Value = Monitor.Value + 1
    End Sub

    ''' <summary>
    ''' Reads the plant file NomeFile: the header, then each record by the IDChar that opens it,
    ''' into the element of the same key (a wireless device or virtual module into the wireless
    ''' module before it, a channel, connection or dialler after a CT-BUS module into that module).
    ''' </summary>
    Public Sub Carica(ByVal Monitor As ProgressMonitor)
        Dim fn As Short
        Dim pos As Integer = 1
        Dim Lunghezza As Integer
        Dim Testata(LEN_TESTATA - 1) As Byte
        Dim Tipo As Byte
        Dim Base As CModuloEsterno = Nothing
        Dim CT As CCTBUS = Nothing
        Dim WL As CModuloWL = Nothing
        Dim UltimaUscita As CUscita = Nothing

        fn = FreeFile()
        FileOpen(fn, mNomeFile, OpenMode.Binary, OpenAccess.Read)
        Lunghezza = CInt(LOF(fn))
        ' A file shorter than the header is read as an empty one (model 0), which Apri refuses.
        If Lunghezza >= LEN_TESTATA Then FileGet(fn, Testata, pos)
        LeggiTestata(Testata)
        pos += LEN_TESTATA
        AggiornaModello(mModello, mFirmWare)
        CreaStruttura()
        If Monitor IsNot Nothing Then
            Monitor.Maximum = Lunghezza
            Monitor.Value = 0
        End If

        Do While pos < Lunghezza
            FileGet(fn, Tipo, pos)
            If Chr(Tipo) <> ID_DIALLER And Chr(Tipo) <> ID_CANALE And Chr(Tipo) <> ID_RUBRICA Then CT = Nothing
            Select Case Chr(Tipo)
                Case ID_AREA
                    Dim a As New CArea(Me)
                    pos += a.Carica(fn, pos)
                    Sostituisci(mAree, Chiave("A", a.Numero), a)
                Case ID_PART
                    Dim p As New CPartizione(Me)
                    pos += p.Carica(fn, pos)
                    Sostituisci(mPartizioni, Chiave("P", p.Numero), p)
                Case ID_LINEA
                    Dim l As New CLinea(Me)
                    pos += l.Carica(fn, pos)
                    Sostituisci(mLinee, Chiave("L", l.Numero), l)
                Case ID_USCITA
                    UltimaUscita = New CUscita(Me)
                    pos += UltimaUscita.Carica(fn, pos)
                    Sostituisci(mUscite, Chiave("U", UltimaUscita.Numero), UltimaUscita)
                Case ID_EVENT
                    pos += UltimaUscita.CaricaEvento(fn, pos)
                Case ID_UTENTI
                    Dim ut As New CUtente(Me)
                    pos += ut.Carica(fn, pos)
                    Sostituisci(mUtenti, ChiaveUtente(ut.Numero), ut)
                Case ID_TASTIERA
                    Dim t As New CTastiera(Me)
                    pos += t.Carica(fn, pos)
                    Sostituisci(mTastiere, Chiave("T", t.Numero), t)
                Case ID_MOD_IN
                    Dim mi As New CModuloInOut(2, Me)
                    pos += mi.Carica(fn, pos)
                    Sostituisci(mModuliInput, Chiave("I", mi.Numero), mi)
                Case ID_MOD_OUT
                    Dim mo As New CModuloInOut(3, Me)
                    pos += mo.Carica(fn, pos)
                    Sostituisci(mModuliOutput, Chiave("O", mo.Numero), mo)
                Case ID_CHIAVE
                    Dim c As New CInseritore(Me)
                    pos += c.Carica(fn, pos)
                    Sostituisci(mInseritori, Chiave("C", c.Numero), c)
                Case ID_MOD_ASC
                    Dim h As New CMicrofono(Me)
                    pos += h.Carica(fn, pos)
                    Sostituisci(mModuliAudio, Chiave("H", h.Numero), h)
                Case ID_FESTE
                    Dim f As New CFeste(Me)
                    pos += f.Carica(fn, pos)
                    Sostituisci(mFeste, Chiave("F", f.Numero), f)
                Case ID_AZIONE
                    Dim z As New CAzione(Me)
                    pos += z.Carica(fn, pos)
                    Sostituisci(mAzioni, "Z" & Format(z.Area, "0") & Format(z.Numero, "00"), z)
                Case ID_TAG
                    Dim e As New CTags(Me)
                    pos += e.Carica(fn, pos)
                    Sostituisci(mTags, Chiave("E", e.Numero), e)
                Case ID_SERIALS
                    Dim q As New CSerials(Me)
                    pos += q.Carica(fn, pos)
                    Sostituisci(mSerials, Chiave("Q", q.Numero), q)
                Case ID_PROG_OR
                    pos += mProgOrario.Carica(fn, pos)
                Case ID_DIALLER
                    Dim d As New CDialler(Me)
                    pos += d.Carica(fn, pos)
                    If CT Is Nothing Then mDialler = d Else CT.Dialler = d
                Case ID_CANALE
                    Dim n As New CCanale(Me)
                    pos += n.Carica(fn, pos)
                    Sostituisci(If(CT Is Nothing, mCanali, CT.Canali), Chiave("N", n.Numero), n)
                Case ID_RUBRICA
                    Dim r As New CConnessione(Me)
                    pos += r.Carica(fn, pos)
                    Sostituisci(If(CT Is Nothing, mConnessioni, CT.Connessioni), Chiave("R", r.Numero), r)
                Case ID_MOD_AUX
                    Base = New CModuloEsterno(Me)
                    pos += Base.Carica(fn, pos)
                    Select Case Base.Tipo
                        Case 0, 1, 4
                            ' With the defaults the constructor gives on a change of type only, as a read's
                            ' module has them (the type's limits, the names flags, its channels not present);
                            ' its receivers are those the file holds. The file's channels and receivers
                            ' take their numbers' places, which the names tables go by.
                            CT = New CCTBUS(Base, Me, Base.Tipo)
                            CT.Class_Initialize_Renamed()
                            For Each r As CConnessione In CT.Connessioni : r.Definita = False : Next
                            Sostituisci(mModuliEsterni, Chiave("W", Base.Numero), CT)
                        Case Else
                            Sostituisci(mModuliEsterni, Chiave("W", Base.Numero), Base)
                    End Select
                Case ID_MOD_WL
                    ' Built with its virtual modules' slots, which a model other than 2 or 255 gives
                    ' (Base is of type 2 already); its own model is read by Carica.
                    WL = New CModuloWL(Base, Me, 0)
                    pos += WL.Carica(fn, pos)
                    Sostituisci(mModuliEsterni, Chiave("W", WL.Numero), WL)
                Case ID_MOD_VIRT
                    Dim v As New CModuloVirtuale(WL)
                    pos += v.Carica(fn, pos)
                    WL.AddLoadedVirtualModule(v)
                Case ID_DEV_SENS_WL, ID_DEV_USC_WL, ID_DEV_TC_WL, ID_DEV_KEYB_WL
                    Dim dev As New CWLDevice(WL)
                    pos += dev.Carica(fn, pos)
                    WL.AddLoadedDevice(dev)
                Case ID_MOD_LAN
                    Dim lan As New CModuloLAN(Base, Me)
                    pos += lan.Carica(fn, pos)
                    lan.loadIP()
                    Sostituisci(mModuliEsterni, Chiave("W", lan.Numero), lan)
                Case Else
                    Exit Do
            End Select
            If Monitor IsNot Nothing Then Monitor.Value = Math.Min(pos, Lunghezza)
        Loop
        FileClose(fn)
        mNuovo = False
        mModificato = False
    End Sub

    ''' <summary>
    ''' After a load: every line and output keeps a name, the default one when it has none.
    ''' </summary>
    Public Sub VerificaDatiCaricati()
        For Each l As CLinea In mLinee
            If Trim(l.Nome) = "" Then l.Nome = l.GetDefaultName(mModello)
        Next
        For Each u As CUscita In mUscite
            If Trim(u.Nome) = "" Then u.Nome = u.GetDefaultName(mModello)
        Next
    End Sub

    ''' <summary>
    ''' After a download: a line or output stays assigned only while its module is present (the
    ''' board's own lines, on no terminal, and outputs, module NMAX_MODULI_OUTPUT, always are).
    ''' </summary>
    Public Sub VerificaLineeUscite()
        For Each l As CLinea In mLinee
            If l.Definita And l.Ingresso > 0 And mModuliInput.Contains(Chiave("I", l.ModuloIngressi)) Then
                l.Assegnata = CType(mModuliInput(Chiave("I", l.ModuloIngressi)), CModuloInOut).Presente
            End If
        Next
        For Each u As CUscita In mUscite
            If u.Definita And mModuliOutput.Contains(Chiave("O", u.ModuloUscite)) Then
                u.Assegnata = CType(mModuliOutput(Chiave("O", u.ModuloUscite)), CModuloInOut).Presente
            End If
        Next
    End Sub

#End Region

#Region "Esporta / Importa"

    Private Const SEZ_CENTRALE As String = "Centrale"

    ''' <summary>
    ''' Writes the header and the number of elements of each kind to the profile NomeExpFile, then
    ''' lets every element write its own section.
    ''' </summary>
    Public Sub Esporta(ByVal Monitor As ProgressMonitor)
        Dim f As String = mNomeExpFile
        If System.IO.File.Exists(f) Then System.IO.File.Delete(f)
        WritePrivateProfileString(SEZ_CENTRALE, "Modello", CStr(mModello), f)
        WritePrivateProfileString(SEZ_CENTRALE, "Nome", mNome, f)
        WritePrivateProfileString(SEZ_CENTRALE, "Descrizione", mDescrizione, f)
        WritePrivateProfileString(SEZ_CENTRALE, "Indirizzo", mIndirizzo, f)
        WritePrivateProfileString(SEZ_CENTRALE, "Citta", mCitta, f)
        WritePrivateProfileString(SEZ_CENTRALE, "TelCliente", mTelCliente, f)
        WritePrivateProfileString(SEZ_CENTRALE, "TelCentrale", mTelCentrale, f)
        WritePrivateProfileString(SEZ_CENTRALE, "FirmWare", mFirmWare, f)
        WritePrivateProfileString(SEZ_CENTRALE, "SchedaRTC", CStr(mSchedaRTC), f)
        WritePrivateProfileString(SEZ_CENTRALE, "Opzioni", CStr(mOpzioni), f)
        WritePrivateProfileString(SEZ_CENTRALE, "Suoni", CStr(mSuoni), f)
        WritePrivateProfileString(SEZ_CENTRALE, "Elementi", String.Join(",", Conteggi()), f)

        For Each a As CArea In mAree : a.Esporta(f) : Next
        For Each p As CPartizione In mPartizioni : p.Esporta(f) : Next
        For Each l As CLinea In mLinee : l.Esporta(f) : Next
        For Each u As CUscita In mUscite : u.Esporta(f) : Next
        For Each ut As CUtente In mUtenti : ut.Esporta(f) : Next
        For Each t As CTastiera In mTastiere : t.Esporta(f) : Next
        For Each m As CModuloInOut In mModuliInput : m.Esporta(f) : Next
        For Each m As CModuloInOut In mModuliOutput : m.Esporta(f) : Next
        For Each c As CInseritore In mInseritori : c.Esporta(f) : Next
        For Each h As CMicrofono In mModuliAudio : h.Esporta(f) : Next
        For Each w As CModuloEsterno In mModuliEsterni : w.Esporta(f) : Next
        For Each fs As CFeste In mFeste : fs.Esporta(f) : Next
        For Each z As CAzione In mAzioni : z.Esporta(f) : Next
        For Each n As CCanale In mCanali : n.Esporta(f) : Next
        For Each r As CConnessione In mConnessioni : r.Esporta(f) : Next
        For Each e As CTags In mTags : e.Esporta(f) : Next
        For Each q As CSerials In mSerials : q.Esporta(f) : Next
        mDialler.Esporta(f)
        mProgOrario.Esporta(f)
    End Sub

    Private Function Conteggi() As String()
        Return New String() {mAree.Count, mPartizioni.Count, mLinee.Count, mUscite.Count, mUtenti.Count, mTastiere.Count, _
                             mModuliInput.Count, mModuliOutput.Count, mInseritori.Count, mModuliAudio.Count, mModuliEsterni.Count, _
                             mFeste.Count, IIf(mAree.Count = 0, 0, mAzioni.Count \ Math.Max(mAree.Count, 1)), mCanali.Count, _
                             mConnessioni.Count, mTags.Count, mSerials.Count}
    End Function

    ''' <summary>
    ''' Reads a profile written by Esporta (or, for a name ending in .xml, a repository document)
    ''' from NomeExpFile into this panel.
    ''' </summary>
    Public Sub Importa(ByVal Monitor As ProgressMonitor)
        Dim f As String = mNomeExpFile
        Dim s As String = ""
        If LCase(System.IO.Path.GetExtension(f)) = ".xml" Then
            ImportaXml(f)
            Exit Sub
        End If
        mModello = CByte(GetPrivateProfileInt(SEZ_CENTRALE, "Modello", 0, f))
        GetPrivateProfileString(SEZ_CENTRALE, "Nome", "", mNome, 30, f)
        GetPrivateProfileString(SEZ_CENTRALE, "Descrizione", "", mDescrizione, 30, f)
        GetPrivateProfileString(SEZ_CENTRALE, "Indirizzo", "", mIndirizzo, 30, f)
        GetPrivateProfileString(SEZ_CENTRALE, "Citta", "", mCitta, 30, f)
        GetPrivateProfileString(SEZ_CENTRALE, "TelCliente", "", mTelCliente, 16, f)
        GetPrivateProfileString(SEZ_CENTRALE, "TelCentrale", "", mTelCentrale, 16, f)
        GetPrivateProfileString(SEZ_CENTRALE, "FirmWare", "", mFirmWare, 10, f)
        mSchedaRTC = CByte(GetPrivateProfileInt(SEZ_CENTRALE, "SchedaRTC", 0, f))
        mOpzioni = CByte(GetPrivateProfileInt(SEZ_CENTRALE, "Opzioni", 0, f))
        mSuoni = CShort(GetPrivateProfileInt(SEZ_CENTRALE, "Suoni", 0, f))
        GetPrivateProfileString(SEZ_CENTRALE, "Elementi", "", s, 100, f)
        AggiornaModello(mModello, mFirmWare)
        Dim n() As String = s.Split(","c)
        If n.Length = 17 Then
            CreaElementi(n(0), n(1), n(2), n(3), n(4), n(5), n(6), n(7), n(8), n(9), n(10), n(11), n(12), n(13), n(14), n(15), n(16))
        Else
            CreaStruttura()
        End If

        For Each a As CArea In mAree : a.Importa(f) : Next
        For Each p As CPartizione In mPartizioni : p.Importa(f) : Next
        For Each l As CLinea In mLinee : l.Importa(f) : Next
        For Each u As CUscita In mUscite : u.Importa(f) : Next
        For Each ut As CUtente In mUtenti : ut.Importa(f) : Next
        For Each t As CTastiera In mTastiere : t.Importa(f) : Next
        For Each m As CModuloInOut In mModuliInput : m.Importa(f) : Next
        For Each m As CModuloInOut In mModuliOutput : m.Importa(f) : Next
        For Each c As CInseritore In mInseritori : c.Importa(f) : Next
        For Each h As CMicrofono In mModuliAudio : h.Importa(f) : Next
        For Each w As CModuloEsterno In mModuliEsterni : w.Importa(f) : Next
        For Each fs As CFeste In mFeste : fs.Importa(f) : Next
        For Each z As CAzione In mAzioni : z.Importa(f) : Next
        For Each nc As CCanale In mCanali : nc.Importa(f) : Next
        For Each r As CConnessione In mConnessioni : r.Importa(f) : Next
        For Each e As CTags In mTags : e.Importa(f) : Next
        For Each q As CSerials In mSerials : q.Importa(f) : Next
        mDialler.Importa(f)
        mProgOrario.Importa(f)
        mNuovo = True
    End Sub

    ''' <summary>
    ''' The CENTRALE element of a repository document: header values, then every area, partition,
    ''' line, output, user, keypad, module and inserter element through the element's LoadFromXml.
    ''' </summary>
    Private Sub ImportaXml(ByVal NomeXml As String)
        Dim doc As New System.Xml.XmlDocument
        doc.Load(NomeXml)
        Dim xc As System.Xml.XmlNode = doc.SelectSingleNode("/PLANT/CENTRALE")
        If xc Is Nothing Then Exit Sub
        For Each x As System.Xml.XmlNode In xc.ChildNodes
            Select Case x.Name
                Case "MODELLO" : mModello = CByte(x.InnerText)
                Case "Nome" : mNome = x.InnerText
                Case "Descrizione" : mDescrizione = x.InnerText
                Case "Indirizzo" : mIndirizzo = x.InnerText
                Case "Citta" : mCitta = x.InnerText
                Case "TelCliente" : mTelCliente = x.InnerText
                Case "TelCentrale" : mTelCentrale = x.InnerText
                Case "FirmWare" : mFirmWare = x.InnerText
                Case "SchedaRTC" : mSchedaRTC = CByte(x.InnerText)
                Case "Opzioni" : mOpzioni = CByte(x.InnerText)
            End Select
        Next
        AggiornaModello(mModello, mFirmWare)
        CreaStruttura()
        For Each x As System.Xml.XmlNode In xc.ChildNodes
            For Each y As System.Xml.XmlNode In x.ChildNodes
                Select Case x.Name
                    Case "AREE"
                        Dim a As New CArea(Me)
                        If CArea.IsValidNode(y) AndAlso a.LoadFromXml(y) Then Sostituisci(mAree, Chiave("A", a.Numero), a)
                    Case "PARTIZIONI"
                        Dim p As New CPartizione(Me)
                        If CPartizione.IsValidNode(y) AndAlso p.LoadFromXml(y) Then Sostituisci(mPartizioni, Chiave("P", p.Numero), p)
                    Case "LINEE"
                        Dim l As New CLinea(Me)
                        If CLinea.IsValidNode(y) AndAlso l.LoadFromXml(y) Then Sostituisci(mLinee, Chiave("L", l.Numero), l)
                    Case "USCITE"
                        Dim u As New CUscita(Me)
                        If CUscita.IsValidNode(y) AndAlso u.LoadFromXml(y) Then Sostituisci(mUscite, Chiave("U", u.Numero), u)
                    Case "UTENTI"
                        Dim ut As New CUtente(Me)
                        If CUtente.IsValidNode(y) AndAlso ut.LoadFromXml(y) Then Sostituisci(mUtenti, ChiaveUtente(ut.Numero), ut)
                    Case "TASTIERE"
                        Dim t As New CTastiera(Me)
                        If CTastiera.IsValidNode(y) AndAlso t.LoadFromXml(y) Then Sostituisci(mTastiere, Chiave("T", t.Numero), t)
                    Case "MODULIIN"
                        Dim mi As New CModuloInOut(2, Me)
                        If mi.LoadFromXml(y) Then Sostituisci(mModuliInput, Chiave("I", mi.Numero), mi)
                    Case "MODULIOUT"
                        Dim mo As New CModuloInOut(3, Me)
                        If mo.LoadFromXml(y) Then Sostituisci(mModuliOutput, Chiave("O", mo.Numero), mo)
                    Case "INSERITORI"
                        Dim c As New CInseritore(Me)
                        If CInseritore.IsValidNode(y) AndAlso c.LoadFromXml(y) Then Sostituisci(mInseritori, Chiave("C", c.Numero), c)
                    Case "MODULIAUDIO"
                        Dim h As New CMicrofono(Me)
                        If CMicrofono.IsValidNode(y) AndAlso h.LoadFromXml(y) Then Sostituisci(mModuliAudio, Chiave("H", h.Numero), h)
                    Case "MODULIESTERNI"
                        Dim w As New CModuloEsterno(Me)
                        If CModuloEsterno.IsValidNode(y) AndAlso w.LoadFromXml(y) Then Sostituisci(mModuliEsterni, Chiave("W", w.Numero), w)
                End Select
            Next
        Next
        mNuovo = True
    End Sub

#End Region

#Region "Albero e report"

    ''' <summary>
    ''' The plant's tree: the root "Y" + window number, then the branch of each defined area (an
    ''' area added from the root is defined, one deleted is no longer).
    ''' </summary>
    Public Sub AggiungiNodo(ByVal frmKey As Short, ByRef tvwCorr As System.Windows.Forms.TreeView, ByVal Livello As UserCE64T.COperatore.CE64TLivelli, ByVal opOpzioni As Short)
        Dim Radice As System.Windows.Forms.TreeNode
        Radice = tvwCorr.Nodes.Add(ID_CENTRALE & Format(frmKey, "00"), Pelromex.Utils.GetModelloCentraleString(mModello) & " : " & mNome & " : " & mDescrizione, 0)
        For Each a As CArea In mAree
            If a.Definita Then a.AggiungiNodo(tvwCorr, Radice, Livello, opOpzioni)
        Next
    End Sub

    ''' <summary>
    ''' The hardware tree: the root, then the folders of the input modules, output modules,
    ''' keypads, inserters, audio modules and external modules (the kind's letter and the root's
    ''' key, "IY01", "OY01", "TY01", "CY01", "HY01", "WY01": the folders that the popup, the list
    ''' view and a drop add them to), each holding those present and named as the report section
    ''' that lists them (the external modules as an area's folder of them, str9021).
    ''' </summary>
    Public Sub AggiungiNodoHW(ByVal frmKey As Short, ByRef tvwCorr As System.Windows.Forms.TreeView)
        Dim Radice, Ingressi, Uscite, Tastiere, Inseritori, Audio, Esterni As System.Windows.Forms.TreeNode
        Radice = tvwCorr.Nodes.Add(ID_CENTRALE & Format(frmKey, "00"), Pelromex.Utils.GetModelloCentraleString(mModello) & " : " & mNome, 0)
        Ingressi = Radice.Nodes.Add("I" & Radice.Name, GetLocaleString(IDLingua, "str" & CStr(1923)), 3)    'Moduli linee (RPT_MOD_IN_PRESENTI)
        Uscite = Radice.Nodes.Add("O" & Radice.Name, GetLocaleString(IDLingua, "str" & CStr(1924)), 3)      'Moduli uscite (RPT_MOD_OUT_PRESENTI)
        Tastiere = Radice.Nodes.Add("T" & Radice.Name, GetLocaleString(IDLingua, "str" & CStr(1921)), 14)   'Tastiere (RPT_TASTIERE_PRESENTI)
        Inseritori = Radice.Nodes.Add("C" & Radice.Name, GetLocaleString(IDLingua, "str" & CStr(1922)), 15) 'Inseritori (RPT_INSERITORI_PRESENTI)
        Audio = Radice.Nodes.Add("H" & Radice.Name, GetLocaleString(IDLingua, "str" & CStr(1925)), 19)      'Moduli audio (RPT_MOD_AUDIO_PRESENTI)
        Esterni = Radice.Nodes.Add("W" & Radice.Name, GetLocaleString(IDLingua, "str" & CStr(9021)), 36)    'Moduli Espansione
        For Each m As CModuloInOut In mModuliInput : m.AggiungiNodo(tvwCorr, Ingressi) : Next
        For Each m As CModuloInOut In mModuliOutput : m.AggiungiNodo(tvwCorr, Uscite) : Next
        ' Under a module's node, the lines or outputs tied to its terminals, as its page ties them.
        For Each l As CLinea In mLinee
            If l.Ingresso > 0 Then l.AggiungiNodo(tvwCorr, modCE64.FindNode(Ingressi.Nodes, Chiave("I", l.ModuloIngressi), False))
        Next
        For Each u As CUscita In mUscite
            If u.Morsetto > 0 Then u.AggiungiNodo(tvwCorr, modCE64.FindNode(Uscite.Nodes, Chiave("O", u.ModuloUscite), False))
        Next
        For Each t As CTastiera In mTastiere : t.AggiungiNodo(tvwCorr, Tastiere) : Next
        For Each c As CInseritore In mInseritori : c.AggiungiNodo(tvwCorr, Inseritori) : Next
        For Each h As CMicrofono In mModuliAudio : h.AggiungiNodo(tvwCorr, Audio) : Next
        For Each w As CModuloEsterno In mModuliEsterni : w.AggiungiNodo(tvwCorr, Esterni) : Next
    End Sub

    ''' <summary>
    ''' Under the node of an area, the areas that depend on it (bit Numero - 1 of their Dipendenza).
    ''' </summary>
    Public Sub AggiungiAreeComuni(ByRef tvwCorr As System.Windows.Forms.TreeView, ByVal Area As CArea)
        Dim Nodo As System.Windows.Forms.TreeNode = modCE64.FindNode(tvwCorr.Nodes, Chiave("A", Area.Numero), True)
        If Nodo Is Nothing Then Exit Sub
        For Each a As CArea In mAree
            If a IsNot Area AndAlso (a.Dipendenza And CInt(2 ^ (Area.Numero - 1))) <> 0 Then
                Nodo.Nodes.Add(Chiave("AC", a.Numero), Chiave("A", a.Numero) & ": " & Trim(a.Nome), 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the report tables: the panel's own row, then every element's.
    ''' </summary>
    Public Sub CreaDBReport(ByVal Worker As System.ComponentModel.BackgroundWorker)
        Dim Gruppi() As Collection = {mAree, mPartizioni, mLinee, mUscite, mUtenti, mTastiere, mModuliInput, mModuliOutput, _
                                      mInseritori, mModuliAudio, mModuliEsterni, mFeste, mAzioni, mConnessioni}
        Dim i As Integer
        CreaDBReportCentrale()
        For i = 0 To Gruppi.Length - 1
            For Each o As Object In Gruppi(i)
                o.CreaDBReport()
            Next
            If Worker IsNot Nothing AndAlso Worker.WorkerReportsProgress Then Worker.ReportProgress((i + 1) * 100 \ (Gruppi.Length + 1))
        Next i
        For Each n As CCanale In mCanali : n.CreaDBReport() : Next
        mDialler.CreaDBReport()
        mProgOrario.CreaDBReport()
    End Sub

    ''' <summary>
    ''' The panel's row of the report table Centrale, keyed by IDChar ("Y"), which every element's
    ''' IdCentrale and the Vw_Centrale views point at: the header's fields under the names the
    ''' plant's XML gives them. Only the columns the table has are filled.
    ''' </summary>
    Private Sub CreaDBReportCentrale()
        Dim Tabella As DataTable = Recordsets.Centrale.Table
        If Tabella Is Nothing OrElse Not Tabella.Columns.Contains("IDChar") Then Exit Sub
        Dim Riga As DataRow = Tabella.NewRow()
        CUtente.ColonnaReport(Riga, "IDChar", ID_CENTRALE)
        CUtente.ColonnaReport(Riga, "Numero", mNumero)
        CUtente.ColonnaReport(Riga, "Modello", mModello)
        CUtente.ColonnaReport(Riga, "Nome", Trim(mNome))
        CUtente.ColonnaReport(Riga, "Descrizione", Trim(mDescrizione))
        CUtente.ColonnaReport(Riga, "Indirizzo", Trim(mIndirizzo))
        CUtente.ColonnaReport(Riga, "Citta", Trim(mCitta))
        CUtente.ColonnaReport(Riga, "TelCliente", Trim(mTelCliente))
        CUtente.ColonnaReport(Riga, "TelCentrale", Trim(mTelCentrale))
        CUtente.ColonnaReport(Riga, "FirmWare", Trim(mFirmWare))
        CUtente.ColonnaReport(Riga, "DataModifica", mDataModifica)
        CUtente.ColonnaReport(Riga, "SchedaRTC", mSchedaRTC)
        CUtente.ColonnaReport(Riga, "Opzioni", mOpzioni)
        Tabella.Rows.Add(Riga)
        Recordsets.Centrale.UpdateData()
    End Sub

#End Region

#Region "Richieste e risposte del driver"

    ''' <summary>
    ''' Writes a request file for the driver: the opcode at byte 1, the record from byte 2.
    ''' </summary>
    Private Shared Sub ScriviRichiesta(ByVal NomeFileDrv As String, ByVal OpCode As Byte, ByVal Dati() As Byte)
        Dim fn As Short
        Dim NomeCompleto As String = NEW_DRV_PATH & NomeFileDrv
        If System.IO.File.Exists(NomeCompleto) Then System.IO.File.Delete(NomeCompleto)
        fn = FreeFile()
        FileOpen(fn, NomeCompleto, OpenMode.Binary)
        FilePut(fn, OpCode, 1)
        FilePut(fn, Dati, 2)
        FileClose(fn)
    End Sub

    ''' <summary>
    ''' The record of a reply file of the driver, which starts after the two bytes of the reply's
    ''' mode and the opcode byte (at byte 4); Nothing when there is no such file.
    ''' </summary>
    ''' <summary>
    ''' A record of an element: the new protocol (the DEFENDER family the driver is set to) sends
    ''' the element's _B record, OpCodeNP and LenNP bytes long (the driver's request length), the
    ''' old one OpCode and the whole record.
    ''' </summary>
    Private Shared Sub ScriviRecord(ByVal NomeFileDrv As String, ByVal OpCode As Byte, ByVal OpCodeNP As Byte, ByVal LenNP As Integer, ByVal Dati() As Byte)
        If fmainform.FamigliaCentrale = Pelromex.Utils.PanelFamily.DEFENDER Then
            OpCode = OpCodeNP
            ReDim Preserve Dati(LenNP - 1)
        End If
        ScriviRichiesta(NomeFileDrv, OpCode, Dati)
    End Sub

    Private Shared Function LeggiRisposta(ByVal NomeFileCompleto As String) As Byte()
        Dim fn As Short
        If Not System.IO.File.Exists(NomeFileCompleto) Then Return Nothing
        fn = FreeFile()
        FileOpen(fn, NomeFileCompleto, OpenMode.Binary, OpenAccess.Read)
        Dim Dati(Math.Max(CInt(LOF(fn)) - 4, 0)) As Byte
        If LOF(fn) > 3 Then FileGet(fn, Dati, 4)
        FileClose(fn)
        Return Dati
    End Function

    Private Shared Function Byte_(ByVal b() As Byte, ByVal i As Integer) As Byte
        If b Is Nothing OrElse i > UBound(b) Then Return 0
        Return b(i)
    End Function

    Private Shared Function Short_(ByVal b() As Byte, ByVal i As Integer) As Short
        If b Is Nothing OrElse i + 1 > UBound(b) Then Return 0
        Return BitConverter.ToInt16(b, i)
    End Function

    Private Shared Sub PutShort(ByVal b() As Byte, ByVal i As Integer, ByVal v As Short)
        BitConverter.GetBytes(v).CopyTo(b, i)
    End Sub

    ''' <summary>
    ''' Area record (74 bytes): index 0, name 1 (16), defined 17, then the counters as 16-bit
    ''' values from 18 (max alarms, mains delay, activation time, overtime, keypad attempts and
    ''' lock, remote attempts and lock, options), code 36 (3), dependence 39, mains-delay unit 40,
    ''' common-area partitions 41 (4), has common areas 45, sounds 46 (2), then AND time, exit end,
    ''' ISF, RSF, receiving centre and dialler options 48 to 53.
    ''' </summary>
    Private Sub PutArea(ByVal b() As Byte, ByVal o As Integer, ByVal a As CArea)
        PutTesto(b, o + 1, a.Nome, LEN_NOME)
        b(o + 17) = IIf(a.Definita, 1, 0)
        PutShort(b, o + 18, a.MaxAllarmiLinea)
        PutShort(b, o + 20, a.RitMancRete)
        PutShort(b, o + 22, a.TempoAttivazione)
        PutShort(b, o + 24, a.MassimoStraordinario)
        PutShort(b, o + 26, a.KeyNumTentativi)
        PutShort(b, o + 28, a.KeyLockTime)
        PutShort(b, o + 30, a.RemNumTentativi)
        PutShort(b, o + 32, a.RemLockTime)
        PutShort(b, o + 34, a.Opzioni)
        PutTesto(b, o + 36, a.CodiceConferma, 3)
        b(o + 39) = a.Dipendenza
        b(o + 40) = a.UMRitMancRete
        BitConverter.GetBytes(CInt(a.PartAreaCom)).CopyTo(b, o + 41)
        b(o + 45) = IIf(a.HaAreeComuni, 1, 0)
        PutShort(b, o + 46, a.Suoni)
        b(o + 48) = a.TempoAndLinea
        b(o + 49) = a.FineTempoUscita
        b(o + 50) = a.TempoISF
        b(o + 51) = a.TempoRSF
        b(o + 52) = a.IndCentrale
        b(o + 53) = a.OpzioniDialler
    End Sub

    Private Sub GetArea(ByVal b() As Byte, ByVal o As Integer, ByVal a As CArea)
        a.Nome = Trim(GetTesto(b, o + 1, LEN_NOME))
        a.Definita = b(o + 17) <> 0
        a.MaxAllarmiLinea = Short_(b, o + 18)
        a.RitMancRete = Short_(b, o + 20)
        a.TempoAttivazione = Short_(b, o + 22)
        a.MassimoStraordinario = Short_(b, o + 24)
        a.KeyNumTentativi = Short_(b, o + 26)
        a.KeyLockTime = Short_(b, o + 28)
        a.RemNumTentativi = Short_(b, o + 30)
        a.RemLockTime = Short_(b, o + 32)
        a.Opzioni = Short_(b, o + 34)
        If UBound(b) < o + 53 Then Exit Sub
        a.CodiceConferma = GetTesto(b, o + 36, 3)
        a.Dipendenza = b(o + 39)
        a.UMRitMancRete = b(o + 40)
        a.PartAreaCom = BitConverter.ToInt32(b, o + 41)
        a.HaAreeComuni = b(o + 45) <> 0
        a.Suoni = Short_(b, o + 46)
        a.TempoAndLinea = b(o + 48)
        a.FineTempoUscita = b(o + 49)
        a.TempoISF = b(o + 50)
        a.TempoRSF = b(o + 51)
        a.IndCentrale = b(o + 52)
        a.OpzioniDialler = b(o + 53)
    End Sub

    Public Sub ScriviArea(ByVal Indice As Integer)
        Dim b(73) As Byte
        b(0) = Indice
        PutArea(b, 0, mAree(Chiave("A", Indice + 1)))
        ScriviRecord(DRV_AREA_FILE, 1, 116, 36, b)
    End Sub

    Public Sub AggiornaAreaDaCentrale()
        AggiornaAreaDaCentraleNP(NEW_DRV_PATH & DRV_AREA_FILE, -1, 0, 0)
    End Sub

    ''' <summary>
    ''' One area from a reply; with Indice below 0 the index is the record's own first byte.
    ''' </summary>
    Public Function AggiornaAreaDaCentraleNP(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing OrElse b.Length < 36 Then Return False
        If Indice < 0 Then Indice = b(0)
        If Not mAree.Contains(Chiave("A", Indice + 1)) Then Return False
        GetArea(b, 0, mAree(Chiave("A", Indice + 1)))
        Return True
    End Function

    ''' <summary>
    ''' All areas in one reply (8 records of 73 bytes, the area record without its index).
    ''' </summary>
    Public Sub AggiornaAreeDaCentrale()
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_AREE_FILE)
        Dim i As Integer
        If b Is Nothing Then Exit Sub
        For i = 0 To b.Length \ 73 - 1
            If mAree.Contains(Chiave("A", i + 1)) Then GetArea(b, i * 73 - 1, mAree(Chiave("A", i + 1)))
        Next i
    End Sub

    ''' <summary>
    ''' Partition record (10 bytes): index, area, type, assigned.
    ''' </summary>
    Public Sub ScriviPartizione(ByVal Indice As Integer)
        Dim b(9) As Byte
        Dim p As CPartizione = mPartizioni(Chiave("P", Indice + 1))
        b(0) = Indice
        b(1) = p.Area
        b(2) = p.Tipo
        b(3) = IIf(p.Assegnata, 1, 0)
        ScriviRecord(DRV_PART_FILE, 4, 120, 11, b)
    End Sub

    Public Sub AggiornaPartizioneDaCentrale()
        AggiornaPartizioneDaCentraleNP(NEW_DRV_PATH & DRV_PART_FILE, -1, 0, 0)
    End Sub

    Public Function AggiornaPartizioneDaCentraleNP(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing OrElse b.Length < 4 Then Return False
        If Indice < 0 Then Indice = b(0)
        If Not mPartizioni.Contains(Chiave("P", Indice + 1)) Then Return False
        Dim p As CPartizione = mPartizioni(Chiave("P", Indice + 1))
        p.Area = b(1)
        p.Tipo = b(2)
        p.Assegnata = b(3) <> 0
        Return True
    End Function

    ''' <summary>
    ''' Keypad record (11 bytes): number, present, excluded, areas.
    ''' </summary>
    Public Sub ScriviTastiera(ByVal Indice As Integer)
        Dim b(10) As Byte
        Dim t As CTastiera = mTastiere(Chiave("T", Indice))
        b(0) = Indice
        b(1) = IIf(t.Presente, 1, 0)
        b(2) = IIf(t.Escluso, 1, 0)
        b(3) = t.AreeTastiera
        ScriviRecord(DRV_KEYB_FILE, 9, 124, 7, b)
    End Sub

    Public Sub AggiornaTastieraDaCentrale()
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_KEYB_FILE)
        If b Is Nothing OrElse b.Length < 4 Then Exit Sub
        AggiornaTastiera(b, b(0))
    End Sub

    Private Sub AggiornaTastiera(ByVal b() As Byte, ByVal Indice As Integer)
        If Not mTastiere.Contains(Chiave("T", Indice)) Then Exit Sub
        Dim t As CTastiera = mTastiere(Chiave("T", Indice))
        t.Presente = b(1) <> 0
        t.Escluso = b(2) <> 0
        t.AreeTastiera = b(3)
    End Sub

    ''' <summary>
    ''' A keypad (records of 7 bytes); returns the super keys (0 to NMAX_SUPERTASTI - 1) of a keypad
    ''' present, which the download then reads (SM_Scarico takes each as the group of its step).
    ''' </summary>
    Public Function AggiornaTastieraDaCentraleNP() As List(Of Integer)
        Dim SuperTasti As New List(Of Integer)
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_KEYB_FILE_ALL)
        Dim i As Integer
        If b Is Nothing Then Return SuperTasti
        For i = 0 To b.Length \ 7 - 1
            Dim r(6) As Byte
            Array.Copy(b, i * 7, r, 0, 7)
            AggiornaTastiera(r, r(0))
            If r(1) <> 0 Then SuperTasti.AddRange(Enumerable.Range(0, NMAX_SUPERTASTI))
        Next i
        Return SuperTasti
    End Function

    ''' <summary>
    ''' A super key of a keypad (7 bytes): keypad, key, action, output, second action, second
    ''' output (their low bytes). Indice is the keypad * NMAX_SUPERTASTI + the key.
    ''' </summary>
    Public Sub ScriviSupertasto(ByVal Indice As Integer)
        Dim t As CTastiera = mTastiere(Chiave("T", Indice \ NMAX_SUPERTASTI))
        Dim k As Byte = Indice Mod NMAX_SUPERTASTI
        ScriviRichiesta(DRV_SUPERT_FILE, 125, New Byte() {t.Numero, k, t(k), t.UscitaTasto(k) And 255, t.SecondaAzioneTasto(k), t.SecondaUscitaTasto(k) And 255, 0})
    End Sub

    Public Sub AggiornaSupertasti()
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_SUPERT_FILE)
        If b Is Nothing OrElse b.Length < 6 Then Exit Sub
        If Not mTastiere.Contains(Chiave("T", b(0))) Or b(1) >= NMAX_SUPERTASTI Then Exit Sub
        Dim t As CTastiera = mTastiere(Chiave("T", b(0)))
        t(b(1)) = b(2)
        t.UscitaTasto(b(1)) = b(3)
        t.SecondaAzioneTasto(b(1)) = b(4)
        t.SecondaUscitaTasto(b(1)) = b(5)
    End Sub

    ''' <summary>
    ''' Input or output module record (10 bytes): address, present, excluded, terminals, then the
    ''' kind (Tipo: 0 input, 1 output, as the read asks for it), which tells the panel which of the
    ''' two modules at an address the record is.
    ''' </summary>
    Public Sub ScriviModuliIO(ByVal Indirizzo As Integer, ByVal Tipo As Integer)
        Dim b(9) As Byte
        Dim col As Collection = IIf(Tipo = 0, mModuliInput, mModuliOutput)
        Dim k As String = Chiave(IIf(Tipo = 0, "I", "O"), Indirizzo - 2)
        b(0) = Indirizzo
        b(4) = Tipo
        ' An address past the modules held here (the output pass runs to the protocol's limit)
        ' goes out as a module not present.
        If col.Contains(k) Then
            Dim m As CModuloInOut = col(k)
            b(1) = IIf(m.Presente, 1, 0)
            b(2) = IIf(m.Escluso, 1, 0)
            b(3) = m.NMorsetti
        End If
        ScriviRichiesta(DRV_MOD_IO_FILE, 13, b)
    End Sub

    ''' <summary>
    ''' An input module (Tipo 2) or an output module (3) from the panel: its terminals are tied to
    ''' lines or outputs (AssociaMorsetto), so that the reads of the lines and outputs that follow
    ''' ask the panel for them.
    ''' </summary>
    Public Sub AggiornaModIODaCentrale(Optional ByVal Tipo As Integer = 2)
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_MOD_IO_FILE)
        Dim k As Integer
        If b Is Nothing OrElse b.Length < 4 Then Exit Sub
        Dim Moduli As Collection = IIf(Tipo = 3, mModuliOutput, mModuliInput)
        Dim m As CModuloInOut = Nothing
        Dim ChiaveModulo As String = Chiave(IIf(Tipo = 3, "O", "I"), b(0) - 2)
        If Moduli.Contains(ChiaveModulo) Then m = Moduli(ChiaveModulo)
        If m Is Nothing Then Exit Sub
        m.Presente = b(1) <> 0
        m.Escluso = b(2) <> 0
        m.NMorsetti = b(3)
        If Not m.Presente Then Exit Sub
        For k = 0 To m.NMorsetti - 1
            AssociaMorsetto(m, k, Nothing)
        Next k
    End Sub

    ''' <summary>
    ''' Line record (8 bytes): index, defined, type, area, module, input, options, excluded.
    ''' </summary>
    Public Sub ScriviLinea(ByVal Indice As Integer)
        Dim b(7) As Byte
        Dim l As CLinea = mLinee(Chiave("L", Indice + 1))
        b(0) = Indice
        b(1) = IIf(l.Definita, 1, 0)
        b(2) = l.Tipo
        b(3) = l.Area
        b(4) = l.ModuloIngressi
        b(5) = l.Ingresso
        b(6) = l.Opzioni
        b(7) = IIf(l.Esclusa, 1, 0)
        ScriviRecord(DRV_LINEA_FILE, 2, 117, 13, b)
    End Sub

    Public Sub AggiornaLineaDaCentrale()
        AggiornaLineaDaCentraleNP(NEW_DRV_PATH & DRV_LINEA_FILE, -1, 0, 0)
    End Sub

    Public Function AggiornaLineaDaCentraleNP(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing OrElse b.Length < 8 Then Return False
        If Indice < 0 Then Indice = b(0)
        If Not mLinee.Contains(Chiave("L", Indice + 1)) Then Return False
        Dim l As CLinea = mLinee(Chiave("L", Indice + 1))
        l.Definita = b(1) <> 0
        l.Tipo = b(2)
        l.Area = b(3)
        l.Assegnata = l.Definita And l.Area <> 0
        l.ModuloIngressi = b(4)
        l.Ingresso = b(5)
        l.Opzioni = b(6)
        l.Esclusa = b(7) <> 0
        Return True
    End Function

    ''' <summary>
    ''' Before the input modules are read: a module's lines are defined again by its record; the
    ''' board's own lines (the first N_LINEE_ONBOARD, on no module that is read) stay defined, as
    ''' ResetUscite keeps the board's outputs, so the lines' read (117) asks the panel for them.
    ''' </summary>
    Public Sub ResetLinee()
        For Each l As CLinea In mLinee
            l.Definita = l.Numero <= N_LINEE_ONBOARD
            l.Assegnata = l.Definita And l.Area <> 0
        Next
    End Sub

    Public Sub ResetUscite()
        For Each u As CUscita In mUscite
            If u.Numero > N_USCITE_ONBOARD Then
                u.Definita = False
                u.Assegnata = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Line states (32 bytes): one bit a line for excluded (bytes 0 to 15), then for in test.
    ''' </summary>
    Public Sub ScriviStatoLinee()
        Dim b(31) As Byte
        For Each l As CLinea In mLinee
            Dim i As Integer = l.Numero - 1
            If i >= 0 And i < 128 Then
                If l.Esclusa Then b(i \ 8) = b(i \ 8) Or CByte(2 ^ (i Mod 8))
                If l.InTest Then b(16 + i \ 8) = b(16 + i \ 8) Or CByte(2 ^ (i Mod 8))
            End If
        Next
        ScriviRichiesta(DRV_STATO_LINEE_FILE, 113, b)
    End Sub

    Public Function LeggiStatoLinee(ByRef filename As String, Optional ByVal Indice As Integer = 0, Optional ByVal Family As Integer = 0, Optional ByVal Group As Integer = 0) As Boolean
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing OrElse b.Length < 32 Then Return False
        For Each l As CLinea In mLinee
            Dim i As Integer = l.Numero - 1
            If i >= 0 And i < 128 Then
                l.Esclusa = (b(i \ 8) And CByte(2 ^ (i Mod 8))) <> 0
                l.InTest = (b(16 + i \ 8) And CByte(2 ^ (i Mod 8))) <> 0
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Output record (45 bytes): index, defined, area, module, terminal, type, state, safety,
    ''' delay (2) and its unit, duration (2) and its unit, manual, excluded.
    ''' </summary>
    Public Sub ScriviUscita(ByVal Indice As Integer)
        Dim b(44) As Byte
        Dim u As CUscita = mUscite(Chiave("U", Indice + 1))
        b(0) = Indice
        b(1) = IIf(u.Definita, 1, 0)
        b(2) = u.Area
        b(3) = u.ModuloUscite
        b(4) = u.Morsetto
        b(5) = u.Tipo
        b(6) = u.Stato
        b(7) = u.Sicurezza
        PutShort(b, 8, u.RitardoAttivazione)
        b(10) = u.UMRitardoAttivazione
        PutShort(b, 11, u.Durata)
        b(13) = u.UMDurata
        b(14) = IIf(u.Manuale, 1, 0)
        b(15) = IIf(u.Esclusa, 1, 0)
        ScriviRecord(DRV_USCITA_FILE, 3, 118, 7, b)
    End Sub

    Public Sub AggiornaUscitaDaCentrale()
        AggiornaUscitaDaCentraleNP()
    End Sub

    Public Function AggiornaUscitaDaCentraleNP() As Boolean
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_USCITA_FILE)
        If b Is Nothing OrElse b.Length < 7 Then Return False
        If Not mUscite.Contains(Chiave("U", b(0) + 1)) Then Return False
        Dim u As CUscita = mUscite(Chiave("U", b(0) + 1))
        u.Definita = b(1) <> 0
        u.Area = b(2)
        u.ModuloUscite = b(3)
        u.Morsetto = b(4)
        u.Tipo = b(5)
        u.Stato = b(6)
        If b.Length < 16 Then Return True
        u.Sicurezza = b(7)
        u.RitardoAttivazione = Short_(b, 8)
        u.UMRitardoAttivazione = b(10)
        u.Durata = Short_(b, 11)
        u.UMDurata = b(13)
        u.Manuale = b(14) <> 0
        u.Esclusa = b(15) <> 0
        Return True
    End Function

    ''' <summary>
    ''' User record (41 bytes): index, code 1 (7), type, active, area, enabled, activation and
    ''' deactivation masks, the 24 partitions it may unset from 14, holidays, validity, expiry.
    ''' </summary>
    Public Sub ScriviUtente(ByVal Indice As Integer)
        Dim b(40) As Byte
        Dim ut As CUtente = mUtenti(ChiaveUtente(Indice + 1))
        Dim i As Integer
        b(0) = Indice
        If ut.Codice IsNot Nothing Then Array.Copy(ut.Codice, 0, b, 1, Math.Min(ut.Codice.Length, 7))
        b(8) = ut.Tipo
        b(9) = IIf(ut.Attivo, 1, 0)
        b(10) = ut.Area
        b(11) = ut.Abilitato
        b(12) = ut.MaskAttivazioni
        b(13) = ut.MaskDisattivazioni
        For i = 1 To 24
            b(13 + i) = ut.PartizioniDisinseribili(i)
        Next i
        b(38) = ut.Festivi
        b(39) = ut.Validità
        b(40) = ut.Scadenza
        ScriviRecord(DRV_USER_FILE, 5, 121, 28, b)
    End Sub

    Public Sub AggiornaUtenteDaCentrale()
        AggiornaUtenteDaCentraleNP()
    End Sub

    Public Sub AggiornaUtenteDaCentraleNP()
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_USER_FILE)
        Dim i As Integer
        If b Is Nothing OrElse b.Length < 28 Then Exit Sub
        If Not mUtenti.Contains(ChiaveUtente(b(0) + 1)) Then Exit Sub
        Dim ut As CUtente = mUtenti(ChiaveUtente(b(0) + 1))
        Dim Codice(6) As Byte
        Array.Copy(b, 1, Codice, 0, 7)
        ut.Codice = Codice
        ut.Tipo = b(8)
        ut.Attivo = b(9) <> 0
        ut.Area = b(10)
        ut.Abilitato = b(11)
        ut.MaskAttivazioni = b(12)
        ut.MaskDisattivazioni = b(13)
        For i = 1 To Math.Min(24, UBound(b) - 13)
            ut.PartizioniDisinseribili(i) = b(13 + i)
        Next i
        If b.Length < 41 Then Exit Sub
        ut.Festivi = b(38)
        ut.Validità = b(39)
        ut.Scadenza = b(40)
    End Sub

    ''' <summary>
    ''' Areas with administration enabled (2 bytes): one bit an area, set for each defined area.
    ''' </summary>
    Public Sub ScriviEnAdmin()
        Dim b(1) As Byte
        For Each a As CArea In mAree
            If a.Definita And a.Numero >= 1 And a.Numero <= 16 Then b((a.Numero - 1) \ 8) = b((a.Numero - 1) \ 8) Or CByte(2 ^ ((a.Numero - 1) Mod 8))
        Next
        ScriviRichiesta(DRV_EN_ADMIN_FILE, 23, b)
    End Sub

    Public Sub AggiornaEnAdminDaCentrale()
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_EN_ADMIN_FILE)
        If b Is Nothing OrElse b.Length < 2 Then Exit Sub
        For Each a As CArea In mAree
            If a.Numero >= 1 And a.Numero <= 16 Then a.Definita = (b((a.Numero - 1) \ 8) And CByte(2 ^ ((a.Numero - 1) Mod 8))) <> 0
        Next
    End Sub

    ''' <summary>
    ''' Clock programmer (14 bytes): options, sync flag, then day, month and hour of the change to
    ''' summer time and back to standard time.
    ''' </summary>
    Public Sub ScriviProgrammatoreOrario(ByVal NomeFileDrv As String, ByVal p1 As Integer, ByVal p2 As Integer)
        Dim b(13) As Byte
        b(0) = mProgOrario.Opzioni
        b(1) = IIf(mProgOrario.SincronizzaOra, 1, 0)
        b(2) = mProgOrario.DataOraLegale.Day
        b(3) = mProgOrario.DataOraLegale.Month
        b(4) = mProgOrario.DataOraLegale.Hour
        b(5) = mProgOrario.DataOraSolare.Day
        b(6) = mProgOrario.DataOraSolare.Month
        b(7) = mProgOrario.DataOraSolare.Hour
        ScriviRichiesta(IIf(NomeFileDrv = "", DRV_PROG_OR_FILE, NomeFileDrv), 6, b)
    End Sub

    Public Function AggiornaProgOrDaCentrale(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing OrElse b.Length < 8 Then Return False
        Dim Anno As Integer = Now.Year
        mProgOrario.Opzioni = b(0)
        mProgOrario.SincronizzaOra = b(1) <> 0
        If b(2) > 0 And b(3) > 0 Then mProgOrario.DataOraLegale = New Date(Anno, Math.Min(b(3), 12), Math.Min(b(2), Date.DaysInMonth(Anno, Math.Min(b(3), 12))), Math.Min(b(4), 23), 0, 0)
        If b(5) > 0 And b(6) > 0 Then mProgOrario.DataOraSolare = New Date(Anno, Math.Min(b(6), 12), Math.Min(b(5), Date.DaysInMonth(Anno, Math.Min(b(6), 12))), Math.Min(b(7), 23), 0, 0)
        Return True
    End Function

    ''' <summary>
    ''' Holidays (96 bytes): three bytes a holiday, day, month and present.
    ''' </summary>
    Public Sub ScriviFeste(ByVal NomeFileDrv As String, ByVal p1 As Integer, ByVal p2 As Integer)
        Dim b(95) As Byte
        For Each f As CFeste In mFeste
            Dim o As Integer = (f.Numero - 1) * 3
            If o >= 0 And o + 2 <= 95 Then
                b(o) = f.Giorno
                b(o + 1) = f.Mese
                b(o + 2) = f.Presente
            End If
        Next
        ScriviRichiesta(IIf(NomeFileDrv = "", DRV_FESTA_FILE, NomeFileDrv), 8, b)
    End Sub

    Public Sub AzzeraFeste()
        For Each f As CFeste In mFeste
            f.Presente = 0
        Next
    End Sub

    Public Sub AggiornaFesteDaCentrale()
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_FESTA_FILE)
        If b Is Nothing Then Exit Sub
        For Each f As CFeste In mFeste
            Dim o As Integer = (f.Numero - 1) * 3
            If o >= 0 And o + 2 <= UBound(b) Then
                f.Giorno = b(o)
                f.Mese = b(o + 1)
                f.Presente = b(o + 2)
                ' The record has no year: a holiday of a plant that gave it none (a new plant's 0)
                ' is every year's, the page's 9999.
                If f.Anno = 0 Then f.Anno = 9999
            End If
        Next
    End Sub

    ''' <summary>
    ''' The actions of one area (401 bytes): the area index, then ten bytes an action: defined,
    ''' type, programme type.
    ''' </summary>
    Public Sub ScriviAzioniArea(ByVal Indice As Integer)
        Dim b(400) As Byte
        b(0) = Indice
        For Each z As CAzione In mAzioni
            If z.Area = Indice + 1 And z.Numero >= 1 And z.Numero <= 40 Then
                Dim o As Integer = 1 + (z.Numero - 1) * 10
                b(o) = IIf(z.Definita, 1, 0)
                b(o + 1) = z.Tipo
                b(o + 2) = z.TipoProg
            End If
        Next
        ScriviRichiesta(DRV_AZIONI_AREA_FILE, 27, b)
    End Sub

    Public Sub AggiornaAzioniAreaDaCentrale()
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_AZIONI_AREA_FILE)
        If b Is Nothing OrElse b.Length < 1 Then Exit Sub
        For Each z As CAzione In mAzioni
            Dim o As Integer = 1 + (z.Numero - 1) * 10
            If z.Area = b(0) + 1 And o + 2 <= UBound(b) Then
                z.Definita = b(o) <> 0
                z.Tipo = b(o + 1)
                z.TipoProg = b(o + 2)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The actions of one area in the new protocol (O_ACTION_STRUCT_AREA_B, 202 bytes): the area
    ''' index and the group, then the group's 20 actions (from group * 20 + 1) of ten bytes: defined,
    ''' type, week days, start and end month, start and end day, hour, minute, the type's parameter.
    ''' </summary>
    Public Sub ScriviAzioniAreaNP(ByVal Indice As Integer, ByVal Gruppo As Integer)
        Dim b(201) As Byte
        b(0) = Indice
        b(1) = Gruppo
        For Each z As CAzione In mAzioni
            Dim o As Integer = 2 + (z.Numero - 1 - Gruppo * 20) * 10
            If z.Area = Indice + 1 And o >= 2 And o + 9 <= 201 Then
                b(o) = IIf(z.Definita, 1, 0)
                b(o + 1) = z.Tipo
                b(o + 2) = z.Settimana
                b(o + 3) = z.MeseInizio
                b(o + 4) = z.MeseFine
                b(o + 5) = z.GiornoInizio
                b(o + 6) = z.GiornoFine
                b(o + 7) = z.OraAzione
                b(o + 8) = z.MinAzione
                b(o + 9) = z.ParAzione
            End If
        Next
        ScriviRichiesta(DRV_AZIONI_AREA_FILE, 139, b)
    End Sub

    ''' <summary>The actions of one area and group as ScriviAzioniAreaNP writes them; a date that the record leaves 0 is kept.</summary>
    Public Sub AggiornaAzioneDaCentraleNP()
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_AZIONI_AREA_FILE)
        If b Is Nothing OrElse b.Length < 202 Then Exit Sub
        For Each z As CAzione In mAzioni
            Dim o As Integer = 2 + (z.Numero - 1 - b(1) * 20) * 10
            If z.Area = b(0) + 1 And o >= 2 And o + 9 <= 201 Then
                z.Definita = b(o) <> 0
                z.Tipo = b(o + 1)
                z.Settimana = b(o + 2)
                If b(o + 3) > 0 And b(o + 5) > 0 Then
                    z.MeseInizio = b(o + 3)
                    z.GiornoInizio = b(o + 5)
                End If
                If b(o + 4) > 0 And b(o + 6) > 0 Then
                    z.MeseFine = b(o + 4)
                    z.GiornoFine = b(o + 6)
                End If
                z.OraAzione = b(o + 7)
                z.MinAzione = b(o + 8)
                z.ParAzione = b(o + 9)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Channel record: 187 bytes for a type 0 channel, 37 for the others; index, type, area,
    ''' present, name 4 (16).
    ''' </summary>
    Public Sub ScriviCanale(ByVal Indice As Integer)
        Dim n As CCanale = mCanali(Chiave("N", Indice + 1))
        Dim b(IIf(n.Tipo = 0, 186, 36)) As Byte
        b(0) = Indice
        b(1) = n.Tipo
        b(2) = n.Area
        b(3) = n.Presente
        PutTesto(b, 4, n.Nome, LEN_NOME)
        ScriviRichiesta(DRV_CANALE_FILE, IIf(n.Tipo = 0, 18, 17), b)
    End Sub

    Public Sub AggiornaCanaleDaCentrale()
        AggiornaCanaleDaCentraleNP()
    End Sub

    ''' <summary>
    ''' A channel from the panel, of the CT-BUS module at Indirizzo (the panel's own for any
    ''' other): as ScriviCanale writes it, an AD channel's two records as ScriviCanaleAD writes
    ''' them, whose second one brings its events, or another type's record as ScriviCanaleNP writes
    ''' it. True when its events are still to be read.
    ''' </summary>
    Public Function AggiornaCanaleDaCentraleNP(Optional ByVal Indirizzo As Integer = -1) As Boolean
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_CANALE_FILE)
        Dim i As Integer
        If b Is Nothing OrElse b.Length < 4 Then Return False
        If Not CanaliModulo(Indirizzo).Contains(Chiave("N", b(0) + 1)) Then Return False
        Dim n As CCanale = CanaliModulo(Indirizzo)(Chiave("N", b(0) + 1))
        If b.Length = 85 Then
            For i = 1 To 84
                n(i) = b(i)
            Next i
            Return False
        End If
        n.Tipo = b(1)
        n.Area = b(2)
        n.Presente = b(3)
        If b.Length = 164 Then
            n.SMS = GetTesto(b, 4, 160)
        ElseIf b.Length >= 20 AndAlso (b.Length <> 103 OrElse b(1) = 0) Then
            ' An AD record that tells another type holds no name of it (ScriviCanaleAD writes AD
            ' channels alone): that channel's name comes in its module's names table (4).
            n.Nome = Trim(GetTesto(b, 4, LEN_NOME))
        End If
        Return b.Length <> 103
    End Function

    ''' <summary>
    ''' A channel of the CT-BUS module at Indirizzo in the new protocol's two records of an AD
    ''' channel: O_CANALE_AD1 (103 bytes) starts as ScriviCanale's record (index, type, area,
    ''' present, name 4 (16)), O_CANALE_AD2 (Secondo; 85 bytes) is the index and its 84 event bytes.
    ''' </summary>
    Public Sub ScriviCanaleAD(ByVal Indirizzo As Integer, ByVal Indice As Integer, ByVal Secondo As Boolean)
        Dim n As CCanale = CanaliModulo(Indirizzo)(Chiave("N", Indice + 1))
        Dim b(IIf(Secondo, 84, 102)) As Byte
        Dim i As Integer
        b(0) = Indice
        If Secondo Then
            For i = 1 To 84
                b(i) = n(i)
            Next i
        Else
            b(1) = n.Tipo
            b(2) = n.Area
            b(3) = n.Presente
            PutTesto(b, 4, n.Nome, LEN_NOME)
        End If
        ScriviRichiesta(DRV_CANALE_FILE, IIf(Secondo, 130, 129), b)
    End Sub

    ''' <summary>
    ''' A channel of type 1 to 3 of the CT-BUS module at Indirizzo in its type's record of the new
    ''' protocol: index, type, area, present, and then a voice channel's (O_CANALE_STRUCT_B, 10
    ''' bytes) nothing, an SMS channel's (O_CANALE_SMS_STRUCT, 164) its text (160), a remote control
    ''' channel's (O_CANALE_TELE_STRUCT, 4) nothing.
    ''' </summary>
    Public Sub ScriviCanaleNP(ByVal Indirizzo As Integer, ByVal Indice As Integer)
        Dim n As CCanale = CanaliModulo(Indirizzo)(Chiave("N", Indice + 1))
        Dim b(Choose(n.Tipo, 9, 163, 3)) As Byte
        b(0) = Indice
        b(1) = n.Tipo
        b(2) = n.Area
        b(3) = n.Presente
        If n.Tipo = 2 Then PutTesto(b, 4, n.SMS, 160)
        ScriviRichiesta(DRV_CANALE_FILE, Choose(n.Tipo, 128, 131, 132), b)
    End Sub

    ''' <summary>
    ''' Connection record (35 bytes; a DEFENDER's O_RUBRICA_STRUCT_B, 36): index, defined, area,
    ''' phone number 3 (30), as AggiornaRubricaDaCentraleNP reads it; of the CT-BUS module at
    ''' Indirizzo, the panel's own for any other.
    ''' </summary>
    Public Sub ScriviConnessione(ByVal Indice As Integer, Optional ByVal Indirizzo As Integer = -1)
        Dim b(34) As Byte
        Dim r As CConnessione = ConnessioniModulo(Indirizzo)(Chiave("R", Indice + 1))
        b(0) = Indice
        b(1) = IIf(r.Definita, 1, 0)
        b(2) = r.Area
        PutTesto(b, 3, r.NumeroTelefonico, 30)
        ScriviRecord(DRV_CONN_FILE, 16, 127, 36, b)
    End Sub

    Public Sub AggiornaRubricaDaCentrale()
        AggiornaRubricaDaCentraleNP()
    End Sub

    ''' <summary>A connection from the panel, of the CT-BUS module at Indirizzo (the panel's own for any other).</summary>
    Public Sub AggiornaRubricaDaCentraleNP(Optional ByVal Indirizzo As Integer = -1)
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_CONN_FILE)
        If b Is Nothing OrElse b.Length < 33 Then Exit Sub
        If Not ConnessioniModulo(Indirizzo).Contains(Chiave("R", b(0) + 1)) Then Exit Sub
        Dim r As CConnessione = ConnessioniModulo(Indirizzo)(Chiave("R", b(0) + 1))
        r.Definita = b(1) <> 0
        r.Area = b(2)
        r.NumeroTelefonico = Trim(GetTesto(b, 3, 30))
    End Sub

    ''' <summary>
    ''' Dialler options (68 bytes; a DEFENDER's O_COMB_OPT_STRUCT_B, 58): prefix, receiving
    ''' centre, the eight connection bytes, the area options' low byte, as AggiornaDialler reads
    ''' them; of the CT-BUS module at Indirizzo, the panel's own for any other.
    ''' </summary>
    Public Sub ScriviDialler(Optional ByVal Indirizzo As Integer = -1)
        Dim d As CDialler = If(TypeOf GetMPE(Indirizzo) Is CCTBUS, CType(GetMPE(Indirizzo), CCTBUS).Dialler, mDialler)
        Dim b(67) As Byte
        Dim i As Integer
        b(0) = d.Prefisso
        b(1) = d.IndCentrale
        For i = 1 To 8
            b(1 + i) = d.Connessioni(i)
        Next i
        b(10) = d.OpzioniArea And &HFF
        ScriviRecord(DRV_DIALLER_FILE, 19, 133, 58, b)
    End Sub

    Private Sub AggiornaDialler(ByVal d As CDialler, ByVal NomeFileCompleto As String)
        Dim b() As Byte = LeggiRisposta(NomeFileCompleto)
        Dim i As Integer
        If b Is Nothing OrElse b.Length < 11 Or d Is Nothing Then Exit Sub
        d.Prefisso = b(0)
        d.IndCentrale = b(1)
        For i = 1 To 8
            d.Connessioni(i) = b(1 + i)
        Next i
        d.OpzioniArea = b(10)
    End Sub

    Public Sub AggiornaDiallerDaCentrale()
        AggiornaDialler(mDialler, NEW_DRV_PATH & DRV_DIALLER_FILE)
    End Sub

    ''' <summary>
    ''' The dialler of the CT-BUS module at this address, or the panel's own.
    ''' </summary>
    Public Sub AggiornaDiallerDaCentraleNP(ByVal Indirizzo As Integer)
        Dim m As CModuloEsterno = GetMPE(Indirizzo)
        If TypeOf m Is CCTBUS Then AggiornaDialler(CType(m, CCTBUS).Dialler, NEW_DRV_PATH & DRV_DIALLER_FILE) Else AggiornaDiallerDaCentrale()
    End Sub

    ''' <summary>
    ''' The area options of the dialler of the CT-BUS module at Indirizzo (the panel's own for any
    ''' other) in O_COMB_OPT_STRUCT_AREA (7 bytes): the area's index (0, the one the read asks),
    ''' then as 16-bit values the area options, the block time and the DTMF code, as
    ''' AggiornaDiallerAreaDaCentrale reads them.
    ''' </summary>
    Public Sub ScriviDiallerArea(ByVal Indirizzo As Integer)
        Dim d As CDialler = If(TypeOf GetMPE(Indirizzo) Is CCTBUS, CType(GetMPE(Indirizzo), CCTBUS).Dialler, mDialler)
        Dim b(6) As Byte
        PutShort(b, 1, d.OpzioniArea)
        PutShort(b, 3, d.TempoBlocco)
        PutShort(b, 5, d.CodiceDTMF)
        ScriviRichiesta(DRV_DIALLER_FILE, 134, b)
    End Sub

    ''' <summary>
    ''' The area options, block time and DTMF code of a dialler from its O_COMB_OPT_STRUCT_AREA
    ''' reply, as ScriviDiallerArea writes them.
    ''' </summary>
    Public Sub AggiornaDiallerAreaDaCentrale(ByVal Indirizzo As Integer)
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_DIALLER_FILE)
        If b Is Nothing OrElse b.Length < 7 Then Exit Sub
        Dim m As CModuloEsterno = GetMPE(Indirizzo)
        Dim d As CDialler = If(TypeOf m Is CCTBUS, CType(m, CCTBUS).Dialler, mDialler)
        d.OpzioniArea = Short_(b, 1)
        d.TempoBlocco = Short_(b, 3)
        d.CodiceDTMF = Short_(b, 5)
    End Sub

    ''' <summary>
    ''' A command to an area of the monitor (2 bytes): area index, command.
    ''' </summary>
    Public Sub ScriviComandoArea(ByVal Area As Byte, ByVal Comando As Byte)
        ScriviRichiesta(DRV_COM_AREA_FILE, 83, New Byte() {Area, Comando})
    End Sub

    ''' <summary>
    ''' Presence of the modules (9 bytes each file): one bit a module, for keypads, inserters, input,
    ''' output and audio modules.
    ''' </summary>
    Public Sub ScriviInfoModuli()
        ScriviRichiesta(DRV_KEYB_PRES_FILE, 12, BitmapPresenti(mTastiere))
        ScriviRichiesta(DRV_INS_PRES_FILE, 12, BitmapPresenti(mInseritori))
        ScriviRichiesta(DRV_IN_PRES_FILE, 12, BitmapPresenti(mModuliInput))
        ScriviRichiesta(DRV_OUT_PRES_FILE, 12, BitmapPresenti(mModuliOutput))
        ScriviRichiesta(DRV_ASC_PRES_FILE, 12, BitmapPresenti(mModuliAudio))
        ScriviRichiesta(DRV_ALI_PRES_FILE, 12, BitmapPresenti(New Collection))
        ScriviRichiesta(DRV_SIN_PRES_FILE, 12, BitmapPresenti(New Collection))
        ScriviRichiesta(DRV_INT_PRES_FILE, 12, BitmapPresenti(New Collection))
        ScriviRichiesta(DRV_GSM_PRES_FILE, 12, BitmapPresenti(New Collection))
        ScriviRichiesta(DRV_VIDEO_PRES_FILE, 12, BitmapPresenti(New Collection))
    End Sub

    Private Shared Function BitmapPresenti(ByVal col As Collection) As Byte()
        Dim b(8) As Byte
        Dim i As Integer = 0
        For Each o As Object In col
            If o.Presente And i < 72 Then b(i \ 8) = b(i \ 8) Or CByte(2 ^ (i Mod 8))
            i += 1
        Next
        Return b
    End Function

    Private Shared Sub LeggiPresenti(ByVal col As Collection, ByVal NomeFileCompleto As String)
        Dim b() As Byte = LeggiRisposta(NomeFileCompleto)
        Dim i As Integer = 0
        If b Is Nothing OrElse b.Length < 9 Then Exit Sub
        For Each o As Object In col
            If i < 72 Then o.Presente = (b(i \ 8) And CByte(2 ^ (i Mod 8))) <> 0
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Modules present of a family (9 bytes), as LeggiInfoModuliNP reads them: the family, then
    ''' type and version at each of the four addresses, 255 for none.
    ''' </summary>
    Public Sub ScriviInfoModuliNP(ByVal Family As Integer)
        Dim b(8) As Byte
        Dim Elenco As Collection = Choose(Family + 1, mTastiere, mInseritori, mModuliInput, mModuliOutput)
        b(0) = Family
        For i As Integer = 0 To 3
            b(1 + 2 * i) = IIf(i < Elenco.Count AndAlso Elenco(i + 1).Presente, 0, 255)
        Next i
        ScriviRichiesta(DRV_MOD_PRES_FILE, 12, b)
    End Sub

    Public Sub LeggiInfoModuli()
        LeggiPresenti(mTastiere, NEW_DRV_PATH & DRV_KEYB_PRES_FILE)
        LeggiPresenti(mInseritori, NEW_DRV_PATH & DRV_INS_PRES_FILE)
        LeggiPresenti(mModuliInput, NEW_DRV_PATH & DRV_IN_PRES_FILE)
        LeggiPresenti(mModuliOutput, NEW_DRV_PATH & DRV_OUT_PRES_FILE)
        LeggiPresenti(mModuliAudio, NEW_DRV_PATH & DRV_ASC_PRES_FILE)
    End Sub

    ''' <summary>
    ''' Modules present (the family, then one record of 2 bytes a module address: type, version):
    ''' family 0 the keypads, 1 the inserters, 2 the input and 3 the output modules, any other the
    ''' external modules, whose type this program may not know (noted in Rilevato_ModuloSconosciuto).
    ''' </summary>
    Public Sub LeggiInfoModuliNP(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Group As Integer)
        Dim b() As Byte = LeggiRisposta(filename)
        Dim i As Integer
        If b Is Nothing Then Exit Sub
        For i = 0 To (b.Length - 1) \ 2 - 1
            If Family <= 3 Then
                Dim Elenco As Collection = Choose(Family + 1, mTastiere, mInseritori, mModuliInput, mModuliOutput)
                If i < Elenco.Count Then Elenco(i + 1).Presente = b(1 + 2 * i) <> 255
                Continue For
            End If
            Dim m As CModuloEsterno = GetMPE(i)
            If m IsNot Nothing Then
                m.Presente = b(1 + 2 * i) <> 255
                If m.Presente Then
                    If b(1 + 2 * i) > 4 Then mRilevatoModuloSconosciuto = True
                    m.Versione = b(2 + 2 * i)
                End If
            End If
        Next i
    End Sub

    Public Function AggiornaModProDaCentrale(ByRef filename As String, ByVal Indirizzo As Integer) As Byte
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing OrElse b.Length < 2 Then Return 255
        Dim m As CModuloEsterno = GetMPE(Indirizzo)
        If m IsNot Nothing Then
            m.Presente = b(0) <> 255
            m.Versione = b(1)
        End If
        Return b(0)
    End Function

    ''' <summary>
    ''' The network settings of the LAN module at Indirizzo (21 bytes): its number, DHCP (2 bytes),
    ''' address, net mask, gateway and DNS (4 bytes each), port (2 bytes, low byte first).
    ''' </summary>
    Public Sub ScriviConfModLAN(ByVal Indirizzo As Integer)
        Dim m As CModuloLAN = GetMPE(Indirizzo)
        Dim b(20) As Byte
        b(0) = m.Numero
        b(1) = IIf(m.DHCPEnabled, 1, 0)
        m.IPaddress.CopyTo(b, 3)
        m.netMask.CopyTo(b, 7)
        m.gateWay.CopyTo(b, 11)
        m.dns.CopyTo(b, 15)
        BitConverter.GetBytes(m.appPort).CopyTo(b, 19)
        ScriviRichiesta(DRV_MOD_EST_FILE, 143, b)
    End Sub

    ''' <summary>The network settings of the LAN module at Indirizzo from the reply, as ScriviConfModLAN writes them.</summary>
    Public Sub LeggiConfModLAN(ByVal Indirizzo As Integer)
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_MOD_EST_FILE)
        Dim m As CModuloEsterno = GetMPE(Indirizzo)
        If b Is Nothing OrElse b.Length < 21 OrElse Not TypeOf m Is CModuloLAN Then Exit Sub
        With CType(m, CModuloLAN)
            .DHCPEnabled = Short_(b, 1) <> 0
            Array.Copy(b, 3, .IPaddress, 0, 4)
            Array.Copy(b, 7, .netMask, 0, 4)
            Array.Copy(b, 11, .gateWay, 0, 4)
            Array.Copy(b, 15, .dns, 0, 4)
            .appPort = BitConverter.ToUInt16(b, 19)
            .updateIP()
        End With
    End Sub

    ''' <summary>
    ''' Firmware version (2 bytes: major, minor).
    ''' </summary>
    Public Sub LeggiVersioneFirmware()
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_VERSION_FILE)
        If b Is Nothing OrElse b.Length < 2 Then Exit Sub
        mFirmWare = b(0) & "." & b(1)
    End Sub

    ''' <summary>
    ''' Firmware version of the new protocol (8 bytes of text).
    ''' </summary>
    Public Function LeggiVersioneFirmwareNP(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing OrElse b.Length < 8 Then Return False
        mFirmWare = Trim(GetTesto(b, 0, 8))
        Return True
    End Function

    ''' <summary>
    ''' Model and options of the panel (7 bytes): model, RTC board, options, sounds (2).
    ''' </summary>
    Public Function AggiornaCentrale(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing OrElse b.Length < 5 Then Return False
        mModello = b(0)
        mSchedaRTC = b(1)
        mOpzioni = b(2)
        mSuoni = Short_(b, 3)
        Return True
    End Function

    Public Sub LeggiCRC(ByRef CRC() As Byte)
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_CRC_FILE)
        If b Is Nothing Then Exit Sub
        If CRC Is Nothing OrElse CRC.Length < LEN_CRC Then ReDim CRC(LEN_CRC - 1)
        Array.Copy(b, CRC, Math.Min(b.Length, LEN_CRC))
    End Sub

    ''' <summary>
    ''' The CRC of the new protocol, widened to the 106 bytes the callers copy.
    ''' </summary>
    Public Function LeggiCRC_B(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Group As Integer) As Byte()
        Dim CRC(LEN_CRC - 1) As Byte
        Dim b() As Byte = LeggiRisposta(filename)
        If b IsNot Nothing Then Array.Copy(b, CRC, Math.Min(b.Length, LEN_CRC))
        Return CRC
    End Function

    Public Function LeggiCRCModuloMPE() As Byte()
        Return LeggiCRC_B(NEW_DRV_PATH & DRV_CRC_FILE, 0, 0, 0)
    End Function

    ''' <summary>
    ''' The name tables (1025 bytes): the table number, then 64 names of 16 characters. Table 0
    ''' lines, 1 outputs, 2 partitions, 3 input modules, 4 connections, 5 keypads, 6 users.
    ''' </summary>
    Public Sub ScriviNomi(ByVal Tabella As Integer)
        Dim b(1024) As Byte
        Dim i As Integer = 0
        b(0) = Tabella
        For Each o As Object In TabellaNomi(Tabella)
            If i < N_NOMI_TABELLA Then PutTesto(b, 1 + i * LEN_NOME, o.Nome, LEN_NOME)
            i += 1
        Next
        ScriviRichiesta(FileNomi(Tabella), 10, b)
    End Sub

    Private Function TabellaNomi(ByVal Tabella As Integer) As Collection
        Select Case Tabella
            Case 0 : Return mLinee
            Case 1 : Return mUscite
            Case 2 : Return mPartizioni
            Case 3 : Return mModuliInput
            Case 4 : Return mConnessioni
            Case 5 : Return mTastiere
            Case Else : Return mUtenti
        End Select
    End Function

    ''' <summary>
    ''' The elements of a short name table (Tipi_nomi): keypads, input and output modules, external
    ''' modules, the actions (area 1's, then area 2's ...), the channels and connections of the CT-BUS
    ''' module at Indirizzo; the rest as TabellaNomi.
    ''' </summary>
    Private Function TabellaNomiShort(ByVal Tabella As Integer, ByVal Indirizzo As Integer) As Collection
        Select Case Tabella
            Case Tipi_nomi.Canali : Return CanaliModulo(Indirizzo)
            Case Tipi_nomi.Connessioni : Return ConnessioniModulo(Indirizzo)
            Case Tipi_nomi.Tastiere : Return mTastiere
            Case Tipi_nomi.Mod_Ingresso : Return mModuliInput
            Case Tipi_nomi.Mod_Uscita : Return mModuliOutput
            Case Tipi_nomi.MPE : Return mModuliEsterni
            Case Tipi_nomi.Azioni : Return mAzioni
            Case Else : Return TabellaNomi(Tabella)
        End Select
    End Function

    Private Shared Function FileNomi(ByVal Tabella As Integer) As String
        Select Case Tabella
            Case 0 : Return DRV_NOMI_LINEE_FILE
            Case 1 : Return DRV_NOMI_UAT_FILE
            Case 2 : Return DRV_NOMI_PARCA_FILE
            Case 3 : Return DRV_NOMI_COMODIN_FILE
            Case 4 : Return DRV_NOMI_CONN_FILE
            Case 5 : Return DRV_NOMI_ALTRO_FILE
            Case Else : Return DRV_NOMI_GENUSR_FILE
        End Select
    End Function

    Private Sub LeggiTabellaNomi(ByVal NomeFileCompleto As String, ByVal Primo As Integer)
        Dim b() As Byte = LeggiRisposta(NomeFileCompleto)
        Dim i As Integer = 0
        If b Is Nothing OrElse b.Length < 1 Then Exit Sub
        For Each o As Object In TabellaNomi(b(0))
            If i >= Primo Then
                Dim off As Integer = 1 + (i - Primo) * LEN_NOME
                If off + LEN_NOME > b.Length Then Exit For
                o.Nome = Trim(GetTesto(b, off, LEN_NOME))
            End If
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Reads every name table the driver has left.
    ''' </summary>
    Public Sub LeggiNomi(ByRef CRC() As Byte)
        Dim i As Integer
        For i = 0 To 6
            LeggiTabellaNomi(NEW_DRV_PATH & FileNomi(i), 0)
        Next i
    End Sub

    ''' <summary>
    ''' A short name table of the new protocol (130 bytes): the table number, the group, then the
    ''' 8 names from group * 8; of the CT-BUS module at Indirizzo for its channels and connections.
    ''' </summary>
    Public Function LeggiNomiShort(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Group As Integer, Optional ByVal Indirizzo As Integer = -1) As Boolean
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing OrElse b.Length < 2 Then Return False
        Dim i As Integer = 0
        For Each o As Object In TabellaNomiShort(b(0), Indirizzo)
            Dim off As Integer = 2 + (i - b(1) * 8) * LEN_NOME
            If i >= b(1) * 8 AndAlso off + LEN_NOME <= b.Length Then o.Nome = Trim(GetTesto(b, off, LEN_NOME))
            i += 1
        Next
        Return True
    End Function

    ''' <summary>
    ''' The short name table that LeggiNomiShort reads, for the send: the table number, the group,
    ''' then the 8 names from group * 8.
    ''' </summary>
    Public Sub ScriviNomiShort(ByVal Tabella As Integer, ByVal Gruppo As Integer, Optional ByVal Indirizzo As Integer = -1)
        Dim b(129) As Byte
        Dim i As Integer = 0
        b(0) = Tabella
        b(1) = Gruppo
        For Each o As Object In TabellaNomiShort(Tabella, Indirizzo)
            If i >= Gruppo * 8 And i < Gruppo * 8 + 8 Then PutTesto(b, 2 + (i - Gruppo * 8) * LEN_NOME, o.Nome, LEN_NOME)
            i += 1
        Next
        ScriviRichiesta(DRV_NOMI_LINEE_FILE, 11, b)
    End Sub

    ''' <summary>
    ''' Tags (640 bytes): ten bytes a tag, the code (4, as the tag's record holds it) and the user.
    ''' </summary>
    Public Sub ScriviTags()
        Dim b(639) As Byte
        For Each e As CTags In mTags
            Dim o As Integer = (e.Numero - 1) * 10
            If o >= 0 And o + 9 <= 639 Then
                PutTesto(b, o, e.Codice, 4)
                b(o + 9) = e.Utente
            End If
        Next
        ScriviRichiesta(DRV_TAGS_FILE, 31, b)
    End Sub

    Public Sub LeggiTags()
        Dim b() As Byte = LeggiRisposta(NEW_DRV_PATH & DRV_TAGS_FILE)
        If b Is Nothing Then Exit Sub
        For Each e As CTags In mTags
            Dim o As Integer = (e.Numero - 1) * 10
            If o >= 0 And o + 9 <= UBound(b) Then
                e.Codice = GetTesto(b, o, 4)
                e.Utente = b(o + 9)
            End If
        Next
    End Sub

    Public Sub LeggiTagsNP()
        LeggiTags()
    End Sub

    ''' <summary>
    ''' Serial numbers of the modules: four bytes each.
    ''' </summary>
    Public Sub ScriviSerialsMod()
        Dim b(Math.Max(mSerials.Count * 4, 1) - 1) As Byte
        For Each q As CSerials In mSerials
            Dim o As Integer = (q.Numero - 1) * 4
            If o >= 0 And o + 3 <= UBound(b) Then
                b(o) = q.Byte1
                b(o + 1) = q.Byte2
                b(o + 2) = q.Byte3
                b(o + 3) = q.Byte4
            End If
        Next
        ScriviRichiesta(DRV_SERIALS_FILE, 112, b)
    End Sub

    Public Sub LeggiSerialsMod()
        LeggiSerialsModNP(NEW_DRV_PATH & DRV_SERIALS_FILE, 0, 0, 0)
    End Sub

    Public Function LeggiSerialsModNP(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Group As Integer) As Boolean
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing Then Return False
        For Each q As CSerials In mSerials
            Dim o As Integer = (q.Numero - 1) * 4
            If o >= 0 And o + 3 <= UBound(b) Then
                q.Byte1 = b(o)
                q.Byte2 = b(o + 1)
                q.Byte3 = b(o + 2)
                q.Byte4 = b(o + 3)
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' The four serial bytes of a module (serial Numero + 1).
    ''' </summary>
    Public Function GetSerial(ByVal Family As Integer, ByVal Numero As Integer) As Byte()
        Dim Seriale(3) As Byte
        If mSerials.Contains(Chiave("Q", Numero + 1)) Then
            Dim q As CSerials = mSerials(Chiave("Q", Numero + 1))
            Seriale = New Byte() {q.Byte1, q.Byte2, q.Byte3, q.Byte4}
        End If
        Return Seriale
    End Function

    ''' <summary>
    ''' Event Gruppo of an output (Family 0), a keypad's LED (1: an output after NMAX_USCITE) or a
    ''' channel of the module at Indirizzo (2), as the driver reads it (L_EVENTI_STRUCT, 6 bytes):
    ''' the request's family, number and group, the event's two characters (code, item) and 1 when
    ''' more events follow. Group 0 empties the element's events first; code 0 is no event.
    ''' </summary>
    Public Function LeggiEventiNP(ByRef filename As String, ByVal Indice As Integer, ByVal Family As Integer, ByVal Gruppo As Integer, ByVal Indirizzo As Integer) As Boolean
        Dim b() As Byte = LeggiRisposta(filename)
        If b Is Nothing OrElse b.Length < 6 Then Return False
        Dim Evento As String = Chr(b(3)) & Chr(b(4))
        If Family = 2 Then
            Dim n As CCanale = CanaliModulo(Indirizzo)("N" & (Indice + 1).ToString("00"))
            If Gruppo = 0 Then Do While n(1) > 0 : n.LetEventiCanale(n.GetEventiCanale(0), False) : Loop
            If b(3) <> 0 Then n.LetEventiCanale(Evento, True, b(5))
        Else
            Dim u As CUscita = mUscite(Chiave("U", Indice + 1 + IIf(Family = 1, NMAX_USCITE, 0)))
            If Gruppo = 0 Then Do While u(0) > 0 : u.LetEventiUscita(u.GetEventiUscita(0), False) : Loop
            If b(3) <> 0 Then u.LetEventiUscita(Evento, True, b(5))
        End If
        Return True
    End Function

    ''' <summary>
    ''' Event Gruppo of output Indice as LeggiEventiNP reads it: none past the output's last.
    ''' </summary>
    Public Sub ScriviEventiUscita(ByVal Indice As Integer, ByVal Gruppo As Integer)
        Dim b(5) As Byte
        Dim u As CUscita = mUscite(Chiave("U", Indice + 1))
        b(1) = Indice
        b(2) = Gruppo
        If Gruppo < u(0) Then
            Dim Evento As String = u.GetEventiUscita(Gruppo) & Chr(0) & Chr(0)
            b(3) = Asc(Evento(0))
            b(4) = Asc(Evento(1))
            b(5) = IIf(Gruppo < u(0) - 1, 1, 0)
        End If
        ScriviRichiesta(DRV_AZIONE_FILE, 119, b)
    End Sub

#End Region

End Class
