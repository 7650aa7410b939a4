Option Strict Off
Option Explicit On

''' <summary>
''' One reporting channel of a dialler (keys "N01".."N40"), of the panel or of a CT-BUS module
''' (ModuloEsterno). The channel's events sit in 84 bytes reached, from 1, through the default
''' property and through Eventi and Evento. Where events are kept by name (LetEventiCanale),
''' byte 1 holds their count, byte 2 the "more events" flag and each name takes two bytes from
''' byte 3 on, so up to 41 names.
''' </summary>
Friend Class CCanale

    Private Const N_EVENTI As Integer = 84
    Private Const N_CODICE_RAPPORTO As Integer = 9
    Private Const L_CODICE_IMPIANTO As Integer = 4
    Private Const L_SMS As Integer = 160

    ''' <summary>
    ''' The record in the plant file, packed: 1 + 2 + 25 + 12 + 9 + 4 + 2 + 84 + 76 = 215 bytes. A
    ''' new field takes its bytes out of Void.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkCanale
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        Public Numero As Short
        <VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte
        Public Presente As Byte
        Public Area As Byte
        Public Tipo As Byte
        Public Opzioni As Byte
        Public RitardoAttivazione As Byte
        Public UMT_Attivazione As Byte
        Public IntervalloTest As Byte
        Public Oratest As Byte
        Public MinutiTest As Byte
        Public ModuloEsterno As Byte
        Public NumeroUscita As Byte
        Public VoiceMSG As Byte
        <VBFixedArray(N_CODICE_RAPPORTO - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=N_CODICE_RAPPORTO)> Public CodiceRapporto() As Byte
        <VBFixedArray(L_CODICE_IMPIANTO - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=L_CODICE_IMPIANTO)> Public CodiceImpianto() As Byte
        Public ToBeSend As Short
        <VBFixedArray(N_EVENTI - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=N_EVENTI)> Public Eventi() As Byte
        <VBFixedArray(75), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=76)> Public Void() As Byte

        Public Sub init(ByVal valueObject As rkCanaleVO)
            IDChar = CUtente.FixedBytes(StringToBytesArray(valueObject.IDChar), 1, 0)
            Nome = CUtente.FixedBytes(StringToBytesArray(valueObject.Nome), 25, 0)
            Numero = valueObject.Numero
            Presente = valueObject.Presente
            Area = valueObject.Area
            Tipo = valueObject.Tipo
            Opzioni = valueObject.Opzioni
            RitardoAttivazione = valueObject.RitardoAttivazione
            UMT_Attivazione = valueObject.UMT_Attivazione
            IntervalloTest = valueObject.IntervalloTest
            Oratest = valueObject.Oratest
            MinutiTest = valueObject.MinutiTest
            ModuloEsterno = valueObject.ModuloEsterno
            NumeroUscita = valueObject.NumeroUscita
            VoiceMSG = valueObject.VoiceMSG
            CodiceRapporto = valueObject.CodiceRapporto.Clone
            CodiceImpianto = CUtente.FixedBytes(StringToBytesArray(valueObject.CodiceImpianto), L_CODICE_IMPIANTO, 0)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
            Eventi = valueObject.Eventi.Clone
            ReDim Void(75)
        End Sub
    End Structure

    ''' <summary>
    ''' The SMS text takes a record of its own (ID_SMS, "m"), written right after the channel's,
    ''' packed: 1 + 2 + 1 + 160 + 51 = 215 bytes.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkSMS
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        Public Numero As Short
        Public ModuloEsterno As Byte
        <VBFixedArray(L_SMS - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=L_SMS)> Public Testo() As Byte
        <VBFixedArray(50), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=51)> Public Void() As Byte
    End Structure

    Private Structure rkCanaleVO
        Dim IDChar As String
        Dim Numero As Short
        Dim Nome As String
        Dim Presente As Byte
        Dim Area As Byte
        Dim Tipo As Byte
        Dim Opzioni As Byte
        Dim RitardoAttivazione As Byte
        Dim UMT_Attivazione As Byte
        Dim IntervalloTest As Byte
        Dim Oratest As Byte
        Dim MinutiTest As Byte
        Dim ModuloEsterno As Byte
        Dim NumeroUscita As Byte
        Dim VoiceMSG As Byte
        Dim CodiceRapporto() As Byte
        Dim CodiceImpianto As String
        Dim SMS As String
        Dim ToBeSend As Boolean
        Dim Eventi() As Byte

        Public Sub Initialize()
            ReDim CodiceRapporto(N_CODICE_RAPPORTO - 1)
            ReDim Eventi(N_EVENTI - 1)
        End Sub

        Public Sub init(ByVal record As rkCanale)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Numero = record.Numero
            Presente = record.Presente
            Area = record.Area
            Tipo = record.Tipo
            Opzioni = record.Opzioni
            RitardoAttivazione = record.RitardoAttivazione
            UMT_Attivazione = record.UMT_Attivazione
            IntervalloTest = record.IntervalloTest
            Oratest = record.Oratest
            MinutiTest = record.MinutiTest
            ModuloEsterno = record.ModuloEsterno
            NumeroUscita = record.NumeroUscita
            VoiceMSG = record.VoiceMSG
            CodiceRapporto = CUtente.FixedBytes(record.CodiceRapporto, N_CODICE_RAPPORTO, 0)
            CodiceImpianto = BytesArrayToString(record.CodiceImpianto)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
            Eventi = CUtente.FixedBytes(record.Eventi, N_EVENTI, 0)
        End Sub

        ''' <summary>
        ''' Appends one CANALE element with a child per field; byte arrays are written as their
        ''' values separated by commas.
        ''' </summary>
        Public Sub SaveXml(ByVal xparent As System.Xml.XmlNode)
            If xparent Is Nothing Then Exit Sub
            Dim xmod As System.Xml.XmlNode = xparent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "CANALE", "")
            xparent.AppendChild(xmod)
            CUtente.AddXml(xmod, "IDChar", IDChar)
            CUtente.AddXml(xmod, "Numero", Numero)
            CUtente.AddXml(xmod, "Nome", Nome)
            CUtente.AddXml(xmod, "Presente", Presente)
            CUtente.AddXml(xmod, "Area", Area)
            CUtente.AddXml(xmod, "Tipo", Tipo)
            CUtente.AddXml(xmod, "Opzioni", Opzioni)
            CUtente.AddXml(xmod, "RitardoAttivazione", RitardoAttivazione)
            CUtente.AddXml(xmod, "UMT_Attivazione", UMT_Attivazione)
            CUtente.AddXml(xmod, "IntervalloTest", IntervalloTest)
            CUtente.AddXml(xmod, "Oratest", Oratest)
            CUtente.AddXml(xmod, "MinutiTest", MinutiTest)
            CUtente.AddXml(xmod, "ModuloEsterno", ModuloEsterno)
            CUtente.AddXml(xmod, "NumeroUscita", NumeroUscita)
            CUtente.AddXml(xmod, "VoiceMSG", VoiceMSG)
            CUtente.AddXml(xmod, "CodiceRapporto", CUtente.ByteList(CodiceRapporto))
            CUtente.AddXml(xmod, "CodiceImpianto", CodiceImpianto)
            CUtente.AddXml(xmod, "SMS", SMS)
            CUtente.AddXml(xmod, "Eventi", CUtente.ByteList(Eventi))
        End Sub
    End Structure

    Private xmlParentNode As System.Xml.XmlNode
    Private mParent As CCentrale
    Private mCanale As rkCanaleVO

    ''' <summary>
    ''' A new channel is absent, in no area, with no events and nothing to send. The parent may be
    ''' Nothing.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim rk As rkCanale
        Dim rkS As rkSMS
        ' Guards the layouts above: both records must be 215 bytes. The check only warns.
        If Len(rk) <> 215 Or Len(rkS) <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len(rk) & " " & Len(rkS))
        End If
        mParent = parent
        mCanale.Initialize()
        mCanale.IDChar = ID_CANALE
        mCanale.Nome = ""
        mCanale.CodiceImpianto = ""
        mCanale.SMS = ""
        mCanale.ToBeSend = False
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
            IDChar = mCanale.IDChar
        End Get
    End Property

    ''' <summary>
    ''' Marks the channel for sending. On an editable parent it also clears the CRC block that
    ''' holds it: on CE64 panels the first quarter of the channels go four to a block from
    ''' CRC_CANALE_STRUCT (95), the rest twelve to a block from 99; a CT-BUS module's channels
    ''' clear the module's CRC and mark the plant modified.
    ''' </summary>
    Private Sub SetToBeSent()
        mCanale.ToBeSend = True
        If mParent Is Nothing Then Exit Sub
        If Not mParent.EditEnabled Then Exit Sub
        Dim c As Integer = mCanale.Numero - 1
        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
            Case Pelromex.Utils.PanelFamily.CE64
                If c < 0 Then Exit Sub
                If c < Costanti.NMAX_CANALI \ 4 Then
                    mParent.AzzeraCRC(CRC_CANALE_STRUCT + (c \ 4) * 2)
                Else
                    mParent.AzzeraCRC(CRC_CANALE_STRUCT + 4 + ((c - Costanti.NMAX_CANALI \ 4) \ 12) * 2)
                End If
            Case Pelromex.Utils.PanelFamily.DEFENDER
                Dim m As CModuloEsterno = mParent.GetMPE(mCanale.ModuloEsterno)
                If m IsNot Nothing Then m.AzzeraCRC(0)
                mParent.Modificato = True   ' as the plant's AzzeraCRC does for its own elements
        End Select
    End Sub

    Property Nome() As String
        Get
            Nome = Trim(mCanale.Nome)
        End Get
        Set(ByVal Value As String)
            If StrComp(Trim(mCanale.Nome), Trim(Value)) <> 0 Then
                SetToBeSent()
                ' A CT-BUS module's channel names are its own names table (4), as its receivers' (5).
                If mParent IsNot Nothing AndAlso mParent.EditEnabled AndAlso TypeOf mParent.GetMPE(mCanale.ModuloEsterno) Is CCTBUS Then CType(mParent.GetMPE(mCanale.ModuloEsterno), CCTBUS).TobeSent_Nomi(Tipi_nomi.Canali) = True
            End If
            mCanale.Nome = Value
        End Set
    End Property

    Property Numero() As Short
        Get
            Numero = mCanale.Numero
        End Get
        Set(ByVal Value As Short)
            mCanale.Numero = Value
        End Set
    End Property

    ''' <summary>
    ''' 1 when the channel is in use, 0 when not; absent channels are neither saved by a CT-BUS
    ''' module nor shown in the tree.
    ''' </summary>
    Property Presente() As Byte
        Get
            Presente = mCanale.Presente
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Presente <> Value Then SetToBeSent()
            mCanale.Presente = Value
        End Set
    End Property

    Property Area() As Byte
        Get
            Area = mCanale.Area
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Area <> Value Then SetToBeSent()
            mCanale.Area = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 for a channel sent with the long (AD) record, any other value for the short one (a CE64's)
    ''' or its type's record (a DEFENDER's: 1 voice, 2 SMS, 3 remote control).
    ''' </summary>
    Property Tipo() As Byte
        Get
            Tipo = mCanale.Tipo
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Tipo <> Value Then SetToBeSent()
            mCanale.Tipo = Value
        End Set
    End Property

    ''' <summary>
    ''' The option bits; the document window packs several small fields into them.
    ''' </summary>
    Property Opzioni() As Byte
        Get
            Opzioni = mCanale.Opzioni
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Opzioni <> Value Then SetToBeSent()
            mCanale.Opzioni = Value
        End Set
    End Property

    Property RitardoAttivazione() As Byte
        Get
            RitardoAttivazione = mCanale.RitardoAttivazione
        End Get
        Set(ByVal Value As Byte)
            If mCanale.RitardoAttivazione <> Value Then SetToBeSent()
            mCanale.RitardoAttivazione = Value
        End Set
    End Property

    Property UMT_Attivazione() As Byte
        Get
            UMT_Attivazione = mCanale.UMT_Attivazione
        End Get
        Set(ByVal Value As Byte)
            If mCanale.UMT_Attivazione <> Value Then SetToBeSent()
            mCanale.UMT_Attivazione = Value
        End Set
    End Property

    Property IntervalloTest() As Byte
        Get
            IntervalloTest = mCanale.IntervalloTest
        End Get
        Set(ByVal Value As Byte)
            If mCanale.IntervalloTest <> Value Then SetToBeSent()
            mCanale.IntervalloTest = Value
        End Set
    End Property

    Property Oratest() As Byte
        Get
            Oratest = mCanale.Oratest
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Oratest <> Value Then SetToBeSent()
            mCanale.Oratest = Value
        End Set
    End Property

    Property MinutiTest() As Byte
        Get
            MinutiTest = mCanale.MinutiTest
        End Get
        Set(ByVal Value As Byte)
            If mCanale.MinutiTest <> Value Then SetToBeSent()
            mCanale.MinutiTest = Value
        End Set
    End Property

    ''' <summary>
    ''' The number of the CT-BUS module that holds the channel.
    ''' </summary>
    Property ModuloEsterno() As Byte
        Get
            ModuloEsterno = mCanale.ModuloEsterno
        End Get
        Set(ByVal Value As Byte)
            mCanale.ModuloEsterno = Value
        End Set
    End Property

    Property NumeroUscita() As Byte
        Get
            NumeroUscita = mCanale.NumeroUscita
        End Get
        Set(ByVal Value As Byte)
            If mCanale.NumeroUscita <> Value Then SetToBeSent()
            mCanale.NumeroUscita = Value
        End Set
    End Property

    Property VoiceMSG() As Byte
        Get
            VoiceMSG = mCanale.VoiceMSG
        End Get
        Set(ByVal Value As Byte)
            If mCanale.VoiceMSG <> Value Then SetToBeSent()
            mCanale.VoiceMSG = Value
        End Set
    End Property

    ''' <summary>
    ''' The report code, one digit (0 to 9) a position, positions 1 to 9.
    ''' </summary>
    Property CodiceRapporto(ByVal Indice As Short) As Byte
        Get
            CodiceRapporto = mCanale.CodiceRapporto(Indice - 1)
        End Get
        Set(ByVal Value As Byte)
            If mCanale.CodiceRapporto(Indice - 1) <> Value Then SetToBeSent()
            mCanale.CodiceRapporto(Indice - 1) = Value
        End Set
    End Property

    ''' <summary>
    ''' The plant code sent with the reports, up to four characters.
    ''' </summary>
    Property CodiceImpianto() As String
        Get
            CodiceImpianto = Trim(mCanale.CodiceImpianto)
        End Get
        Set(ByVal Value As String)
            If StrComp(mCanale.CodiceImpianto, Value) <> 0 Then SetToBeSent()
            mCanale.CodiceImpianto = Value
        End Set
    End Property

    ''' <summary>
    ''' The SMS text, up to 160 characters.
    ''' </summary>
    Property SMS() As String
        Get
            SMS = mCanale.SMS
        End Get
        Set(ByVal Value As String)
            If StrComp(mCanale.SMS, Value) <> 0 Then SetToBeSent()
            mCanale.SMS = Value
        End Set
    End Property

    Property ToBeSend() As Boolean
        Get
            ToBeSend = mCanale.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mCanale.ToBeSend = Value
        End Set
    End Property

    ''' <summary>
    ''' Byte Indice (1 to 84) of the channel's events.
    ''' </summary>
    Default Property Carattere(ByVal Indice As Short) As Byte
        Get
            Carattere = mCanale.Eventi(Indice - 1)
        End Get
        Set(ByVal Value As Byte)
            If mCanale.Eventi(Indice - 1) <> Value Then SetToBeSent()
            mCanale.Eventi(Indice - 1) = Value
        End Set
    End Property

    Property Eventi(ByVal Indice As Short) As Byte
        Get
            Eventi = Carattere(Indice)
        End Get
        Set(ByVal Value As Byte)
            Carattere(Indice) = Value
        End Set
    End Property

    Property Evento(ByVal Indice As Short) As Byte
        Get
            Evento = Carattere(Indice)
        End Get
        Set(ByVal Value As Byte)
            Carattere(Indice) = Value
        End Set
    End Property

    ''' <summary>
    ''' The name of event Index (from 0) of the channel: two characters.
    ''' </summary>
    Public Function GetEventiCanale(ByVal Index As Short) As String
        Dim b(1) As Byte
        b(0) = mCanale.Eventi(2 + Index * 2)
        b(1) = mCanale.Eventi(3 + Index * 2)
        GetEventiCanale = System.Text.Encoding.GetEncoding("windows-1252").GetString(b)
    End Function

    ''' <summary>
    ''' True when the panel said, with the last event read, that the channel has more events.
    ''' </summary>
    Public Function MoreEvents() As Boolean
        Return mCanale.Eventi(1) = 1
    End Function

    ''' <summary>
    ''' Adds the event named Valore at the end of the list (Aggiungi True), or removes the first
    ''' event of that name, moving the later ones down (Aggiungi False). An add past the 41st
    ''' event is dropped; every add stores MoreEvents as the "more events" flag.
    ''' </summary>
    Public Sub LetEventiCanale(ByVal Valore As String, ByVal Aggiungi As Boolean, Optional ByVal MoreEvents As Int32 = 0)
        Dim n As Integer = mCanale.Eventi(0)
        Dim k As Integer
        If Aggiungi Then
            If 2 + n * 2 + 1 > N_EVENTI - 1 Then Exit Sub
            Dim b() As Byte = CUtente.FixedBytes(System.Text.Encoding.GetEncoding("windows-1252").GetBytes(Valore), 2, 0)
            mCanale.Eventi(2 + n * 2) = b(0)
            mCanale.Eventi(3 + n * 2) = b(1)
            mCanale.Eventi(0) = n + 1
            mCanale.Eventi(1) = MoreEvents
            SetToBeSent()
        Else
            For k = 0 To n - 1
                If StrComp(GetEventiCanale(k), Valore, CompareMethod.Binary) = 0 Then
                    Array.Copy(mCanale.Eventi, 4 + k * 2, mCanale.Eventi, 2 + k * 2, (n - 1 - k) * 2)
                    mCanale.Eventi(2 + (n - 1) * 2) = 0
                    mCanale.Eventi(3 + (n - 1) * 2) = 0
                    mCanale.Eventi(0) = n - 1
                    SetToBeSent()
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes the channel's record at pos and its SMS record right after it, then the XML under
    ''' XNode (or under the node passed, when XNode is not set). Returns the bytes written, 430.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim rk As rkCanale
        Dim rkS As rkSMS
        rk.init(mCanale)
        FilePut(FileNr, rk, pos)
        rkS.IDChar = CUtente.FixedBytes(StringToBytesArray(ID_SMS), 1, 0)
        rkS.Numero = mCanale.Numero
        rkS.ModuloEsterno = mCanale.ModuloEsterno
        rkS.Testo = CUtente.FixedBytes(StringToBytesArray(mCanale.SMS), L_SMS, 0)
        ReDim rkS.Void(50)
        FilePut(FileNr, rkS, pos + Len(rk))
        mCanale.SaveXml(IIf(XNode Is Nothing, xmlParentNode, XNode))
        Salva = Len(rk) + Len(rkS)
    End Function

    ''' <summary>
    ''' Reads the channel's record at RkNr and the SMS record after it; returns 430.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rk As rkCanale
        Dim rkS As rkSMS
        FileGet(FileNr, rk, RkNr)
        mCanale.init(rk)
        FileGet(FileNr, rkS, RkNr + Len(rk))
        mCanale.SMS = BytesArrayToString(rkS.Testo)
        Carica = Len(rk) + Len(rkS)
    End Function

    ''' <summary>
    ''' The key of the channel in the tree: "N07", or "N07-2" under a CT-BUS module's area node
    ''' ("NA03" plus the module digit).
    ''' </summary>
    Private Function Chiave(ByVal Radice As System.Windows.Forms.TreeNode) As String
        Chiave = mCanale.IDChar & Format(mCanale.Numero, "00")
        If Radice IsNot Nothing AndAlso Len(Radice.Name) > 4 Then Chiave = Chiave & "-" & Right(Radice.Name, 1)
    End Function

    ''' <summary>
    ''' One INI section per channel ("N07", "N07-2" for a module's), one key per field.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        Dim Sezione As String = Sezione_
        WritePrivateProfileString(Sezione, "Numero", CStr(mCanale.Numero), NomeProFile)
        WritePrivateProfileString(Sezione, "Nome", Trim(mCanale.Nome), NomeProFile)
        WritePrivateProfileString(Sezione, "Presente", CStr(mCanale.Presente), NomeProFile)
        WritePrivateProfileString(Sezione, "Area", CStr(mCanale.Area), NomeProFile)
        WritePrivateProfileString(Sezione, "Tipo", CStr(mCanale.Tipo), NomeProFile)
        WritePrivateProfileString(Sezione, "Opzioni", CStr(mCanale.Opzioni), NomeProFile)
        WritePrivateProfileString(Sezione, "RitardoAttivazione", CStr(mCanale.RitardoAttivazione), NomeProFile)
        WritePrivateProfileString(Sezione, "UMT_Attivazione", CStr(mCanale.UMT_Attivazione), NomeProFile)
        WritePrivateProfileString(Sezione, "IntervalloTest", CStr(mCanale.IntervalloTest), NomeProFile)
        WritePrivateProfileString(Sezione, "Oratest", CStr(mCanale.Oratest), NomeProFile)
        WritePrivateProfileString(Sezione, "MinutiTest", CStr(mCanale.MinutiTest), NomeProFile)
        WritePrivateProfileString(Sezione, "ModuloEsterno", CStr(mCanale.ModuloEsterno), NomeProFile)
        WritePrivateProfileString(Sezione, "NumeroUscita", CStr(mCanale.NumeroUscita), NomeProFile)
        WritePrivateProfileString(Sezione, "VoiceMSG", CStr(mCanale.VoiceMSG), NomeProFile)
        WritePrivateProfileString(Sezione, "CodiceRapporto", CUtente.ByteList(mCanale.CodiceRapporto), NomeProFile)
        WritePrivateProfileString(Sezione, "CodiceImpianto", mCanale.CodiceImpianto, NomeProFile)
        WritePrivateProfileString(Sezione, "SMS", mCanale.SMS, NomeProFile)
        WritePrivateProfileString(Sezione, "Eventi", CUtente.ByteList(mCanale.Eventi), NomeProFile)
    End Sub

    ''' <summary>
    ''' Reads the section named by Numero and ModuloEsterno, which must be set before (the
    ''' channels are created numbered). Fields are written directly: ToBeSend is not raised.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim Sezione As String = Sezione_
        Dim s As String = ""
        GetPrivateProfileString(Sezione, "Nome", "", s, 0, NomeProFile)
        mCanale.Nome = s
        mCanale.Presente = GetPrivateProfileInt(Sezione, "Presente", 0, NomeProFile)
        mCanale.Area = GetPrivateProfileInt(Sezione, "Area", 0, NomeProFile)
        mCanale.Tipo = GetPrivateProfileInt(Sezione, "Tipo", 0, NomeProFile)
        mCanale.Opzioni = GetPrivateProfileInt(Sezione, "Opzioni", 0, NomeProFile)
        mCanale.RitardoAttivazione = GetPrivateProfileInt(Sezione, "RitardoAttivazione", 0, NomeProFile)
        mCanale.UMT_Attivazione = GetPrivateProfileInt(Sezione, "UMT_Attivazione", 0, NomeProFile)
        mCanale.IntervalloTest = GetPrivateProfileInt(Sezione, "IntervalloTest", 0, NomeProFile)
        mCanale.Oratest = GetPrivateProfileInt(Sezione, "Oratest", 0, NomeProFile)
        mCanale.MinutiTest = GetPrivateProfileInt(Sezione, "MinutiTest", 0, NomeProFile)
        mCanale.NumeroUscita = GetPrivateProfileInt(Sezione, "NumeroUscita", 0, NomeProFile)
        mCanale.VoiceMSG = GetPrivateProfileInt(Sezione, "VoiceMSG", 0, NomeProFile)
        GetPrivateProfileString(Sezione, "CodiceRapporto", "", s, 0, NomeProFile)
        mCanale.CodiceRapporto = CUtente.FixedBytes(CUtente.ListBytes(s), N_CODICE_RAPPORTO, 0)
        GetPrivateProfileString(Sezione, "CodiceImpianto", "", s, 0, NomeProFile)
        mCanale.CodiceImpianto = s
        GetPrivateProfileString(Sezione, "SMS", "", s, 0, NomeProFile)
        mCanale.SMS = s
        GetPrivateProfileString(Sezione, "Eventi", "", s, 0, NomeProFile)
        mCanale.Eventi = CUtente.FixedBytes(CUtente.ListBytes(s), N_EVENTI, 0)
    End Sub

    Private ReadOnly Property Sezione_() As String
        Get
            Sezione_ = mCanale.IDChar & Format(mCanale.Numero, "00")
            If mCanale.ModuloEsterno <> 0 Then Sezione_ = Sezione_ & "-" & mCanale.ModuloEsterno
        End Get
    End Property

    ''' <summary>
    ''' Adds or updates the channel's row of the report table Canali, keyed like the connections'
    ''' rows by Numero plus 40 times the module, then adds a row of CanaliEventi for each of its
    ''' events: on a CE64 the event numbers in bytes 1 to NMAX_EV_CANALE_SEL, on a DEFENDER the
    ''' names listed after their count (byte 1), as the channel's page reads them. Only the
    ''' columns the tables have are filled.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim Tabella As DataTable = Recordsets.Canali.Table
        If Tabella Is Nothing OrElse Not Tabella.Columns.Contains("Numero") Then Exit Sub
        Dim Chiave As Integer = mCanale.Numero + mCanale.ModuloEsterno * 40
        Dim Riga As DataRow = Nothing
        For Each r As DataRow In Tabella.Rows
            If r.RowState <> DataRowState.Deleted AndAlso CInt(r("Numero")) = Chiave Then Riga = r
        Next
        Dim Nuova As Boolean = Riga Is Nothing
        If Nuova Then Riga = Tabella.NewRow()
        CUtente.ColonnaReport(Riga, "IDChar", mCanale.IDChar)
        CUtente.ColonnaReport(Riga, "Numero", Chiave)
        CUtente.ColonnaReport(Riga, "IdCentrale", ID_CENTRALE)
        CUtente.ColonnaReport(Riga, "Nome", Trim(mCanale.Nome))
        CUtente.ColonnaReport(Riga, "Presente", mCanale.Presente)
        CUtente.ColonnaReport(Riga, "Area", mCanale.Area)
        CUtente.ColonnaReport(Riga, "Tipo", mCanale.Tipo)
        CUtente.ColonnaReport(Riga, "Opzioni", mCanale.Opzioni)
        CUtente.ColonnaReport(Riga, "IntervalloTest", mCanale.IntervalloTest)
        CUtente.ColonnaReport(Riga, "CodiceImpianto", mCanale.CodiceImpianto)
        CUtente.ColonnaReport(Riga, "ModuloEsterno", mCanale.ModuloEsterno)
        If Nuova Then Tabella.Rows.Add(Riga)
        Recordsets.Canali.UpdateData()
        Dim Eventi As DataTable = Recordsets.CanaleEventi.Table
        If Eventi Is Nothing OrElse Not Eventi.Columns.Contains("Evento") Then Exit Sub
        Dim Defender As Boolean = Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.DEFENDER
        Dim i As Integer
        For i = 1 To IIf(Defender, Evento(1), Costanti.NMAX_EV_CANALE_SEL)
            If Defender OrElse Evento(i) > 0 Then
                Dim Ev As DataRow = Eventi.NewRow()
                CUtente.ColonnaReport(Ev, "IdCentrale", ID_CENTRALE)
                CUtente.ColonnaReport(Ev, "Canale", Chiave)
                If Defender Then CUtente.ColonnaReport(Ev, "Evento", GetEventiCanale(i - 1)) Else CUtente.ColonnaReport(Ev, "Evento", Evento(i))
                Eventi.Rows.Add(Ev)
            End If
        Next
        Recordsets.CanaleEventi.UpdateData()
    End Sub

    Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        If Radice Is Nothing Then Exit Sub
        Radice.Nodes.Add(Chiave(Radice), Chiave(Radice) & ": " & Trim(mCanale.Nome), 25)
    End Sub

    Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        If Radice Is Nothing Then Exit Sub
        ' The selection is cleared first when it is the node being removed.
        If tvwCorr.SelectedNode Is Radice Then tvwCorr.SelectedNode = Nothing
        Radice.Remove()
    End Sub

    ''' <summary>
    ''' Detaches the channel from an area that is emptied. The field is set directly, so ToBeSend
    ''' is not raised.
    ''' </summary>
    Public Sub SganciaAreaComune()
        mCanale.Area = 0
    End Sub
End Class
