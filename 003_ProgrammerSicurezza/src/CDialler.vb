Option Strict Off
Option Explicit On

''' <summary>
''' The telephone communicator of the panel, or of a CT-BUS module (Numero is the module's
''' number): its option bytes (default property, from 1), the area options, the phone book mask
''' of the connections, the SMS subscriber and the SIM data.
''' </summary>
Friend Class CDialler

    ''' <summary>
    ''' These counts size both the record arrays (VBFixedArray and SizeConst) and the value-object
    ''' arrays. Changing one changes the record length, so Void must shrink or grow to keep the 215
    ''' checked at construction.
    ''' </summary>
    Private Const N_OPZIONI As Integer = 8
    Private Const N_CONNESSIONI As Integer = 8
    Private Const N_ABBONATO_SMS As Integer = 8

    ''' <summary>
    ''' The record in the plant file, packed: 1 + 1 + 8 + 2 + 8 + 8 + 1 + 1 + 1 + 1 + 1 + 1 + 1
    ''' + 1 + 2 + 2 + 2 + 173 = 215 bytes. A new field takes its bytes out of Void.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkDialler
        ''' <summary>
        ''' IDChar is a single byte on file. The value object's string is turned into bytes and
        ''' passed through CUtente.FixedBytes with length 1 and filler 0, so the record field is
        ''' built to the one-byte SizeConst.
        ''' </summary>
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        Public Numero As Byte
        ''' <summary>
        ''' VBFixedArray takes the upper bound, so N_OPZIONI - 1 = 7 gives 8 elements. That matches
        ''' SizeConst, and FilePut and FileGet move exactly these 8 bytes.
        ''' </summary>
        <VBFixedArray(N_OPZIONI - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=N_OPZIONI)> Public Opzioni() As Byte
        Public OpzioniArea As Short
        <VBFixedArray(N_CONNESSIONI - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=N_CONNESSIONI)> Public Connessioni() As Byte
        <VBFixedArray(N_ABBONATO_SMS - 1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=N_ABBONATO_SMS)> Public AbbonatoSMS() As Byte
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public NumeroSicurezza() As Byte
        Public Prefisso As Byte
        Public IndCentrale As Byte
        Public SogliaSIM As Byte
        Public GiornoSIM As Byte
        Public MeseSIM As Byte
        Public AnnoSIM As Byte
        Public CanaliADAttivi As Byte
        ''' <summary>
        ''' The three Short fields take 2 bytes each in the packed record. With Pack:=1 no padding
        ''' is inserted before them after the odd run of single bytes.
        ''' </summary>
        Public TempoBlocco As Short
        Public CodiceDTMF As Short
        ''' <summary>
        ''' The pending-send flag is persisted as a 2-byte Short, not a Boolean. That way a dialler
        ''' loaded from the plant file remembers whether it still has to be sent.
        ''' </summary>
        Public ToBeSend As Short
        ''' <summary>
        ''' The 173 reserve bytes bring the record to 215. Any field added above must take exactly
        ''' its size from here, or every following record in the file shifts.
        ''' </summary>
        <VBFixedArray(172), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=173)> Public Void() As Byte

        ''' <summary>
        ''' Builds the on-disk record from the in-memory value object. The arrays are cloned, so
        ''' writing the record cannot alias the live dialler's arrays.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkDiallerVO)
            IDChar = CUtente.FixedBytes(StringToBytesArray(valueObject.IDChar), 1, 0)
            Numero = valueObject.Numero
            Opzioni = valueObject.Opzioni.Clone
            OpzioniArea = valueObject.OpzioniArea
            Connessioni = valueObject.Connessioni.Clone
            AbbonatoSMS = valueObject.AbbonatoSMS.Clone
            ' The filler is &HFF, the same value the dialler uses for no security call.
            NumeroSicurezza = CUtente.FixedBytes(StringToBytesArray(valueObject.NumeroSicurezza), 1, &HFF)
            Prefisso = valueObject.Prefisso
            IndCentrale = valueObject.IndCentrale
            SogliaSIM = valueObject.SogliaSIM
            GiornoSIM = valueObject.GiornoSIM
            MeseSIM = valueObject.MeseSIM
            AnnoSIM = valueObject.AnnoSIM
            CanaliADAttivi = valueObject.CanaliADAttivi
            TempoBlocco = valueObject.TempoBlocco
            CodiceDTMF = valueObject.CodiceDTMF
            ' The Boolean is converted to a Short through BooleanToUInt16. UInt16ToBoolean in
            ' rkDiallerVO.init reverses it on load.
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
            ' Void is re-dimensioned to 173 zeroed bytes on every conversion, so FilePut always
            ' writes full padding rather than a Nothing array.
            ReDim Void(172)
        End Sub
    End Structure

    ''' <summary>
    ''' This is the in-memory form of the record. Text fields are Strings, ToBeSend is a Boolean,
    ''' and there is no padding; rkDialler.init and this structure's init convert between the two
    ''' forms.
    ''' </summary>
    Private Structure rkDiallerVO
        Dim IDChar As String
        Dim Numero As Byte
        Dim Opzioni() As Byte
        Dim OpzioniArea As Short
        Dim Connessioni() As Byte
        Dim AbbonatoSMS() As Byte
        Dim NumeroSicurezza As String
        Dim Prefisso As Byte
        Dim IndCentrale As Byte
        Dim SogliaSIM As Byte
        Dim GiornoSIM As Byte
        Dim MeseSIM As Byte
        Dim AnnoSIM As Byte
        Dim CanaliADAttivi As Byte
        Dim TempoBlocco As Short
        Dim CodiceDTMF As Short
        Dim ToBeSend As Boolean

        ''' <summary>
        ''' Must run before any indexed property is used; until then the three arrays are Nothing.
        ''' The constructor calls it first.
        ''' </summary>
        Public Sub Initialize()
            ReDim Opzioni(N_OPZIONI - 1)
            ReDim Connessioni(N_CONNESSIONI - 1)
            ReDim AbbonatoSMS(N_ABBONATO_SMS - 1)
        End Sub

        ''' <summary>
        ''' Fills the value object from a record read by FileGet. It replaces every field, Numero
        ''' and ToBeSend included.
        ''' </summary>
        Public Sub init(ByVal record As rkDialler)
            IDChar = BytesArrayToString(record.IDChar)
            Numero = record.Numero
            ' The record arrays go through FixedBytes with their N_ constants, so the value object
            ' gets arrays of its own sized for the 1-to-8 indexed properties.
            Opzioni = CUtente.FixedBytes(record.Opzioni, N_OPZIONI, 0)
            OpzioniArea = record.OpzioniArea
            Connessioni = CUtente.FixedBytes(record.Connessioni, N_CONNESSIONI, 0)
            AbbonatoSMS = CUtente.FixedBytes(record.AbbonatoSMS, N_ABBONATO_SMS, 0)
            ' Windows-1252 maps byte 255 to ChrW(255). That is the constructor's value for no
            ' security call, so that state survives a load.
            NumeroSicurezza = System.Text.Encoding.GetEncoding("windows-1252").GetString(record.NumeroSicurezza)
            Prefisso = record.Prefisso
            IndCentrale = record.IndCentrale
            SogliaSIM = record.SogliaSIM
            GiornoSIM = record.GiornoSIM
            MeseSIM = record.MeseSIM
            AnnoSIM = record.AnnoSIM
            CanaliADAttivi = record.CanaliADAttivi
            TempoBlocco = record.TempoBlocco
            CodiceDTMF = record.CodiceDTMF
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
        End Sub

        ''' <summary>
        ''' A copy with arrays of its own, so two diallers never share them.
        ''' </summary>
        Public Function Copia() As rkDiallerVO
            ' Assigning Me copies the value-type fields, but the three arrays would still be
            ' shared references. That is why each is cloned below.
            Copia = Me
            Copia.Opzioni = Opzioni.Clone
            Copia.Connessioni = Connessioni.Clone
            Copia.AbbonatoSMS = AbbonatoSMS.Clone
        End Function

        ''' <summary>
        ''' Appends one DIALLER element with a child per field; byte arrays are written as their
        ''' values separated by commas.
        ''' </summary>
        Public Sub SaveXml(ByVal xparent As System.Xml.XmlNode)
            ' Without a parent node nothing is written, and the call returns silently.
            If xparent Is Nothing Then Exit Sub
            ' The element is created through the parent's OwnerDocument, so xparent must be a node
            ' inside a document.
            Dim xmod As System.Xml.XmlNode = xparent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "DIALLER", "")
            xparent.AppendChild(xmod)
            ' NumeroSicurezza and ToBeSend are not among the children written to the XML.
            CUtente.AddXml(xmod, "IDChar", IDChar)
            CUtente.AddXml(xmod, "Numero", Numero)
            CUtente.AddXml(xmod, "Opzioni", CUtente.ByteList(Opzioni))
            CUtente.AddXml(xmod, "OpzioniArea", OpzioniArea)
            CUtente.AddXml(xmod, "Connessioni", CUtente.ByteList(Connessioni))
            CUtente.AddXml(xmod, "AbbonatoSMS", CUtente.ByteList(AbbonatoSMS))
            CUtente.AddXml(xmod, "Prefisso", Prefisso)
            CUtente.AddXml(xmod, "IndCentrale", IndCentrale)
            CUtente.AddXml(xmod, "SogliaSIM", SogliaSIM)
            CUtente.AddXml(xmod, "GiornoSIM", GiornoSIM)
            CUtente.AddXml(xmod, "MeseSIM", MeseSIM)
            CUtente.AddXml(xmod, "AnnoSIM", AnnoSIM)
            CUtente.AddXml(xmod, "CanaliADAttivi", CanaliADAttivi)
            CUtente.AddXml(xmod, "TempoBlocco", TempoBlocco)
            CUtente.AddXml(xmod, "CodiceDTMF", CodiceDTMF)
        End Sub
    End Structure

    ''' <summary>
    ''' This is the XML node set through XNode. When it is set, Salva writes here instead of to the
    ''' node the caller passes.
    ''' </summary>
    Private xmlParentNode As System.Xml.XmlNode
    ''' <summary>
    ''' The parent may be Nothing. Only SetToBeSent reads it, and it checks for Nothing first.
    ''' </summary>
    Private mParent As CCentrale
    ''' <summary>
    ''' mDialler holds all of the dialler's state. Being a structure, plain assignment copies its
    ''' fields but shares its arrays, so copies between diallers go through Copia.
    ''' </summary>
    Private mDialler As rkDiallerVO

    ''' <summary>
    ''' A new dialler has every option clear, no security call (255) and nothing to send. The
    ''' parent may be Nothing.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        ' Len on a structure with VBFixedArray and fixed-length fields gives the size FilePut will
        ' write. This is the figure Salva and Carica return.
        Dim rk As rkDialler
        ' Guards the layout above: Len must give 215. The check only warns.
        If Len(rk) <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len(rk))
        End If
        mParent = parent
        ' The arrays are created before anything else. Numero stays 0 until the owner sets it.
        mDialler.Initialize()
        mDialler.IDChar = ID_DIALLER
        ' ChrW(255) encodes to byte 255 under windows-1252, the none value stored in the record.
        mDialler.NumeroSicurezza = ChrW(255)
        mDialler.ToBeSend = False
    End Sub

    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Takes every value of Dialler except its number, which stays the one of the module or panel
    ''' that holds this dialler.
    ''' </summary>
    Public Sub init(ByVal Dialler As CDialler)
        ' The number is saved first because the whole value object is about to be replaced.
        Dim Numero As Byte = mDialler.Numero
        ' Copia gives this dialler arrays of its own. Later edits here therefore do not change
        ' Dialler's options, mask or subscriber bytes.
        mDialler = Dialler.mDialler.Copia()
        mDialler.Numero = Numero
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
            IDChar = mDialler.IDChar
        End Get
    End Property

    ''' <summary>
    ''' Marks the dialler for sending. A CT-BUS module's dialler (DEFENDER family) also clears the
    ''' module's CRC on an editable parent.
    ''' </summary>
    Private Sub SetToBeSent()
        ' The flag is raised first. Without a parent, or when editing is disabled, that is the
        ' only effect.
        mDialler.ToBeSend = True
        If mParent Is Nothing Then Exit Sub
        If Not mParent.EditEnabled Then Exit Sub
        ' The module is looked up by the dialler's own number. The Nothing check covers a number
        ' that has no module, and then only the flag is set.
        If Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.DEFENDER Then
            Dim m As CModuloEsterno = mParent.GetMPE(mDialler.Numero)
            If m IsNot Nothing Then m.AzzeraCRC(0)
        End If
    End Sub

    ''' <summary>
    ''' The setter does not mark the dialler for sending. Numero is also the key used for the INI
    ''' section, the report row and the GetMPE lookup.
    ''' </summary>
    Property Numero() As Byte
        Get
            Numero = mDialler.Numero
        End Get
        Set(ByVal Value As Byte)
            mDialler.Numero = Value
        End Set
    End Property

    ''' <summary>
    ''' Option byte Index, from 1 to 8.
    ''' </summary>
    Default Property Item(ByVal Index As Short) As Byte
        Get
            ' Index runs from 1 to 8 and maps to elements 0 to 7. An Index of 0 or 9 throws
            ' IndexOutOfRangeException.
            Item = mDialler.Opzioni(Index - 1)
        End Get
        Set(ByVal Value As Byte)
            ' The old value is compared before the write, so assigning an equal value leaves
            ' ToBeSend and the module CRC untouched. The other setters below follow the same
            ' pattern.
            If mDialler.Opzioni(Index - 1) <> Value Then SetToBeSent()
            mDialler.Opzioni(Index - 1) = Value
        End Set
    End Property

    Property OpzioniArea() As Short
        Get
            OpzioniArea = mDialler.OpzioniArea
        End Get
        Set(ByVal Value As Short)
            If mDialler.OpzioniArea <> Value Then SetToBeSent()
            mDialler.OpzioniArea = Value
        End Set
    End Property

    ''' <summary>
    ''' Byte Index (1 to 8) of the phone book mask: bit b of byte w set means connection
    ''' (w - 1) * 8 + b + 1 is defined.
    ''' </summary>
    Property Connessioni(ByVal Index As Short) As Byte
        Get
            ' Example: connection 11 has w = 2 and b = 2, since (2 - 1) * 8 + 2 + 1 = 11. It is
            ' therefore bit 2 (value 4) of Connessioni(2), which is element 1 of the array.
            Connessioni = mDialler.Connessioni(Index - 1)
        End Get
        Set(ByVal Value As Byte)
            If mDialler.Connessioni(Index - 1) <> Value Then SetToBeSent()
            mDialler.Connessioni(Index - 1) = Value
        End Set
    End Property

    ''' <summary>
    ''' The eight subscriber bytes use the same 1-to-8 indexing, with the same out-of-range
    ''' exception.
    ''' </summary>
    Property AbbonatoSMS(ByVal Index As Short) As Byte
        Get
            AbbonatoSMS = mDialler.AbbonatoSMS(Index - 1)
        End Get
        Set(ByVal Value As Byte)
            If mDialler.AbbonatoSMS(Index - 1) <> Value Then SetToBeSent()
            mDialler.AbbonatoSMS(Index - 1) = Value
        End Set
    End Property

    ''' <summary>
    ''' One character: the connection of the security call, 255 for none.
    ''' </summary>
    Property NumeroSicurezza() As String
        Get
            NumeroSicurezza = mDialler.NumeroSicurezza
        End Get
        Set(ByVal Value As String)
            ' StrComp uses binary comparison here, since the file sets no Option Compare. Any
            ' difference in character code marks the change.
            If StrComp(mDialler.NumeroSicurezza, Value) <> 0 Then SetToBeSent()
            mDialler.NumeroSicurezza = Value
        End Set
    End Property

    Property Prefisso() As Byte
        Get
            Prefisso = mDialler.Prefisso
        End Get
        Set(ByVal Value As Byte)
            If mDialler.Prefisso <> Value Then SetToBeSent()
            mDialler.Prefisso = Value
        End Set
    End Property

    Property IndCentrale() As Byte
        Get
            IndCentrale = mDialler.IndCentrale
        End Get
        Set(ByVal Value As Byte)
            If mDialler.IndCentrale <> Value Then SetToBeSent()
            mDialler.IndCentrale = Value
        End Set
    End Property

    Property SogliaSIM() As Byte
        Get
            SogliaSIM = mDialler.SogliaSIM
        End Get
        Set(ByVal Value As Byte)
            If mDialler.SogliaSIM <> Value Then SetToBeSent()
            mDialler.SogliaSIM = Value
        End Set
    End Property

    Property GiornoSIM() As Byte
        Get
            GiornoSIM = mDialler.GiornoSIM
        End Get
        Set(ByVal Value As Byte)
            If mDialler.GiornoSIM <> Value Then SetToBeSent()
            mDialler.GiornoSIM = Value
        End Set
    End Property

    Property MeseSIM() As Byte
        Get
            MeseSIM = mDialler.MeseSIM
        End Get
        Set(ByVal Value As Byte)
            If mDialler.MeseSIM <> Value Then SetToBeSent()
            mDialler.MeseSIM = Value
        End Set
    End Property

    ''' <summary>
    ''' The SIM's expiry year counted from 2008.
    ''' </summary>
    Property AnnoSIM() As Byte
        Get
            AnnoSIM = mDialler.AnnoSIM
        End Get
        Set(ByVal Value As Byte)
            If mDialler.AnnoSIM <> Value Then SetToBeSent()
            mDialler.AnnoSIM = Value
        End Set
    End Property

    ''' <summary>
    ''' One bit per AD channel (channel n is bit n - 1).
    ''' </summary>
    Property CanaliADAttivi() As Byte
        Get
            CanaliADAttivi = mDialler.CanaliADAttivi
        End Get
        Set(ByVal Value As Byte)
            If mDialler.CanaliADAttivi <> Value Then SetToBeSent()
            mDialler.CanaliADAttivi = Value
        End Set
    End Property

    Property TempoBlocco() As Short
        Get
            TempoBlocco = mDialler.TempoBlocco
        End Get
        Set(ByVal Value As Short)
            If mDialler.TempoBlocco <> Value Then SetToBeSent()
            mDialler.TempoBlocco = Value
        End Set
    End Property

    Property CodiceDTMF() As Short
        Get
            CodiceDTMF = mDialler.CodiceDTMF
        End Get
        Set(ByVal Value As Short)
            If mDialler.CodiceDTMF <> Value Then SetToBeSent()
            mDialler.CodiceDTMF = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter writes the flag directly and skips SetToBeSent. Clearing it after a send
    ''' therefore does not reset the module CRC.
    ''' </summary>
    Property ToBeSend() As Boolean
        Get
            ToBeSend = mDialler.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mDialler.ToBeSend = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the record at pos, then the XML under XNode (or under the node passed, when XNode
    ''' is not set). Returns the record size, 215.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        ' A fresh record is built on each save from the current value object.
        Dim rk As rkDialler
        rk.init(mDialler)
        ' pos is passed straight to FilePut as the position of the record in the open file FileNr.
        FilePut(FileNr, rk, pos)
        ' IIf evaluates both arguments and returns an Object. With Option Strict Off it is
        ' converted back to XmlNode when passed to SaveXml.
        mDialler.SaveXml(IIf(XNode Is Nothing, xmlParentNode, XNode))
        ' The size returned is the one FilePut wrote, so the caller can advance to the next
        ' record.
        Salva = Len(rk)
    End Function

    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rk As rkDialler
        FileGet(FileNr, rk, RkNr)
        ' The record's number and pending flag replace the current ones. This differs from
        ' CDialler.init, which keeps the number.
        mDialler.init(rk)
        Carica = Len(rk)
    End Function

    ''' <summary>
    ''' One INI section ("D" and the number), one key per field.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        ' Example: with IDChar "D" and Numero 3 the section is named D3. Importa builds the same
        ' name, so Numero must be set before either call.
        Dim Sezione As String = mDialler.IDChar & mDialler.Numero
        WritePrivateProfileString(Sezione, "Opzioni", CUtente.ByteList(mDialler.Opzioni), NomeProFile)
        WritePrivateProfileString(Sezione, "OpzioniArea", CStr(mDialler.OpzioniArea), NomeProFile)
        WritePrivateProfileString(Sezione, "Connessioni", CUtente.ByteList(mDialler.Connessioni), NomeProFile)
        WritePrivateProfileString(Sezione, "AbbonatoSMS", CUtente.ByteList(mDialler.AbbonatoSMS), NomeProFile)
        ' The security connection is written as the number of its single byte, not as a character.
        ' The none value therefore appears as 255.
        WritePrivateProfileString(Sezione, "NumeroSicurezza", CUtente.ByteList(CUtente.FixedBytes(StringToBytesArray(mDialler.NumeroSicurezza), 1, &HFF)), NomeProFile)
        WritePrivateProfileString(Sezione, "Prefisso", CStr(mDialler.Prefisso), NomeProFile)
        WritePrivateProfileString(Sezione, "IndCentrale", CStr(mDialler.IndCentrale), NomeProFile)
        WritePrivateProfileString(Sezione, "SogliaSIM", CStr(mDialler.SogliaSIM), NomeProFile)
        WritePrivateProfileString(Sezione, "GiornoSIM", CStr(mDialler.GiornoSIM), NomeProFile)
        WritePrivateProfileString(Sezione, "MeseSIM", CStr(mDialler.MeseSIM), NomeProFile)
        WritePrivateProfileString(Sezione, "AnnoSIM", CStr(mDialler.AnnoSIM), NomeProFile)
        WritePrivateProfileString(Sezione, "CanaliADAttivi", CStr(mDialler.CanaliADAttivi), NomeProFile)
        WritePrivateProfileString(Sezione, "TempoBlocco", CStr(mDialler.TempoBlocco), NomeProFile)
        WritePrivateProfileString(Sezione, "CodiceDTMF", CStr(mDialler.CodiceDTMF), NomeProFile)
    End Sub

    ''' <summary>
    ''' Reads the section of this dialler's number. Fields are written directly: ToBeSend is not
    ''' raised.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim Sezione As String = mDialler.IDChar & mDialler.Numero
        Dim s As String = ""
        ' A missing key leaves the default "", which FixedBytes then fills out with zeros for the
        ' array fields.
        GetPrivateProfileString(Sezione, "Opzioni", "", s, 0, NomeProFile)
        mDialler.Opzioni = CUtente.FixedBytes(CUtente.ListBytes(s), N_OPZIONI, 0)
        ' Missing keys read as 0. The Integer result is narrowed on assignment, so a value too
        ' large for Byte or Short raises OverflowException.
        mDialler.OpzioniArea = GetPrivateProfileInt(Sezione, "OpzioniArea", 0, NomeProFile)
        GetPrivateProfileString(Sezione, "Connessioni", "", s, 0, NomeProFile)
        mDialler.Connessioni = CUtente.FixedBytes(CUtente.ListBytes(s), N_CONNESSIONI, 0)
        GetPrivateProfileString(Sezione, "AbbonatoSMS", "", s, 0, NomeProFile)
        mDialler.AbbonatoSMS = CUtente.FixedBytes(CUtente.ListBytes(s), N_ABBONATO_SMS, 0)
        GetPrivateProfileString(Sezione, "NumeroSicurezza", "", s, 0, NomeProFile)
        ' This mirrors the export. A missing key gives the &HFF filler, which decodes to
        ' ChrW(255), no security call.
        mDialler.NumeroSicurezza = System.Text.Encoding.GetEncoding("windows-1252").GetString(CUtente.FixedBytes(CUtente.ListBytes(s), 1, &HFF))
        mDialler.Prefisso = GetPrivateProfileInt(Sezione, "Prefisso", 0, NomeProFile)
        mDialler.IndCentrale = GetPrivateProfileInt(Sezione, "IndCentrale", 0, NomeProFile)
        mDialler.SogliaSIM = GetPrivateProfileInt(Sezione, "SogliaSIM", 0, NomeProFile)
        mDialler.GiornoSIM = GetPrivateProfileInt(Sezione, "GiornoSIM", 0, NomeProFile)
        mDialler.MeseSIM = GetPrivateProfileInt(Sezione, "MeseSIM", 0, NomeProFile)
        mDialler.AnnoSIM = GetPrivateProfileInt(Sezione, "AnnoSIM", 0, NomeProFile)
        mDialler.CanaliADAttivi = GetPrivateProfileInt(Sezione, "CanaliADAttivi", 0, NomeProFile)
        mDialler.TempoBlocco = GetPrivateProfileInt(Sezione, "TempoBlocco", 0, NomeProFile)
        mDialler.CodiceDTMF = GetPrivateProfileInt(Sezione, "CodiceDTMF", 0, NomeProFile)
    End Sub

    ''' <summary>
    ''' Adds or updates the dialler's row of the report table Dialler, keyed by Numero. Only the
    ''' columns the table has are filled.
    ''' </summary>
    Public Sub CreaDBReport()
        ' This is the shared report table. Without it, or without a Numero column, the method
        ' returns before touching any row.
        Dim Tabella As DataTable = Recordsets.Dialler.Table
        If Tabella Is Nothing OrElse Not Tabella.Columns.Contains("Numero") Then Exit Sub
        Dim Riga As DataRow = Nothing
        For Each r As DataRow In Tabella.Rows
            ' Deleted rows are skipped, because reading their values would throw. If several rows
            ' carry the same number, the last one found is updated.
            If r.RowState <> DataRowState.Deleted AndAlso CInt(r("Numero")) = mDialler.Numero Then Riga = r
        Next
        ' A new row is added to the table only after all its columns are filled.
        Dim Nuova As Boolean = Riga Is Nothing
        If Nuova Then Riga = Tabella.NewRow()
        CUtente.ColonnaReport(Riga, "IDChar", mDialler.IDChar)
        CUtente.ColonnaReport(Riga, "Numero", mDialler.Numero)
        CUtente.ColonnaReport(Riga, "OpzioniArea", mDialler.OpzioniArea)
        CUtente.ColonnaReport(Riga, "Prefisso", mDialler.Prefisso)
        CUtente.ColonnaReport(Riga, "IndCentrale", mDialler.IndCentrale)
        CUtente.ColonnaReport(Riga, "SogliaSIM", mDialler.SogliaSIM)
        CUtente.ColonnaReport(Riga, "TempoBlocco", mDialler.TempoBlocco)
        CUtente.ColonnaReport(Riga, "CodiceDTMF", mDialler.CodiceDTMF)
        If Nuova Then Tabella.Rows.Add(Riga)
        ' The table's data is pushed on every call, whether a row was added or updated.
        Recordsets.Dialler.UpdateData()
    End Sub
End Class
