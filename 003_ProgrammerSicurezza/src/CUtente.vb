Option Strict Off
Option Explicit On

''' <summary>
''' One user code of the panel (keys "XU01".."XUnn", "XM1".."XM8", "XTI", "XTA"). Numero runs from
''' 1 to NMAX_UTENTI for the ordinary users; NMAX_UTENTI + 1 to + 8 are the masters, + 9 is XTI and
''' + 10 is XTA.
''' </summary>
Friend Class CUtente

    ''' <summary>
    ''' Number of slots kept for each partition list, and for the outputs a user may drive. Slots are
    ''' 1-based for the callers and hold the zero-based element number, 255 for an empty slot.
    ''' </summary>
    Private Const N_SLOT_PART As Integer = 24
    ''' <summary>
    ''' Number of outputs a user may drive. Both slot counts size the fixed arrays of the record and
    ''' every FixedBytes call made on those arrays, so changing either one changes the 215-byte
    ''' layout checked in the constructor.
    ''' </summary>
    Private Const N_SLOT_USCITE As Integer = 16
    ''' <summary>
    ''' Length of a user code in bytes. FixedBytes pads a shorter code with 255 and cuts a longer
    ''' one.
    ''' </summary>
    Private Const L_CODICE As Integer = 7

    ''' <summary>
    ''' The record in the plant file, packed: 1 + 2 + 25 + 25 + 7 + 1 + 2 + 1 + 1 + 1 + 1 + 1 + 2
    ''' + 6 + 4 + 2 + 2 + 2 + 3 + 2 + 4 * 24 + 16 + 12 = 215 bytes. A new field takes its bytes out
    ''' of Void.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkUtente
        ''' <summary>
        ''' VBFixedArray takes the upper bound, so 0 here gives one element and 24 below gives 25;
        ''' SizeConst gives the same counts for marshaling. This single byte becomes the first
        ''' character of every key built by Chiave.
        ''' </summary>
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        ''' <summary>
        ''' Two bytes in the file. After Carica, Chiave and SetToBeSent pick their ranges from this
        ''' value.
        ''' </summary>
        Public Numero As Short
        <VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte
        <VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25)> Public Descrizione() As Byte
        ''' <summary>
        ''' Seven bytes of code as typed. Unused positions are padded with 255 here, not with 0 as
        ''' in the name fields.
        ''' </summary>
        <VBFixedArray(L_CODICE - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=L_CODICE)> Public Codice() As Byte
        Public Tipo As Byte
        ''' <summary>
        ''' A Short in the file and a Boolean in memory; the two init methods convert between the
        ''' forms.
        ''' </summary>
        Public Attivo As Short
        Public Abilitato As Byte
        Public Area As Byte
        Public MaskAttivazioni As Byte
        Public MaskDisattivazioni As Byte
        Public ResettaEventi As Byte
        Public AbiSet As Short
        'opzioni
        Public Festivi As Byte
        Public Validita As Byte
        Public Scadenza As Byte
        Public Ritardare As Byte
        Public UsciteManuali As Byte
        Public AscoltoRemoto As Byte
        'validità oraria e scadenza
        Public OraInizio As Byte
        Public MinutiInizio As Byte
        Public OraFine As Byte
        Public MinutiFine As Byte
        Public GiornoScadenza As Byte
        Public MeseScadenza As Byte
        Public GiornoScadenzaInizio As Byte
        Public MeseScadenzaInizio As Byte
        ''' <summary>
        ''' Two bytes, so a full year fits; CreaDBReport prints it unpadded after day and month.
        ''' </summary>
        Public AnnoScadenza As Short
        Public NAttParziali As Byte
        Public NAttParzialiDTMF As Byte
        Public NUsciteRem As Byte
        ''' <summary>
        ''' The send flag is part of the file record, so a user saved before being sent is still
        ''' marked after Carica. SaveXml and Esporta leave it out.
        ''' </summary>
        Public ToBeSend As Short
        ''' <summary>
        ''' Each list has one byte per slot, in slot order; the four partition lists and the outputs
        ''' take 4 * 24 + 16 = 112 bytes of the record.
        ''' </summary>
        <VBFixedArray(N_SLOT_PART - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=N_SLOT_PART)> Public Partizioni() As Byte
        <VBFixedArray(N_SLOT_PART - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=N_SLOT_PART)> Public PartizioniDisinseribili() As Byte
        <VBFixedArray(N_SLOT_PART - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=N_SLOT_PART)> Public OrdinePartizioni() As Byte
        <VBFixedArray(N_SLOT_PART - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=N_SLOT_PART)> Public PartizioneIngombro() As Byte
        <VBFixedArray(N_SLOT_USCITE - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=N_SLOT_USCITE)> Public UsciteControllabili() As Byte
        ''' <summary>
        ''' Spare bytes at the end of the record; init fills them with zeros.
        ''' </summary>
        <VBFixedArray(11), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=12)> Public Void() As Byte

        ''' <summary>
        ''' Builds the file record from the in-memory form. Strings are cut or zero-padded to their
        ''' field size, so a Nome longer than 25 bytes once converted keeps only its first 25.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkUtenteVO)
            IDChar = FixedBytes(StringToBytesArray(valueObject.IDChar), 1, 0)
            Nome = FixedBytes(StringToBytesArray(valueObject.Nome), 25, 0)
            Descrizione = FixedBytes(StringToBytesArray(valueObject.Descrizione), 25, 0)
            ' The code is padded with 255 instead, so an unset position does not read as a digit
            ' 0.
            Codice = FixedBytes(valueObject.Codice, L_CODICE, &HFF)
            Numero = valueObject.Numero
            Tipo = valueObject.Tipo
            Attivo = BooleanToUInt16(valueObject.Attivo)
            Abilitato = valueObject.Abilitato
            Area = valueObject.Area
            MaskAttivazioni = valueObject.MaskAttivazioni
            MaskDisattivazioni = valueObject.MaskDisattivazioni
            ResettaEventi = valueObject.ResettaEventi
            AbiSet = valueObject.AbiSet
            Festivi = valueObject.Festivi
            Validita = valueObject.Validita
            Scadenza = valueObject.Scadenza
            Ritardare = valueObject.Ritardare
            UsciteManuali = valueObject.UsciteManuali
            AscoltoRemoto = valueObject.AscoltoRemoto
            OraInizio = valueObject.OraInizio
            MinutiInizio = valueObject.MinutiInizio
            OraFine = valueObject.OraFine
            MinutiFine = valueObject.MinutiFine
            GiornoScadenza = valueObject.GiornoScadenza
            MeseScadenza = valueObject.MeseScadenza
            GiornoScadenzaInizio = valueObject.GiornoScadenzaInizio
            MeseScadenzaInizio = valueObject.MeseScadenzaInizio
            AnnoScadenza = valueObject.AnnoScadenza
            NAttParziali = valueObject.NAttParziali
            NAttParzialiDTMF = valueObject.NAttParzialiDTMF
            NUsciteRem = valueObject.NUsciteRem
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
            ' The VO arrays are copied, so rk never shares an array with mUtente. Every assignment
            ' to those arrays in this class goes through FixedBytes or writes in place, so the
            ' copies already have the 24 or 16 bytes the layout declares.
            Partizioni = valueObject.Partizioni.Clone
            PartizioniDisinseribili = valueObject.PartizioniDisinseribili.Clone
            OrdinePartizioni = valueObject.OrdinePartizioni.Clone
            PartizioneIngombro = valueObject.PartizioneIngombro.Clone
            UsciteControllabili = valueObject.UsciteControllabili.Clone
            ' Allocates the 12 spare bytes, all zero, so they are written as zeros by FilePut.
            ReDim Void(11)
        End Sub
    End Structure

    ''' <summary>
    ''' The in-memory form of the record: strings and Booleans in place of byte arrays and Short
    ''' flags. It is held in a field, so init and LoadFromXml change it in place.
    ''' </summary>
    Private Structure rkUtenteVO
        Dim IDChar As String
        Dim Numero As Short
        Dim Nome As String
        Dim Descrizione As String
        ''' <summary>
        ''' The code as typed, seven bytes with 255 for unused positions; the Codice getter hands
        ''' out a copy of it.
        ''' </summary>
        Dim Codice() As Byte
        Dim Tipo As Byte
        ''' <summary>
        ''' True when the user is active; it becomes a Short only in the file record.
        ''' </summary>
        Dim Attivo As Boolean
        Dim Abilitato As Byte
        Dim Area As Byte
        Dim MaskAttivazioni As Byte
        Dim MaskDisattivazioni As Byte
        Dim ResettaEventi As Byte
        Dim AbiSet As Short
        Dim Festivi As Byte
        Dim Validita As Byte
        Dim Scadenza As Byte
        Dim Ritardare As Byte
        Dim UsciteManuali As Byte
        Dim AscoltoRemoto As Byte
        Dim OraInizio As Byte
        Dim MinutiInizio As Byte
        Dim OraFine As Byte
        Dim MinutiFine As Byte
        Dim GiornoScadenza As Byte
        Dim MeseScadenza As Byte
        Dim GiornoScadenzaInizio As Byte
        Dim MeseScadenzaInizio As Byte
        Dim AnnoScadenza As Short
        Dim NAttParziali As Byte
        Dim NAttParzialiDTMF As Byte
        Dim NUsciteRem As Byte
        ''' <summary>
        ''' Not written by SaveXml or Esporta, so it survives only in memory and in the file record.
        ''' </summary>
        Dim ToBeSend As Boolean
        ''' <summary>
        ''' Each slot array holds zero-based element numbers, 255 for an empty slot, and is sized 24
        ''' or 16 by Initialize, init or LoadFromXml.
        ''' </summary>
        Dim Partizioni() As Byte
        Dim PartizioniDisinseribili() As Byte
        Dim OrdinePartizioni() As Byte
        Dim PartizioneIngombro() As Byte
        Dim UsciteControllabili() As Byte

        ''' <summary>
        ''' Every slot starts empty (255) and the code starts as seven 255 bytes, no code.
        ''' </summary>
        Public Sub Initialize()
            ' FixedBytes with Nothing returns an array made only of the fill byte. Scalar fields
            ' are not touched here and keep the default values of the structure.
            Codice = FixedBytes(Nothing, L_CODICE, &HFF)
            Partizioni = FixedBytes(Nothing, N_SLOT_PART, &HFF)
            PartizioniDisinseribili = FixedBytes(Nothing, N_SLOT_PART, &HFF)
            OrdinePartizioni = FixedBytes(Nothing, N_SLOT_PART, &HFF)
            PartizioneIngombro = FixedBytes(Nothing, N_SLOT_PART, &HFF)
            UsciteControllabili = FixedBytes(Nothing, N_SLOT_USCITE, &HFF)
        End Sub

        ''' <summary>
        ''' Converts a record read from the file back into the in-memory form. FixedBytes is applied
        ''' to every array, so the in-memory arrays keep their exact sizes even when a record array
        ''' is shorter or Nothing.
        ''' </summary>
        Public Sub init(ByVal record As rkUtente)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            Codice = FixedBytes(record.Codice, L_CODICE, &HFF)
            Numero = record.Numero
            Tipo = record.Tipo
            Attivo = UInt16ToBoolean(record.Attivo)
            Abilitato = record.Abilitato
            Area = record.Area
            MaskAttivazioni = record.MaskAttivazioni
            MaskDisattivazioni = record.MaskDisattivazioni
            ResettaEventi = record.ResettaEventi
            AbiSet = record.AbiSet
            Festivi = record.Festivi
            Validita = record.Validita
            Scadenza = record.Scadenza
            Ritardare = record.Ritardare
            UsciteManuali = record.UsciteManuali
            AscoltoRemoto = record.AscoltoRemoto
            OraInizio = record.OraInizio
            MinutiInizio = record.MinutiInizio
            OraFine = record.OraFine
            MinutiFine = record.MinutiFine
            GiornoScadenza = record.GiornoScadenza
            MeseScadenza = record.MeseScadenza
            GiornoScadenzaInizio = record.GiornoScadenzaInizio
            MeseScadenzaInizio = record.MeseScadenzaInizio
            AnnoScadenza = record.AnnoScadenza
            NAttParziali = record.NAttParziali
            NAttParzialiDTMF = record.NAttParzialiDTMF
            NUsciteRem = record.NUsciteRem
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
            Partizioni = FixedBytes(record.Partizioni, N_SLOT_PART, &HFF)
            PartizioniDisinseribili = FixedBytes(record.PartizioniDisinseribili, N_SLOT_PART, &HFF)
            OrdinePartizioni = FixedBytes(record.OrdinePartizioni, N_SLOT_PART, &HFF)
            PartizioneIngombro = FixedBytes(record.PartizioneIngombro, N_SLOT_PART, &HFF)
            UsciteControllabili = FixedBytes(record.UsciteControllabili, N_SLOT_USCITE, &HFF)
        End Sub

        ''' <summary>
        ''' Appends one UTENTE element with a child per field; arrays are written as their bytes
        ''' separated by commas. The code is not written.
        ''' </summary>
        Public Sub SaveXml(ByVal xparent As System.Xml.XmlNode)
            ' Salva passes Nothing when neither XNode nor its own argument is set; in that case no
            ' XML is written.
            If xparent Is Nothing Then Exit Sub
            ' The element is created from the document that owns the parent, so it can be appended
            ' there.
            Dim xmod As System.Xml.XmlNode = xparent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "UTENTE", "")
            xparent.AppendChild(xmod)
            ' ToBeSend, like the code, gets no element; a user restored from XML keeps the send
            ' flag it already had in memory.
            AddXml(xmod, "IDChar", IDChar)
            AddXml(xmod, "Numero", Numero)
            AddXml(xmod, "Nome", Nome)
            AddXml(xmod, "Descrizione", Descrizione)
            AddXml(xmod, "Tipo", Tipo)
            ' CStr writes a Boolean as "True" or "False", which CBool in LoadFromXml reads back.
            AddXml(xmod, "Attivo", Attivo)
            AddXml(xmod, "Abilitato", Abilitato)
            AddXml(xmod, "Area", Area)
            AddXml(xmod, "MaskAttivazioni", MaskAttivazioni)
            AddXml(xmod, "MaskDisattivazioni", MaskDisattivazioni)
            AddXml(xmod, "ResettaEventi", ResettaEventi)
            AddXml(xmod, "AbiSet", AbiSet)
            AddXml(xmod, "Festivi", Festivi)
            AddXml(xmod, "Validita", Validita)
            AddXml(xmod, "Scadenza", Scadenza)
            AddXml(xmod, "Ritardare", Ritardare)
            AddXml(xmod, "UsciteManuali", UsciteManuali)
            AddXml(xmod, "AscoltoRemoto", AscoltoRemoto)
            AddXml(xmod, "OraInizio", OraInizio)
            AddXml(xmod, "MinutiInizio", MinutiInizio)
            AddXml(xmod, "OraFine", OraFine)
            AddXml(xmod, "MinutiFine", MinutiFine)
            AddXml(xmod, "GiornoScadenza", GiornoScadenza)
            AddXml(xmod, "MeseScadenza", MeseScadenza)
            AddXml(xmod, "GiornoScadenzaInizio", GiornoScadenzaInizio)
            AddXml(xmod, "MeseScadenzaInizio", MeseScadenzaInizio)
            AddXml(xmod, "AnnoScadenza", AnnoScadenza)
            AddXml(xmod, "NAttParziali", NAttParziali)
            AddXml(xmod, "NAttParzialiDTMF", NAttParzialiDTMF)
            AddXml(xmod, "NUsciteRem", NUsciteRem)
            ' ByteList writes all 24 slots, empty ones included, so an unused list is 255 repeated
            ' 24 times with commas between.
            AddXml(xmod, "Partizioni", ByteList(Partizioni))
            AddXml(xmod, "PartizioniDisinseribili", ByteList(PartizioniDisinseribili))
            AddXml(xmod, "OrdinePartizioni", ByteList(OrdinePartizioni))
            AddXml(xmod, "PartizioneIngombro", ByteList(PartizioneIngombro))
            AddXml(xmod, "UsciteControllabili", ByteList(UsciteControllabili))
        End Sub

        ''' <summary>
        ''' Reads an UTENTE element as SaveXml writes it (no code: it keeps none). Elements not
        ''' listed are ignored and missing ones keep their values; a value that does not convert
        ''' returns False, with the fields read before it changed.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
            Try
                ' A Nothing root throws on ChildNodes. The Catch below handles it, so the result
                ' is False and nothing is changed.
                For Each x As System.Xml.XmlNode In root.ChildNodes
                    Dim v As String = x.InnerText
                    ' Names are matched exactly, case included. Text nodes, comment nodes and
                    ' unknown elements match no case and are skipped.
                    Select Case x.Name
                        Case "IDChar" : IDChar = v
                        ' CShort and CByte throw on text that is not a number or is out of range,
                        ' for example "300" for a Byte field. The throw ends the loop through the
                        ' Catch.
                        Case "Numero" : Numero = CShort(v)
                        Case "Nome" : Nome = v
                        Case "Descrizione" : Descrizione = v
                        Case "Tipo" : Tipo = CByte(v)
                        ' CBool reads "True" and "False" as SaveXml writes them. It also accepts
                        ' numeric text, where any non-zero number gives True.
                        Case "Attivo" : Attivo = CBool(v)
                        Case "Abilitato" : Abilitato = CByte(v)
                        Case "Area" : Area = CByte(v)
                        Case "MaskAttivazioni" : MaskAttivazioni = CByte(v)
                        Case "MaskDisattivazioni" : MaskDisattivazioni = CByte(v)
                        Case "ResettaEventi" : ResettaEventi = CByte(v)
                        Case "AbiSet" : AbiSet = CShort(v)
                        Case "Festivi" : Festivi = CByte(v)
                        Case "Validita" : Validita = CByte(v)
                        Case "Scadenza" : Scadenza = CByte(v)
                        Case "Ritardare" : Ritardare = CByte(v)
                        Case "UsciteManuali" : UsciteManuali = CByte(v)
                        Case "AscoltoRemoto" : AscoltoRemoto = CByte(v)
                        Case "OraInizio" : OraInizio = CByte(v)
                        Case "MinutiInizio" : MinutiInizio = CByte(v)
                        Case "OraFine" : OraFine = CByte(v)
                        Case "MinutiFine" : MinutiFine = CByte(v)
                        Case "GiornoScadenza" : GiornoScadenza = CByte(v)
                        Case "MeseScadenza" : MeseScadenza = CByte(v)
                        Case "GiornoScadenzaInizio" : GiornoScadenzaInizio = CByte(v)
                        Case "MeseScadenzaInizio" : MeseScadenzaInizio = CByte(v)
                        Case "AnnoScadenza" : AnnoScadenza = CShort(v)
                        Case "NAttParziali" : NAttParziali = CByte(v)
                        Case "NAttParzialiDTMF" : NAttParzialiDTMF = CByte(v)
                        Case "NUsciteRem" : NUsciteRem = CByte(v)
                        ' An empty element gives Nothing from ListBytes, so all 24 slots become
                        ' 255. A list of 30 values keeps its first 24, and a list of 3 values is
                        ' padded to 24 with 255.
                        Case "Partizioni" : Partizioni = FixedBytes(ListBytes(v), N_SLOT_PART, &HFF)
                        Case "PartizioniDisinseribili" : PartizioniDisinseribili = FixedBytes(ListBytes(v), N_SLOT_PART, &HFF)
                        Case "OrdinePartizioni" : OrdinePartizioni = FixedBytes(ListBytes(v), N_SLOT_PART, &HFF)
                        Case "PartizioneIngombro" : PartizioneIngombro = FixedBytes(ListBytes(v), N_SLOT_PART, &HFF)
                        Case "UsciteControllabili" : UsciteControllabili = FixedBytes(ListBytes(v), N_SLOT_USCITE, &HFF)
                    End Select
                Next
                ' Reached only when every child converted.
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Structure

    ''' <summary>
    ''' Inside Salva a parameter of the same name hides this field, so Salva reaches the field
    ''' through the XNode property.
    ''' </summary>
    Private xmlParentNode As System.Xml.XmlNode
    ''' <summary>
    ''' The panel that owns the user, possibly Nothing. SetToBeSent and the Nome setter check it
    ''' before each call into it.
    ''' </summary>
    Private mParent As CCentrale
    ''' <summary>
    ''' A structure held by value. Calling Initialize, init or LoadFromXml on this field changes it
    ''' in place. rk.init(mUtente) in Salva receives a copy whose arrays are still the same objects,
    ''' which is why rkUtente.init clones them.
    ''' </summary>
    Private mUtente As rkUtenteVO

    ''' <summary>
    ''' A new user is active on no area, with no code, every slot empty and nothing to send. The
    ''' parent may be Nothing.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        ' Used only to measure the layout with Len; its fields stay unset.
        Dim rk As rkUtente
        ' Guards the layout above: Len must give 215, or records no longer line up with files
        ' already written. The check only warns.
        If Len(rk) <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len(rk))
        End If
        mParent = parent
        ' Sizes the code and every slot array before anything can index them. Importa and
        ' ScriviSlot write into these arrays in place and rely on their lengths.
        mUtente.Initialize()
        ' Chiave starts every key with this value, so it must be set before Chiave is read.
        mUtente.IDChar = ID_UTENTI
        mUtente.Nome = ""
        mUtente.Descrizione = ""
        mUtente.ToBeSend = False
    End Sub

    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub

    Property XNode() As System.Xml.XmlNode
        Get
            XNode = xmlParentNode
        End Get
        Set(ByVal Value As System.Xml.XmlNode)
            xmlParentNode = Value
        End Set
    End Property

    ReadOnly Property IDChar() As String
        Get
            ' Returns the stored value as is; Chiave builds the full key from it.
            IDChar = mUtente.IDChar
        End Get
    End Property

    ''' <summary>
    ''' The key of the user in CCentrale.Utenti and in the tree: "XU07", "XM3", "XTI" or "XTA".
    ''' </summary>
    Private ReadOnly Property Chiave() As String
        Get
            ' Ordinary users come out at zero or below after the subtraction. Take NMAX_UTENTI as
            ' N: Numero 7 gives 7 - N, at most 0, so "U07"; N + 3 gives 3, so "M3"; N + 9 gives
            ' "TI"; N + 10 or more gives "TA".
            Select Case mUtente.Numero - Costanti.NMAX_UTENTI
                Case Is <= 0
                    ' Format pads to two digits but does not cut, so a three-digit Numero keeps
                    ' all three digits. A Numero of 0 or below also lands here, as "U00" or a
                    ' signed number.
                    Chiave = mUtente.IDChar & "U" & Format(mUtente.Numero, "00")
                Case 1 To 8
                    Chiave = mUtente.IDChar & "M" & Format(mUtente.Numero - Costanti.NMAX_UTENTI, "0")
                Case 9
                    Chiave = mUtente.IDChar & "TI"
                Case Else
                    Chiave = mUtente.IDChar & "TA"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Marks the user for sending. On an editable parent it also clears the CRC block that holds
    ''' this user, so the next download reads it again: on CE64 panels sixteen users share a
    ''' block, from CRC_UTENTI_STRUCT (25) on in steps of two; on the DEFENDER family it is
    ''' CRC_UTENTI_STRUCT_B.
    ''' </summary>
    Private Sub SetToBeSent()
        mUtente.ToBeSend = True
        ' ToBeSend is raised before these checks, so a user with no parent, or on a panel that is
        ' not editable, is still marked; only the CRC clearing is skipped. Families other than the
        ' two below clear nothing.
        If mParent Is Nothing Then Exit Sub
        If Not mParent.EditEnabled Then Exit Sub
        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
            Case Pelromex.Utils.PanelFamily.CE64
                ' The block index is (Numero - 1) \ 16, and blocks are two CRC positions apart.
                ' Numero 1 to 16 clear CRC_UTENTI_STRUCT and 17 to 32 clear CRC_UTENTI_STRUCT + 2.
                ' Numero 40 gives 39 \ 16 = 2, so CRC_UTENTI_STRUCT + 4. Masters, XTI and XTA lie
                ' outside 1..NMAX_UTENTI and clear nothing here.
                If mUtente.Numero >= 1 And mUtente.Numero <= Costanti.NMAX_UTENTI Then mParent.AzzeraCRC(CRC_UTENTI_STRUCT + ((mUtente.Numero - 1) \ 16) * 2)
            Case Pelromex.Utils.PanelFamily.DEFENDER
                ' On this family a single CRC covers the users, so any Numero, masters included,
                ' clears the same one.
                mParent.AzzeraCRC(CRC_UTENTI_STRUCT_B)
        End Select
    End Sub

    Property Nome() As String
        Get
            ' The stored name may carry spaces around it; the getter trims both ends.
            Nome = Trim(mUtente.Nome)
        End Get
        Set(ByVal Value As String)
            ' User names go to the panel with the names block, not with the user record: on CE64
            ' panels it is table 6 (NomiGenUsr.dat), sent under flag SND_NOSTOP and read again
            ' when CRC_NOMI_UTENTI differs.
            If StrComp(Trim(mUtente.Nome), Trim(Value)) <> 0 AndAlso mParent IsNot Nothing Then
                ' Nothing is flagged while editing is disabled, even though the new name is still
                ' stored below.
                If mParent.EditEnabled Then
                    mParent.ToBeSent_Nomi(SND_NOSTOP) = True
                    ' On other families only the names flag is raised, and no CRC is cleared.
                    If Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.CE64 Then mParent.AzzeraCRC(CRC_NOMI_UTENTI)
                End If
            End If
            ' The value is stored untrimmed, while the comparison above trims. So changing "Anna"
            ' to "Anna " stores the new text but flags nothing. SetToBeSent is not called, so the
            ' user record itself is not marked.
            mUtente.Nome = Value
        End Set
    End Property

    Property Descrizione() As String
        Get
            Descrizione = Trim(mUtente.Descrizione)
        End Get
        Set(ByVal Value As String)
            ' A change of description raises no flag and clears no CRC.
            mUtente.Descrizione = Value
        End Set
    End Property

    Property Numero() As Short
        Get
            Numero = mUtente.Numero
        End Get
        Set(ByVal Value As Short)
            ' Raises nothing, but it changes the key built by Chiave and the CRC block that
            ' SetToBeSent picks. Importa and Esporta use the section for the Numero set at that
            ' moment.
            mUtente.Numero = Value
        End Set
    End Property

    ''' <summary>
    ''' The code as typed, padded with 255 to seven bytes. It is kept plain here; it is scrambled
    ''' with the driver's cipher (frmMain.CifraCodice) only when written for the panel.
    ''' </summary>
    Property Codice() As Byte()
        Get
            ' A copy is returned, so editing it changes nothing until it is assigned back through
            ' the setter. Clone returns Object, which Option Strict Off converts to Byte().
            Codice = mUtente.Codice.Clone
        End Get
        Set(ByVal Value As Byte())
            ' Nothing or a short code is padded with 255 to seven bytes, and a longer one is cut.
            ' The comparison below therefore sees the code exactly as it will be stored.
            Dim NuovoCodice() As Byte = FixedBytes(Value, L_CODICE, &HFF)
            ' The new and stored codes are compared as the strings BytesArrayToString builds; only
            ' a difference marks the user.
            If BytesArrayToString(NuovoCodice) <> BytesArrayToString(mUtente.Codice) Then SetToBeSent()
            mUtente.Codice = NuovoCodice
        End Set
    End Property

    Property Tipo() As Byte
        Get
            Tipo = mUtente.Tipo
        End Get
        Set(ByVal Value As Byte)
            ' Every setter from here to NUsciteRem follows this pattern: compare, mark only on a
            ' change, then store. Writing back the value already held leaves ToBeSend and the CRCs
            ' as they are.
            If mUtente.Tipo <> Value Then SetToBeSent()
            mUtente.Tipo = Value
        End Set
    End Property

    Property Attivo() As Boolean
        Get
            Attivo = mUtente.Attivo
        End Get
        Set(ByVal Value As Boolean)
            If mUtente.Attivo <> Value Then SetToBeSent()
            mUtente.Attivo = Value
        End Set
    End Property

    Property Abilitato() As Byte
        Get
            Abilitato = mUtente.Abilitato
        End Get
        Set(ByVal Value As Byte)
            If mUtente.Abilitato <> Value Then SetToBeSent()
            mUtente.Abilitato = Value
        End Set
    End Property

    Property Area() As Byte
        Get
            Area = mUtente.Area
        End Get
        Set(ByVal Value As Byte)
            ' SganciaAreaComune sets this field to 0 without going through this setter.
            If mUtente.Area <> Value Then SetToBeSent()
            mUtente.Area = Value
        End Set
    End Property

    Property MaskAttivazioni() As Byte
        Get
            MaskAttivazioni = mUtente.MaskAttivazioni
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MaskAttivazioni <> Value Then SetToBeSent()
            mUtente.MaskAttivazioni = Value
        End Set
    End Property

    Property MaskDisattivazioni() As Byte
        Get
            MaskDisattivazioni = mUtente.MaskDisattivazioni
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MaskDisattivazioni <> Value Then SetToBeSent()
            mUtente.MaskDisattivazioni = Value
        End Set
    End Property

    Property ResettaEventi() As Byte
        Get
            ResettaEventi = mUtente.ResettaEventi
        End Get
        Set(ByVal Value As Byte)
            If mUtente.ResettaEventi <> Value Then SetToBeSent()
            mUtente.ResettaEventi = Value
        End Set
    End Property

    Property AbiSet() As Short
        Get
            AbiSet = mUtente.AbiSet
        End Get
        Set(ByVal Value As Short)
            If mUtente.AbiSet <> Value Then SetToBeSent()
            mUtente.AbiSet = Value
        End Set
    End Property

    Property Festivi() As Byte
        Get
            Festivi = mUtente.Festivi
        End Get
        Set(ByVal Value As Byte)
            If mUtente.Festivi <> Value Then SetToBeSent()
            mUtente.Festivi = Value
        End Set
    End Property

    Property Validità() As Byte
        Get
            ' The property name carries an accent and the field does not; SaveXml, Esporta and the
            ' report all use the unaccented name Validita.
            Validità = mUtente.Validita
        End Get
        Set(ByVal Value As Byte)
            If mUtente.Validita <> Value Then SetToBeSent()
            mUtente.Validita = Value
        End Set
    End Property

    Property Scadenza() As Byte
        Get
            Scadenza = mUtente.Scadenza
        End Get
        Set(ByVal Value As Byte)
            If mUtente.Scadenza <> Value Then SetToBeSent()
            mUtente.Scadenza = Value
        End Set
    End Property

    Property Ritardare() As Byte
        Get
            Ritardare = mUtente.Ritardare
        End Get
        Set(ByVal Value As Byte)
            If mUtente.Ritardare <> Value Then SetToBeSent()
            mUtente.Ritardare = Value
        End Set
    End Property

    Property UsciteManuali() As Byte
        Get
            UsciteManuali = mUtente.UsciteManuali
        End Get
        Set(ByVal Value As Byte)
            If mUtente.UsciteManuali <> Value Then SetToBeSent()
            mUtente.UsciteManuali = Value
        End Set
    End Property

    Property AscoltoRemoto() As Byte
        Get
            AscoltoRemoto = mUtente.AscoltoRemoto
        End Get
        Set(ByVal Value As Byte)
            If mUtente.AscoltoRemoto <> Value Then SetToBeSent()
            mUtente.AscoltoRemoto = Value
        End Set
    End Property

    Property OraInizio() As Byte
        Get
            OraInizio = mUtente.OraInizio
        End Get
        Set(ByVal Value As Byte)
            If mUtente.OraInizio <> Value Then SetToBeSent()
            mUtente.OraInizio = Value
        End Set
    End Property

    Property MinutiInizio() As Byte
        Get
            MinutiInizio = mUtente.MinutiInizio
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MinutiInizio <> Value Then SetToBeSent()
            mUtente.MinutiInizio = Value
        End Set
    End Property

    Property OraFine() As Byte
        Get
            OraFine = mUtente.OraFine
        End Get
        Set(ByVal Value As Byte)
            If mUtente.OraFine <> Value Then SetToBeSent()
            mUtente.OraFine = Value
        End Set
    End Property

    Property MinutiFine() As Byte
        Get
            MinutiFine = mUtente.MinutiFine
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MinutiFine <> Value Then SetToBeSent()
            mUtente.MinutiFine = Value
        End Set
    End Property

    Property GiornoScadenza() As Byte
        Get
            GiornoScadenza = mUtente.GiornoScadenza
        End Get
        Set(ByVal Value As Byte)
            If mUtente.GiornoScadenza <> Value Then SetToBeSent()
            mUtente.GiornoScadenza = Value
        End Set
    End Property

    Property MeseScadenza() As Byte
        Get
            MeseScadenza = mUtente.MeseScadenza
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MeseScadenza <> Value Then SetToBeSent()
            mUtente.MeseScadenza = Value
        End Set
    End Property

    Property GiornoScadenzaInizio() As Byte
        Get
            GiornoScadenzaInizio = mUtente.GiornoScadenzaInizio
        End Get
        Set(ByVal Value As Byte)
            If mUtente.GiornoScadenzaInizio <> Value Then SetToBeSent()
            mUtente.GiornoScadenzaInizio = Value
        End Set
    End Property

    Property MeseScadenzaInizio() As Byte
        Get
            MeseScadenzaInizio = mUtente.MeseScadenzaInizio
        End Get
        Set(ByVal Value As Byte)
            If mUtente.MeseScadenzaInizio <> Value Then SetToBeSent()
            mUtente.MeseScadenzaInizio = Value
        End Set
    End Property

    ''' <summary>
    ''' The full year, as the document window stores it (for example 2012).
    ''' </summary>
    Property AnnoScadenza() As Short
        Get
            AnnoScadenza = mUtente.AnnoScadenza
        End Get
        Set(ByVal Value As Short)
            If mUtente.AnnoScadenza <> Value Then SetToBeSent()
            mUtente.AnnoScadenza = Value
        End Set
    End Property

    Property NAttParziali() As Byte
        Get
            NAttParziali = mUtente.NAttParziali
        End Get
        Set(ByVal Value As Byte)
            If mUtente.NAttParziali <> Value Then SetToBeSent()
            mUtente.NAttParziali = Value
        End Set
    End Property

    Property NAttParzialiDTMF() As Byte
        Get
            NAttParzialiDTMF = mUtente.NAttParzialiDTMF
        End Get
        Set(ByVal Value As Byte)
            If mUtente.NAttParzialiDTMF <> Value Then SetToBeSent()
            mUtente.NAttParzialiDTMF = Value
        End Set
    End Property

    Property NUsciteRem() As Byte
        Get
            NUsciteRem = mUtente.NUsciteRem
        End Get
        Set(ByVal Value As Byte)
            If mUtente.NUsciteRem <> Value Then SetToBeSent()
            mUtente.NUsciteRem = Value
        End Set
    End Property

    ''' <summary>
    ''' Setters raise this flag on a change; the sender clears it once the record is sent.
    ''' </summary>
    Property ToBeSend() As Boolean
        Get
            ToBeSend = mUtente.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            ' Writing the flag directly clears no CRC, whichever value is set, unlike the setters
            ' that raise it through SetToBeSent.
            mUtente.ToBeSend = Value
        End Set
    End Property

    ''' <summary>
    ''' Slot Indice (from 1) of an array of slots. The shifts in the document window read one slot
    ''' past their last one, so a slot beyond the array reads as empty (255) and is not stored.
    ''' </summary>
    Private Function LeggiSlot(ByVal Slot() As Byte, ByVal Indice As Short) As Byte
        ' Indice 0, or 25 on a 24-slot list, reads 255 instead of failing.
        If Indice < 1 Or Indice > Slot.Length Then Return &HFF
        ' Slots are 1-based for callers, so slot 1 is element 0.
        Return Slot(Indice - 1)
    End Function

    Private Sub ScriviSlot(ByVal Slot() As Byte, ByVal Indice As Short, ByVal Value As Byte)
        ' An out-of-range write is dropped without notice and marks nothing.
        If Indice < 1 Or Indice > Slot.Length Then Exit Sub
        ' Slot refers to mUtente's own array even though it is passed ByVal, so the write below
        ' changes the stored list. The user is marked only when the byte changes.
        If Slot(Indice - 1) <> Value Then SetToBeSent()
        Slot(Indice - 1) = Value
    End Sub

    ''' <summary>
    ''' The partitions the user arms: slot Indice holds the partition number - 1, 255 when empty.
    ''' </summary>
    Default Property Partizioni(ByVal Indice As Short) As Byte
        Get
            ' As the default property, a user u gives u(3) for slot 3 of Partizioni.
            Partizioni = LeggiSlot(mUtente.Partizioni, Indice)
        End Get
        Set(ByVal Value As Byte)
            ScriviSlot(mUtente.Partizioni, Indice, Value)
        End Set
    End Property

    Property PartizioniDisinseribili(ByVal Indice As Short) As Byte
        Get
            PartizioniDisinseribili = LeggiSlot(mUtente.PartizioniDisinseribili, Indice)
        End Get
        Set(ByVal Value As Byte)
            ScriviSlot(mUtente.PartizioniDisinseribili, Indice, Value)
        End Set
    End Property

    Property OrdinePartizioni(ByVal Indice As Short) As Byte
        Get
            ' OrdinePartizioni and PartizioneIngombro follow the same slot rules as Partizioni: 24
            ' slots, and 255 when a slot is empty or out of range.
            OrdinePartizioni = LeggiSlot(mUtente.OrdinePartizioni, Indice)
        End Get
        Set(ByVal Value As Byte)
            ScriviSlot(mUtente.OrdinePartizioni, Indice, Value)
        End Set
    End Property

    Property PartizioneIngombro(ByVal Indice As Short) As Byte
        Get
            PartizioneIngombro = LeggiSlot(mUtente.PartizioneIngombro, Indice)
        End Get
        Set(ByVal Value As Byte)
            ScriviSlot(mUtente.PartizioneIngombro, Indice, Value)
        End Set
    End Property

    ''' <summary>
    ''' The outputs the user may drive: slot Indice holds the output number - 1, 255 when empty.
    ''' </summary>
    Property UsciteControllabili(ByVal Indice As Short) As Byte
        Get
            ' This list has only 16 slots, so Indice 17 already reads as empty.
            UsciteControllabili = LeggiSlot(mUtente.UsciteControllabili, Indice)
        End Get
        Set(ByVal Value As Byte)
            ScriviSlot(mUtente.UsciteControllabili, Indice, Value)
        End Set
    End Property

    ''' <summary>
    ''' Writes the record at pos, then the XML under XNode (or under the node passed, when XNode
    ''' is not set). Returns the record size, 215, so the caller can move on.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim rk As rkUtente
        ' Builds the file record from a copy of mUtente; init clones the arrays.
        rk.init(mUtente)
        ' pos goes to FilePut as its record-number argument; the size returned below lets the
        ' caller step to the next position.
        FilePut(FileNr, rk, pos)
        ' IIf evaluates both branches and returns Object, which is passed on to SaveXml. If both
        ' nodes are Nothing, SaveXml writes nothing.
        mUtente.SaveXml(IIf(XNode Is Nothing, xmlParentNode, XNode))
        ' Len of the record, which is 215 when the layout matches the check in the constructor.
        Salva = Len(rk)
    End Function

    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rk As rkUtente
        ' FileGet fills rk from record RkNr. init then copies rk into mUtente and brings the
        ' arrays back to their exact slot sizes.
        FileGet(FileNr, rk, RkNr)
        mUtente.init(rk)
        ' Returns the record size, as Salva does.
        Carica = Len(rk)
    End Function

    ''' <summary>
    ''' One INI section per user, named by its key ("XU07"), one key per field. The code is
    ''' written as its bytes, as the slot arrays are.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        ' The section name comes from Chiave, so Numero must be right before exporting, and
        ' Importa must run with the same Numero.
        Dim Sezione As String = Chiave
        Dim n As Short
        WritePrivateProfileString(Sezione, "Numero", CStr(mUtente.Numero), NomeProFile)
        WritePrivateProfileString(Sezione, "Nome", Trim(mUtente.Nome), NomeProFile)
        WritePrivateProfileString(Sezione, "Descrizione", Trim(mUtente.Descrizione), NomeProFile)
        ' ByteList writes all seven bytes, so an empty code is exported as 255 seven times with
        ' commas between.
        WritePrivateProfileString(Sezione, "Codice", ByteList(mUtente.Codice), NomeProFile)
        WritePrivateProfileString(Sezione, "Tipo", CStr(mUtente.Tipo), NomeProFile)
        ' CInt gives -1 for True and 0 for False; Importa turns any non-zero value back into True.
        WritePrivateProfileString(Sezione, "Attivo", CStr(CInt(mUtente.Attivo)), NomeProFile)
        WritePrivateProfileString(Sezione, "Abilitato", CStr(mUtente.Abilitato), NomeProFile)
        WritePrivateProfileString(Sezione, "Area", CStr(mUtente.Area), NomeProFile)
        WritePrivateProfileString(Sezione, "MaskAttivazioni", CStr(mUtente.MaskAttivazioni), NomeProFile)
        WritePrivateProfileString(Sezione, "MaskDisattivazioni", CStr(mUtente.MaskDisattivazioni), NomeProFile)
        WritePrivateProfileString(Sezione, "ResettaEventi", CStr(mUtente.ResettaEventi), NomeProFile)
        WritePrivateProfileString(Sezione, "AbiSet", CStr(mUtente.AbiSet), NomeProFile)
        WritePrivateProfileString(Sezione, "Festivi", CStr(mUtente.Festivi), NomeProFile)
        WritePrivateProfileString(Sezione, "Validita", CStr(mUtente.Validita), NomeProFile)
        WritePrivateProfileString(Sezione, "Scadenza", CStr(mUtente.Scadenza), NomeProFile)
        WritePrivateProfileString(Sezione, "Ritardare", CStr(mUtente.Ritardare), NomeProFile)
        WritePrivateProfileString(Sezione, "UsciteManuali", CStr(mUtente.UsciteManuali), NomeProFile)
        WritePrivateProfileString(Sezione, "AscoltoRemoto", CStr(mUtente.AscoltoRemoto), NomeProFile)
        WritePrivateProfileString(Sezione, "OraInizio", CStr(mUtente.OraInizio), NomeProFile)
        WritePrivateProfileString(Sezione, "MinutiInizio", CStr(mUtente.MinutiInizio), NomeProFile)
        WritePrivateProfileString(Sezione, "OraFine", CStr(mUtente.OraFine), NomeProFile)
        WritePrivateProfileString(Sezione, "MinutiFine", CStr(mUtente.MinutiFine), NomeProFile)
        WritePrivateProfileString(Sezione, "GiornoScadenza", CStr(mUtente.GiornoScadenza), NomeProFile)
        WritePrivateProfileString(Sezione, "MeseScadenza", CStr(mUtente.MeseScadenza), NomeProFile)
        WritePrivateProfileString(Sezione, "GiornoScadenzaInizio", CStr(mUtente.GiornoScadenzaInizio), NomeProFile)
        WritePrivateProfileString(Sezione, "MeseScadenzaInizio", CStr(mUtente.MeseScadenzaInizio), NomeProFile)
        WritePrivateProfileString(Sezione, "AnnoScadenza", CStr(mUtente.AnnoScadenza), NomeProFile)
        WritePrivateProfileString(Sezione, "NAttParziali", CStr(mUtente.NAttParziali), NomeProFile)
        WritePrivateProfileString(Sezione, "NAttParzialiDTMF", CStr(mUtente.NAttParzialiDTMF), NomeProFile)
        WritePrivateProfileString(Sezione, "NUsciteRem", CStr(mUtente.NUsciteRem), NomeProFile)
        ' Slot keys are numbered from 1, Partizioni1 to Partizioni24, while the arrays are indexed
        ' from 0.
        For n = 1 To N_SLOT_PART
            WritePrivateProfileString(Sezione, "Partizioni" & n, CStr(mUtente.Partizioni(n - 1)), NomeProFile)
            WritePrivateProfileString(Sezione, "PartizioniDisinseribili" & n, CStr(mUtente.PartizioniDisinseribili(n - 1)), NomeProFile)
            WritePrivateProfileString(Sezione, "OrdinePartizioni" & n, CStr(mUtente.OrdinePartizioni(n - 1)), NomeProFile)
            WritePrivateProfileString(Sezione, "PartizioneIngombro" & n, CStr(mUtente.PartizioneIngombro(n - 1)), NomeProFile)
        Next
        ' The outputs have their own loop because they have 16 slots instead of 24.
        For n = 1 To N_SLOT_USCITE
            WritePrivateProfileString(Sezione, "UsciteControllabili" & n, CStr(mUtente.UsciteControllabili(n - 1)), NomeProFile)
        Next
    End Sub

    ''' <summary>
    ''' Reads the section named by the user's key, so Numero must be set before (CCentrale creates
    ''' its users numbered). Fields are written directly: ToBeSend is not raised and no CRC is
    ''' cleared. A missing key leaves 0, a missing slot leaves it empty.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim Sezione As String = Chiave
        Dim s As String = ""
        Dim n As Short
        GetPrivateProfileString(Sezione, "Nome", "", s, 0, NomeProFile)
        mUtente.Nome = s
        GetPrivateProfileString(Sezione, "Descrizione", "", s, 0, NomeProFile)
        mUtente.Descrizione = s
        GetPrivateProfileString(Sezione, "Codice", "", s, 0, NomeProFile)
        ' ListBytes splits the comma list back into bytes. An empty or missing value gives
        ' Nothing, which FixedBytes turns into seven 255 bytes, meaning no code. A piece that is
        ' not a byte number makes CByte throw.
        mUtente.Codice = FixedBytes(ListBytes(s), L_CODICE, &HFF)
        ' GetPrivateProfileInt returns an Integer, which Option Strict Off narrows on assignment.
        ' A value out of range for the field, such as 300 for a Byte, throws OverflowException.
        mUtente.Tipo = GetPrivateProfileInt(Sezione, "Tipo", 0, NomeProFile)
        mUtente.Attivo = GetPrivateProfileInt(Sezione, "Attivo", 0, NomeProFile) <> 0
        mUtente.Abilitato = GetPrivateProfileInt(Sezione, "Abilitato", 0, NomeProFile)
        mUtente.Area = GetPrivateProfileInt(Sezione, "Area", 0, NomeProFile)
        mUtente.MaskAttivazioni = GetPrivateProfileInt(Sezione, "MaskAttivazioni", 0, NomeProFile)
        mUtente.MaskDisattivazioni = GetPrivateProfileInt(Sezione, "MaskDisattivazioni", 0, NomeProFile)
        mUtente.ResettaEventi = GetPrivateProfileInt(Sezione, "ResettaEventi", 0, NomeProFile)
        mUtente.AbiSet = GetPrivateProfileInt(Sezione, "AbiSet", 0, NomeProFile)
        mUtente.Festivi = GetPrivateProfileInt(Sezione, "Festivi", 0, NomeProFile)
        mUtente.Validita = GetPrivateProfileInt(Sezione, "Validita", 0, NomeProFile)
        mUtente.Scadenza = GetPrivateProfileInt(Sezione, "Scadenza", 0, NomeProFile)
        mUtente.Ritardare = GetPrivateProfileInt(Sezione, "Ritardare", 0, NomeProFile)
        mUtente.UsciteManuali = GetPrivateProfileInt(Sezione, "UsciteManuali", 0, NomeProFile)
        mUtente.AscoltoRemoto = GetPrivateProfileInt(Sezione, "AscoltoRemoto", 0, NomeProFile)
        mUtente.OraInizio = GetPrivateProfileInt(Sezione, "OraInizio", 0, NomeProFile)
        mUtente.MinutiInizio = GetPrivateProfileInt(Sezione, "MinutiInizio", 0, NomeProFile)
        mUtente.OraFine = GetPrivateProfileInt(Sezione, "OraFine", 0, NomeProFile)
        mUtente.MinutiFine = GetPrivateProfileInt(Sezione, "MinutiFine", 0, NomeProFile)
        mUtente.GiornoScadenza = GetPrivateProfileInt(Sezione, "GiornoScadenza", 0, NomeProFile)
        mUtente.MeseScadenza = GetPrivateProfileInt(Sezione, "MeseScadenza", 0, NomeProFile)
        mUtente.GiornoScadenzaInizio = GetPrivateProfileInt(Sezione, "GiornoScadenzaInizio", 0, NomeProFile)
        mUtente.MeseScadenzaInizio = GetPrivateProfileInt(Sezione, "MeseScadenzaInizio", 0, NomeProFile)
        mUtente.AnnoScadenza = GetPrivateProfileInt(Sezione, "AnnoScadenza", 0, NomeProFile)
        mUtente.NAttParziali = GetPrivateProfileInt(Sezione, "NAttParziali", 0, NomeProFile)
        mUtente.NAttParzialiDTMF = GetPrivateProfileInt(Sezione, "NAttParzialiDTMF", 0, NomeProFile)
        mUtente.NUsciteRem = GetPrivateProfileInt(Sezione, "NUsciteRem", 0, NomeProFile)
        For n = 1 To N_SLOT_PART
            ' The arrays are written one element at a time, in place, so they must already hold 24
            ' and 16 bytes from the constructor or a previous load. A missing key gives 255, an
            ' empty slot.
            mUtente.Partizioni(n - 1) = GetPrivateProfileInt(Sezione, "Partizioni" & n, &HFF, NomeProFile)
            mUtente.PartizioniDisinseribili(n - 1) = GetPrivateProfileInt(Sezione, "PartizioniDisinseribili" & n, &HFF, NomeProFile)
            mUtente.OrdinePartizioni(n - 1) = GetPrivateProfileInt(Sezione, "OrdinePartizioni" & n, &HFF, NomeProFile)
            mUtente.PartizioneIngombro(n - 1) = GetPrivateProfileInt(Sezione, "PartizioneIngombro" & n, &HFF, NomeProFile)
        Next
        For n = 1 To N_SLOT_USCITE
            mUtente.UsciteControllabili(n - 1) = GetPrivateProfileInt(Sezione, "UsciteControllabili" & n, &HFF, NomeProFile)
        Next
    End Sub

    Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
        ' Changes mUtente directly, without the setters: ToBeSend keeps its value and no CRC is
        ' cleared.
        Return mUtente.LoadFromXml(root)
    End Function

    Public Shared Function IsValidNode(ByVal root As System.Xml.XmlNode) As Boolean
        ' The name test is exact and case-sensitive; root must not be Nothing.
        Return root.Name = "UTENTE"
    End Function

    ''' <summary>
    ''' Adds or updates the user's row of the report table Utenti, keyed by Numero, then adds a row
    ''' of UtentiOggettiAssociati for each partition it arms and each output it may drive. Only the
    ''' columns the tables have are filled.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim Tabella As DataTable = Recordsets.Utenti.Table
        ' Nothing is written when the table or its Numero column is missing, and the associated
        ' objects are then skipped too.
        If Tabella Is Nothing OrElse Not Tabella.Columns.Contains("Numero") Then Exit Sub
        Dim Riga As DataRow = Nothing
        For Each r As DataRow In Tabella.Rows
            ' Deleted rows are skipped because reading a column of a deleted DataRow throws. The
            ' loop does not stop at a match, so when several rows share one Numero, the last one
            ' is updated.
            If r.RowState <> DataRowState.Deleted AndAlso r("Numero").Equals(CObj(mUtente.Numero)) Then Riga = r
        Next
        Dim Nuova As Boolean = Riga Is Nothing
        ' A new row is filled first and added to the table only at the end.
        If Nuova Then Riga = Tabella.NewRow()
        ' ColonnaReport fills a column only when the table has it, so any line here may write
        ' nothing.
        ColonnaReport(Riga, "IDChar", Chiave)
        ColonnaReport(Riga, "Numero", mUtente.Numero)
        ColonnaReport(Riga, "IdCentrale", ID_CENTRALE)
        ColonnaReport(Riga, "Nome", Trim(mUtente.Nome))
        ColonnaReport(Riga, "Descrizione", Trim(mUtente.Descrizione))
        ColonnaReport(Riga, "Tipo", mUtente.Tipo)
        ColonnaReport(Riga, "Attivo", mUtente.Attivo)
        ColonnaReport(Riga, "Area", mUtente.Area)
        ColonnaReport(Riga, "Festivi", mUtente.Festivi)
        ColonnaReport(Riga, "Validita", mUtente.Validita)
        ColonnaReport(Riga, "Scadenza", mUtente.Scadenza)
        ' Times appear as hh:mm; for example, 8 and 5 give "08:05".
        ColonnaReport(Riga, "OraInizio", Format(mUtente.OraInizio, "00") & ":" & Format(mUtente.MinutiInizio, "00"))
        ColonnaReport(Riga, "OraFine", Format(mUtente.OraFine, "00") & ":" & Format(mUtente.MinutiFine, "00"))
        ' The date is day/month/year: 5, 3 and 2012 give "05/03/2012". Day and month are padded to
        ' two digits; the year is not padded.
        ColonnaReport(Riga, "DataScadenza", Format(mUtente.GiornoScadenza, "00") & "/" & Format(mUtente.MeseScadenza, "00") & "/" & mUtente.AnnoScadenza)
        If Nuova Then Tabella.Rows.Add(Riga)
        ' Saves the user table before the object rows are built.
        Recordsets.Utenti.UpdateData()
        Dim Oggetti As DataTable = Recordsets.UtentiOggetti.Table
        If Oggetti Is Nothing OrElse Not Oggetti.Columns.Contains("Numero") Then Exit Sub
        ' Partitions and outputs go into the same table and are told apart by their IDChar values,
        ' ID_PART and ID_USCITA.
        AggiungiOggetti(Oggetti, ID_PART, mUtente.Partizioni)
        AggiungiOggetti(Oggetti, ID_USCITA, mUtente.UsciteControllabili)
        Recordsets.UtentiOggetti.UpdateData()
    End Sub

    ''' <summary>
    ''' A row of UtentiOggettiAssociati for each slot in use: the user's number, the element's
    ''' IDChar and number (the slot holds the number - 1, 255 when empty).
    ''' </summary>
    Private Sub AggiungiOggetti(ByVal Oggetti As DataTable, ByVal IDOggetto As String, ByVal Slot() As Byte)
        ' Every slot is scanned, so a list with gaps still yields each partition or output in use.
        For Each n As Byte In Slot
            ' 255 marks an empty slot; any other value, 0 included, is an element.
            If n <> 255 Then
                Dim Riga As DataRow = Oggetti.NewRow()
                ColonnaReport(Riga, "IdCentrale", ID_CENTRALE)
                ColonnaReport(Riga, "Utente", mUtente.Numero)
                ColonnaReport(Riga, "IDChar", IDOggetto)
                ' Slot values are zero-based: 0 is written as element 1 and 254 as 255. The Byte
                ' is widened to Integer before the addition.
                ColonnaReport(Riga, "Numero", n + 1)
                ' Rows are only appended; rows this user already has in the table are not looked
                ' up.
                Oggetti.Rows.Add(Riga)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hangs the user under Radice with the key it has in CCentrale.Utenti ("XU07: name").
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        If Radice Is Nothing Then Exit Sub
        ' The node key is the same Chiave, so the node can later be found by that key. 21 is the
        ' image index passed to Nodes.Add.
        Radice.Nodes.Add(Chiave, Chiave & ": " & Trim(mUtente.Nome), 21)
    End Sub

    Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        ' Here Radice is the user's own node, the one removed below.
        If Radice Is Nothing Then Exit Sub
        ' The selection is cleared first when it is the node being removed.
        If tvwCorr.SelectedNode Is Radice Then tvwCorr.SelectedNode = Nothing
        Radice.Remove()
    End Sub

    ''' <summary>
    ''' Detaches the user from an area that is emptied. The field is set directly, so ToBeSend is
    ''' not raised.
    ''' </summary>
    Public Sub SganciaAreaComune()
        mUtente.Area = 0
    End Sub

    ''' <summary>
    ''' A copy of Valore of exactly Lunghezza bytes: cut, or padded with Riempi.
    ''' </summary>
    Friend Shared Function FixedBytes(ByVal Valore() As Byte, ByVal Lunghezza As Integer, ByVal Riempi As Byte) As Byte()
        ' A Lunghezza of 0 gives an empty array, since Dim b(-1) declares no elements.
        Dim b(Lunghezza - 1) As Byte
        Dim i As Integer
        For i = 0 To Lunghezza - 1
            ' For example, {1, 2} with Lunghezza 4 and Riempi 255 gives {1, 2, 255, 255}. {1, 2,
            ' 3, 4, 5} with Lunghezza 3 gives {1, 2, 3}, and Nothing with Lunghezza 4 gives four
            ' 255 bytes.
            If Valore IsNot Nothing AndAlso i < Valore.Length Then b(i) = Valore(i) Else b(i) = Riempi
        Next
        Return b
    End Function

    ''' <summary>
    ''' Joins the bytes in decimal with commas and no spaces, and ListBytes reverses it. {0, 5, 255}
    ''' gives "0,5,255", and an empty array gives an empty string. Valore must not be Nothing.
    ''' </summary>
    Friend Shared Function ByteList(ByVal Valore() As Byte) As String
        Dim s(Valore.Length - 1) As String
        For i As Integer = 0 To Valore.Length - 1
            s(i) = CStr(Valore(i))
        Next
        Return String.Join(",", s)
    End Function

    Friend Shared Function ListBytes(ByVal Testo As String) As Byte()
        ' An empty string gives Nothing rather than an empty array. Callers pass the result to
        ' FixedBytes, which treats Nothing as all fill bytes.
        If Testo = "" Then Return Nothing
        Dim s() As String = Testo.Split(","c)
        Dim b(s.Length - 1) As Byte
        For i As Integer = 0 To s.Length - 1
            ' Each piece must be a whole number from 0 to 255. An empty piece, as in "1,,2", or a
            ' value such as "256" makes CByte throw.
            b(i) = CByte(s(i))
        Next
        Return b
    End Function

    Friend Shared Sub AddXml(ByVal xmod As System.Xml.XmlNode, ByVal Nome As String, ByVal Valore As Object)
        ' Creates the child in the document that owns xmod, with no namespace.
        Dim xcategory As System.Xml.XmlNode = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, Nome, "")
        ' CStr turns numbers into decimal text and Booleans into "True" or "False".
        xcategory.InnerText = CStr(Valore)
        xmod.AppendChild(xcategory)
    End Sub

    Friend Shared Sub ColonnaReport(ByVal Riga As DataRow, ByVal Colonna As String, ByVal Valore As Object)
        ' Columns the table lacks are skipped without error, so the report fills only the columns
        ' the table defines.
        If Riga.Table.Columns.Contains(Colonna) Then Riga(Colonna) = Valore
    End Sub
End Class
