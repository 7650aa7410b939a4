' Keeps one virtual input/output module's settings in memory, saves and loads them as a fixed
' 215-byte binary record plus an XML element, and links them to an attached CModuloInOut.
' rkModuloVO is the working copy held in mModulo, and rkModulo is its packed file image; the two
' init methods convert between them. Terminal occupancy is a bitmask in MorsettiOccupati with a
' running count in NumeroMorsettiVirtualiAttivi, and addToModule and RemoveFromModule update both
' together. The terminal and linking methods set ToBeSent, which callers read and clear through
' the property.
Option Explicit On
Imports System.Runtime.InteropServices

Friend Class CModuloVirtuale
    ''' <summary>
    ''' Working copy of the record: flags are Shorts holding -1 for true and 0 for false, and IDChar
    ''' is a String rather than the one-byte array used on file.
    ''' </summary>
    Structure rkModuloVO
        ''' <summary>
        ''' Allocates the four-byte serial number (indexes 0 to 3) so the SerialNumber property
        ''' setter can write into it element by element.
        ''' </summary>
        Sub Initialize()
            ReDim SerialNumber(3)
        End Sub
        Sub init(ByVal record As rkModulo)
            With record
                IDChar = BytesArrayToString(.IDChar)
                ' Takes the record's array reference instead of copying its elements.
                SerialNumber = .SerialNumber
                InOut = .InOut
                Attivo = .Attivo
                Mors_4_8 = .Mors_4_8
                Index = .Index
                MorsettiOccupati = .MorsettiOccupati
                Indirizzo = .Indirizzo
                NumeroMorsettiVirtualiAttivi = .NumeroMorsettiVirtualiAttivi
                MPE_Number = .MPE_Number
            End With
        End Sub
        ''' <summary>
        ''' Appends one MODULO_VIRTUALE element under xmodules, with one child per field; it does
        ''' nothing when no parent node is given.
        ''' </summary>
        Sub SaveXml(ByVal xmodules As Xml.XmlNode)
            If xmodules Is Nothing Then Exit Sub

            Dim xmodule As Xml.XmlNode
            Dim child As Xml.XmlNode
            Dim i As Integer
            Dim strTmp As String

            xmodule = xmodules.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, XML_TAG_MODULO_VIRTUALI, "")
            xmodules.AppendChild(xmodule)

            child = xmodule.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            child.InnerText = IDChar
            xmodule.AppendChild(child)
            child = xmodule.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "SerialNumber", "")
            strTmp = ""
            ' Only bytes 1 to 3 are written, each as two uppercase hex digits, so bytes {0, &H12,
            ' &HAB, &H5} give "12AB05".
            For i = 1 To 3
                strTmp = strTmp & SerialNumber(i).ToString("X2")
            Next
            child.InnerText = strTmp
            xmodule.AppendChild(child)
            child = xmodule.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "InOut", "")
            ' Converting a Short flag to String writes "-1" for true and "0" for false.
            child.InnerText = CType(InOut, String)
            xmodule.AppendChild(child)
            child = xmodule.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Attivo", "")
            child.InnerText = CType(Attivo, String)
            xmodule.AppendChild(child)

            child = xmodule.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Mors_4_8", "")
            child.InnerText = CType(Mors_4_8, String)
            xmodule.AppendChild(child)
            child = xmodule.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Indirizzo", "")
            child.InnerText = CType(Indirizzo, String)
            xmodule.AppendChild(child)
            child = xmodule.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MorsettiOccupati", "")
            child.InnerText = CType(MorsettiOccupati, String)
            xmodule.AppendChild(child)
            child = xmodule.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Index", "")
            child.InnerText = CType(Index, String)
            xmodule.AppendChild(child)
            child = xmodule.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "NumeroMorsettiVirtualiAttivi", "")
            child.InnerText = CType(NumeroMorsettiVirtualiAttivi, String)
            xmodule.AppendChild(child)
        End Sub
        ''' <summary>
        ''' Recognises a node written by SaveXml by its tag name alone.
        ''' </summary>
        Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            If node.Name = XML_TAG_MODULO_VIRTUALI Then Return True
            Return False
        End Function
        Public IDChar As String
        Public SerialNumber() As Byte
        Public InOut As Short
        Public Attivo As Short
        Public Mors_4_8 As Short
        Public Indirizzo As Byte
        Public MorsettiOccupati As Byte
        Public Index As Byte
        Public NumeroMorsettiVirtualiAttivi As Byte
        Public MPE_Number As Byte
    End Structure

    ' for the file structure
    <StructLayout(LayoutKind.Sequential, pack:=1)> Structure rkModulo
        ''' <summary>
        ''' Fills the file image from the working copy before FilePut writes it.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkModuloVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            SerialNumber = valueObject.SerialNumber
            InOut = BooleanToUInt16(valueObject.InOut)
            Attivo = BooleanToUInt16(valueObject.Attivo)
            Mors_4_8 = BooleanToUInt16(valueObject.Mors_4_8)
            Index = valueObject.Index
            MorsettiOccupati = valueObject.MorsettiOccupati
            Indirizzo = valueObject.Indirizzo
            NumeroMorsettiVirtualiAttivi = valueObject.NumeroMorsettiVirtualiAttivi
            MPE_Number = valueObject.MPE_Number
        End Sub
        ''' <summary>
        ''' With pack 1 the fields follow this declaration order with no gaps: 1 + 4 + 3×2 + 5 + 199
        ''' = 215 bytes, the size the constructor checks. Reordering or resizing any field changes
        ''' the file format.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=1), VBFixedArray(0)> Public IDChar As Byte()
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=4), VBFixedArray(3)> Public SerialNumber() As Byte
        Public InOut As Short
        Public Attivo As Short
        Public Mors_4_8 As Short
        Public Indirizzo As Byte
        Public Index As Byte
        Public MorsettiOccupati As Byte
        Public NumeroMorsettiVirtualiAttivi As Byte
        Public MPE_Number As Byte
        ''' <summary>
        ''' Padding that brings the record up to its fixed length.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=199), VBFixedArray(198)> Public Void As Byte()
    End Structure

    ''' <summary>
    ''' In-memory state of this virtual module; it is saved and loaded as a whole by Salva and
    ''' Carica.
    ''' </summary>
    Private mModulo As rkModuloVO
    ''' <summary>
    ''' Physical module currently linked, or Nothing; terminal changes are forwarded to it only when
    ''' it is set.
    ''' </summary>
    Private Modulo As CModuloInOut
    Private mTobeSent As Boolean
    Private mParent As CModuloWL

    Public Const XML_TAG_MODULO_VIRTUALI As String = "MODULO_VIRTUALE"

    ''' <summary>
    ''' Writes the binary record at position pos and the XML element under xmlParentNode. It returns
    ''' the record length (215), so callers can advance to the next position.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer
        Dim r As New rkModulo()
        r.init(mModulo)
        FilePut(FileNr, r, pos)
        mModulo.SaveXml(xmlParentNode)
        Salva = Len(r)
    End Function

    ''' <summary>
    ''' Reads record number RkNr into the working copy and returns the record length.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim r As New rkModulo
        FileGet(FileNr, r, RkNr)
        mModulo.init(r)
        Carica = Len(r)
    End Function

    Private Sub Class_Initialize_Renamed(ByVal parent As CModuloWL)
        Dim r As New rkModulo
        ' Len on the structure gives the record size that FileGet and FilePut use; any value other
        ' than 215 means the layout has drifted from the file format.
        If Len(r) <> 215 Then
            MessageBox.Show(Me.ToString() & " record size invalid " & CStr(Len(r)))
        End If

        mParent = parent
        ' Allocates the serial array before the defaults are set: identifier "v", input, 4
        ' terminals, no terminals occupied and no module attached.
        mModulo.Initialize()
        mModulo.IDChar = "v"
        ReDim mModulo.SerialNumber(3)
        mModulo.Attivo = 0
        mModulo.Mors_4_8 = 0
        mModulo.InOut = -1
        mModulo.Indirizzo = 0
        mModulo.Index = 0
        mModulo.MorsettiOccupati = 0
        mModulo.NumeroMorsettiVirtualiAttivi = 0
        Modulo = Nothing
        mTobeSent = False
    End Sub

    Public Sub New(ByVal parent As CModuloWL)
        Class_Initialize_Renamed(parent)
    End Sub

    Public Property ToBeSent() As Boolean
        Get
            ToBeSent = mTobeSent
        End Get
        Set(ByVal value As Boolean)
            mTobeSent = value
        End Set
    End Property

    Public WriteOnly Property Parent() As CModuloWL
        Set(ByVal value As CModuloWL)
            mParent = value
        End Set
    End Property

    Public Property MPE_Number() As Byte
        Get
            Return mModulo.MPE_Number
        End Get
        Set(ByVal value As Byte)
            mModulo.MPE_Number = value
        End Set
    End Property

    Public ReadOnly Property bInputNum() As Integer
        Get
            ' A nonzero Mors_4_8 means an 8-terminal module; zero means 4.
            bInputNum = IIf(mModulo.Mors_4_8, 8, 4)
        End Get
    End Property

    Public Property Attivo() As Boolean
        Get
            Attivo = mModulo.Attivo
        End Get
        Set(ByVal value As Boolean)
            mModulo.Attivo = value
        End Set
    End Property

    Public Property Indirizzo() As Byte
        Get
            Indirizzo = mModulo.Indirizzo
        End Get
        Set(ByVal Value As Byte)
            mModulo.Indirizzo = Value
        End Set
    End Property

    Public Property NumeroMorsettiVirtualiAttivi() As Byte
        Get
            Return mModulo.NumeroMorsettiVirtualiAttivi
        End Get
        Set(ByVal value As Byte)
            mModulo.NumeroMorsettiVirtualiAttivi = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the same field as NumeroMorsettiVirtualiAttivi.
    ''' </summary>
    Public Property bActiveInputNum() As Byte
        Get
            Return mModulo.NumeroMorsettiVirtualiAttivi
        End Get
        Set(ByVal value As Byte)
            mModulo.NumeroMorsettiVirtualiAttivi = value
        End Set
    End Property

    Public Property MorsettiOccupati() As Byte
        Get
            Return mModulo.MorsettiOccupati
        End Get
        Set(ByVal value As Byte)
            mModulo.MorsettiOccupati = value
        End Set
    End Property

    Public ReadOnly Property GetrkModuloVO() As rkModuloVO
        Get
            Return mModulo
        End Get
    End Property

    Public Property Index() As Byte
        Get
            Index = mModulo.Index
        End Get
        Set(ByVal Value As Byte)
            mModulo.Index = Value
        End Set
    End Property

    Public Property SerialNumber() As Byte()
        Get
            Return mModulo.SerialNumber
        End Get
        Set(ByVal Value() As Byte)
            ' Copies into the existing array, so Value needs at least four elements and
            ' mModulo.SerialNumber must already be allocated.
            mModulo.SerialNumber(0) = Value(0)
            mModulo.SerialNumber(1) = Value(1)
            mModulo.SerialNumber(2) = Value(2)
            mModulo.SerialNumber(3) = Value(3)
        End Set
    End Property

    ''' <summary>
    ''' InOut follows the Short flag convention: -1 for input, 0 for output.
    ''' </summary>
    Sub SetIn()
        mModulo.InOut = -1
    End Sub

    Sub SetOut()
        mModulo.InOut = 0
    End Sub

    Function isIn() As Boolean
        isIn = mModulo.InOut
    End Function

    ''' <summary>
    ''' Changing the terminal count marks the module for sending only when a physical module is
    ''' attached.
    ''' </summary>
    Sub Set4Mors()
        mModulo.Mors_4_8 = 0
        If Modulo IsNot Nothing Then
            Modulo.NMorsetti = 4
            mTobeSent = True
        End If
    End Sub

    Sub Set8Mors()
        mModulo.Mors_4_8 = -1
        If Modulo IsNot Nothing Then
            Modulo.NMorsetti = 8
            mTobeSent = True
        End If
    End Sub

    ''' <summary>
    ''' Not on the Short flag turns 0 into -1 (True) and -1 into 0 (False).
    ''' </summary>
    Function is4Mors() As Boolean
        is4Mors = Not mModulo.Mors_4_8
    End Function

    'aggancia un modulo e cerca un morsetto libero ottimizzato
    Function addToModule() As Byte
        ' Returns the terminal number it occupied, or 255 when no free terminal is found or the
        ' association fails.
        Dim i As Integer
        Dim snum As Byte = 0
        Dim f_found As Boolean = False

        ' Both IIf branches give 8, so bits 0 to 7 are scanned whatever the direction. For
        ' example, MorsettiOccupati = 7 (bits 0 to 2 set) gives terminal 3.
        For i = 0 To CInt(IIf(mModulo.InOut, 8, 8)) - 1
            If (mModulo.MorsettiOccupati And (1 << i)) = 0 Then
                snum = CByte(i)
                f_found = True
                Exit For
            End If
        Next
        ' ToBeSent is set once a free bit is found, even if the association below then fails.
        If f_found Then
            mTobeSent = True
            If Not IsNothing(CentraleCorrente) Then
                ' The bit and the count change only after the control unit accepts the
                ' association, which keeps the mask and the count in step.
                If CentraleCorrente.AssociaMorsetto(Modulo, snum, Nothing) Then
                    mModulo.MorsettiOccupati = CByte(mModulo.MorsettiOccupati Or (1 << snum))
                    mModulo.NumeroMorsettiVirtualiAttivi = CByte(mModulo.NumeroMorsettiVirtualiAttivi + 1)
                    frmMain.ADebug("Aggiunto device a modulo " & CStr(Indirizzo) & " Morsetto n. " & CStr(snum))
                    ' For these two control-unit models the new terminal is associated a second
                    ' time; for other models every terminal up to bInputNum is associated again.
                    If Pelromex.Utils.Is_DEFENDER_HYBRID(CentraleCorrente.ModelloCentrale) Or Pelromex.Utils.Is_SPECIALIST(CentraleCorrente.ModelloCentrale) Then
                        CentraleCorrente.AssociaMorsetto(Modulo, snum, Nothing)
                    Else
                        For i = 0 To bInputNum - 1
                            CentraleCorrente.AssociaMorsetto(Modulo, CByte(i), Nothing)
                        Next i
                    End If
                    addToModule = snum
                    Exit Function
                End If
            End If
        End If

        addToModule = 255
    End Function

    'espande il modulo
    Function ExpandModule() As Boolean
        ' Expands only from 4 to 8 terminals; an 8-terminal module returns False and is left
        ' unchanged.
        If mModulo.Mors_4_8 = 0 Then
            Set8Mors()
            frmMain.ADebug("Espando modulo " & CStr(Me.Indirizzo))
            mTobeSent = True
            ExpandModule = True
        Else
            ExpandModule = False
        End If
    End Function

    Sub SetModulo(ByRef modul As Object)

        ' Passing Nothing detaches the current module; with a single-line If, both flags after the
        ' colon are cleared only when a module was attached.
        If IsNothing(modul) Then
            mTobeSent = True
            If Not Modulo Is Nothing Then Modulo.Wireless = False : Modulo.Presente = False
            Modulo = CType(modul, CModuloInOut)
        Else
            mTobeSent = True
            ' CType raises an exception if modul is not a CModuloInOut.
            Modulo = CType(modul, CModuloInOut)
            Modulo.Wireless = True
            Modulo.Presente = True
            ' Gives the attached module the same terminal count as the stored flag: 8 when
            ' Mors_4_8 is nonzero, else 4.
            Modulo.NMorsetti = CShort(CInt(IIf(mModulo.Mors_4_8, 8, 4)))
        End If
    End Sub

    Function GetModulo() As Object
        GetModulo = Modulo
    End Function

    ' rimuove il device dal modulo virtuale
    Sub RemoveFromModule(ByVal morsetto As Byte)

        ' Terminals at or above the current count, and terminals already free, are ignored. For
        ' example, a mask of 10 with terminal 3 becomes 2, and the count drops by one.
        If morsetto < bInputNum Then
            If (MorsettiOccupati And (1 << morsetto)) <> 0 Then
                NumeroMorsettiVirtualiAttivi = CByte(NumeroMorsettiVirtualiAttivi - 1)
                MorsettiOccupati = CByte(MorsettiOccupati And Not (1 << morsetto))
                frmMain.ADebug("rimosso dal modulo " & CStr(Indirizzo) & " Morsetto " & CStr(morsetto))
            End If
        End If

        ' The module is marked for sending even when nothing was removed.
        mTobeSent = True
    End Sub

End Class


'---------------------------------------------------------------------------------------
' class ComboItem
'---------------------------------------------------------------------------------------
Public Class ComboItem
    ''' <summary>
    ''' Pairs a display name with an integer value; Value returns the number as a string.
    ''' </summary>
    Private _Value As Integer
    Private _Name As String
    Public Sub New(ByVal Name As String, ByVal value As Integer)
        _Name = Name
        _Value = value
    End Sub
    Public ReadOnly Property Name() As String
        Get
            Name = _Name
        End Get
    End Property

    Public ReadOnly Property Value() As String
        Get
            Value = CStr(_Value)
        End Get
    End Property

End Class
