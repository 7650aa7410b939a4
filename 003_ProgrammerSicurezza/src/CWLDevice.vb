' Holds the configuration of one wireless device as an rkModProVO record and exposes it through
' properties. Most setters mark the device as to be sent, which raises per-family flags on the
' owning panel, and ask the parent module to reset a family-specific CRC. Salva packs the record
' into the fixed 215-byte rkModPro layout for FilePut and appends an XML description; Carica reads
' that layout back with FileGet. SetHouseAddress parses and checks a typed address, applies
' per-type defaults through SetDefault and renames the linked panel line or output, and
' CreaDBReport copies the device, its events and its remote keys into report tables. The
' constructor must run first because it sizes the arrays that later code indexes.
Imports System.Runtime.InteropServices
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class CWLDevice
#Region "Declarations"
    ''' <summary>
    ''' Fixed binary layout for FilePut/FileGet. With Pack:=1 and these array sizes Len gives 215:
    ''' 1+25+4 array bytes, 2+1+2+2 for Numero to Escluso, four single bytes, 2+1+1+2 for
    ''' HasBeenRead to LineaUscitaAssociata, 2 for Filtro and Impulsi, then 4 event bytes, 16 key
    ''' bytes and 146 padding bytes. The constructor checks this total, so adding, removing or
    ''' resizing a field changes the file format.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkModPro
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> _
        Public IDChar() As Byte
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=25), VBFixedArray(24)> _
        Public Nome() As Byte
        ''' <summary>
        ''' Four bytes. SetHouseAddress leaves index 0 at zero and puts the address in indexes 1..3,
        ''' in the order it is displayed.
        ''' </summary>
        <VBFixedArray(3)> _
        Public HouseAddress() As Byte
        Dim Numero As Short
        Dim Modulo As Byte 'non trasmesso
        Dim Definito As Short
        Dim Escluso As Short
        Dim Famiglia As Byte
        Dim Tipo As Byte
        Dim Modello As Byte
        Dim AbsolutePosition As Byte
        Dim HasBeenRead As Short 'viene letto ma non trasmesso
        Dim IndiceModuloVirtuale As Byte 'non trasmesso
        Dim IndiceMorsetto As Byte 'non trasmesso
        Dim LineaUscitaAssociata As Short  'obsoleto: non utilizzato
        'security
        Dim Filtro As Byte
        Dim Impulsi As Byte
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=4), VBFixedArray(3)> _
            Public EventiSirena() As Byte
        ''' <summary>
        ''' Eight key slots packed as Action,Param byte pairs; see init.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=16), VBFixedArray(15)> _
            Public TastiTelecomando() As Byte
        ''' <summary>
        ''' Padding that brings the record to the 215 bytes checked in the constructor.
        ''' </summary>
        <MarshalAsAttribute(UnmanagedType.ByValArray, SizeConst:=146), VBFixedArray(145)> _
            Public Void() As Byte

        ''' <summary>
        ''' Packs the in-memory record into this file layout: Booleans become 16-bit values through
        ''' modMain.BooleanToUInt16 and strings become byte arrays.
        ''' </summary>
        Public Sub init(ByVal record As rkModProVO)
            Me.IDChar = StringToBytesArray(record.IDChar)
            Me.Nome = StringToBytesArray(record.Nome)
            Me.Modulo = record.modulo
            Me.Numero = record.Numero
            Me.Definito = modMain.BooleanToUInt16(record.Definito)
            Me.Escluso = modMain.BooleanToUInt16(record.Escluso)
            Me.Famiglia = record.Famiglia
            Me.Tipo = record.Tipo
            Me.AbsolutePosition = record.AbsolutePosition
            'Not transmitted
            Me.HasBeenRead = modMain.BooleanToUInt16(record.HasBeenRead)
            Me.IndiceModuloVirtuale = record.IndiceModuloVirtuale
            Me.IndiceMorsetto = record.IndiceMorsetto
            Me.HouseAddress = record.HouseAddress
            Me.LineaUscitaAssociata = record.LineaUscitaAssociata
            Me.Filtro = record.Filtro
            Me.Impulsi = record.Impulsi
            Me.EventiSirena = record.EventiSirena
            Me.Modello = record.Modello
            ' Key i goes to bytes 2*i (Action) and 2*i+1 (Param); key 3, for example, lands in
            ' bytes 6 and 7. record.Tasti must already hold 8 entries, so the source record must
            ' have been through Initialize.
            Dim Tasti(2 * 8 - 1) As Byte
            For i As Byte = 0 To 8 - 1
                Tasti(2 * i) = record.Tasti(i).Action
                Tasti(2 * i + 1) = record.Tasti(i).Param
            Next
            Me.TastiTelecomando = Tasti
        End Sub
    End Structure
    ''' <summary>
    ''' In-memory form of the device record that the class edits: strings and Booleans replace the
    ''' byte arrays and 16-bit flags of rkModPro, and keys are CTastoTelecomando values instead of
    ''' packed bytes.
    ''' </summary>
    Private Structure rkModProVO
        Dim IDChar As String
        Dim Numero As Short
        Dim modulo As Byte
        Dim Nome As String
        Dim Definito As Boolean
        Dim Escluso As Boolean
        Dim Famiglia As Byte
        Dim Tipo As Byte
        Dim Modello As Byte
        Dim AbsolutePosition As Byte
        Dim HasBeenRead As Boolean 'viene letto ma non trasmesso
        Dim IndiceModuloVirtuale As Byte 'non trasmesso
        Dim IndiceMorsetto As Byte 'non trasmesso
        Dim LineaUscitaAssociata As Short  'obsoleto: non utilizzato
        Dim HouseAddress() As Byte
        'security
        Dim Filtro As Byte
        Dim Impulsi As Byte
        Dim EventiSirena() As Byte
        Dim Tasti() As CTastoTelecomando
        ''' <summary>
        ''' Must run before init, SaveXml or any property that indexes HouseAddress, EventiSirena or
        ''' Tasti, which is why the constructor calls it first; it gives them 4, 4 and 8 elements.
        ''' </summary>
        Public Sub Initialize()
            ReDim HouseAddress(3)
            ReDim EventiSirena(3)
            ReDim Tasti(7)
        End Sub
        ''' <summary>
        ''' Unpacks a record read from file into this structure, the reverse of rkModPro.init.
        ''' </summary>
        Public Sub init(ByVal record As rkModPro)
            Me.IDChar = modMain.BytesArrayToString(record.IDChar)
            Me.Nome = modMain.BytesArrayToString(record.Nome)
            Me.Numero = record.Numero
            Me.Definito = modMain.UInt16ToBoolean(record.Definito)
            Me.Escluso = modMain.UInt16ToBoolean(record.Escluso)
            Me.Famiglia = record.Famiglia
            Me.Tipo = record.Tipo
            Me.modulo = record.Modulo
            Me.AbsolutePosition = record.AbsolutePosition
            'Not transmitted
            Me.HasBeenRead = modMain.UInt16ToBoolean(record.HasBeenRead)
            Me.LineaUscitaAssociata = record.LineaUscitaAssociata
            Me.HouseAddress = record.HouseAddress
            Me.IndiceModuloVirtuale = record.IndiceModuloVirtuale
            Me.IndiceMorsetto = record.IndiceMorsetto
            Me.Filtro = record.Filtro
            Me.Impulsi = record.Impulsi
            Me.Modello = record.Modello
            Me.EventiSirena = record.EventiSirena
            ' Tasti is filled element by element, so it must already be sized by Initialize; key i
            ' is read from bytes 2*i and 2*i+1.
            For i As Byte = 0 To 8 - 1
                Me.Tasti(i).Action = record.TastiTelecomando(2 * i)
                Me.Tasti(i).Param = record.TastiTelecomando(2 * i + 1)
            Next
        End Sub

        ''' <summary>
        ''' Appends a DISPOSITIVO_WIRELESS element under xmodules with one child per common field,
        ''' then children that depend on Famiglia; a Nothing parent writes nothing.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodules As Xml.XmlNode)

            If xmodules Is Nothing Then Return
            Dim xdevice As Xml.XmlNode
            xdevice = xmodules.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, XML_TAG_WLDEVICE, "")
            xmodules.AppendChild(xdevice)

            Dim xnew As Xml.XmlNode
            Dim indice As Integer
            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            xnew.InnerText = Me.IDChar
            xdevice.AppendChild(xnew)
            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            xnew.InnerText = Me.Nome
            xdevice.AppendChild(xnew)
            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            xnew.InnerText = Me.Numero.ToString
            xdevice.AppendChild(xnew)
            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Definito", "")
            ' Booleans are written with ToString, so the text is True or False.
            xnew.InnerText = Me.Definito.ToString
            xdevice.AppendChild(xnew)
            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Escluso", "")
            xnew.InnerText = Me.Escluso.ToString
            xdevice.AppendChild(xnew)
            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Famiglia", "")
            xnew.InnerText = Me.Famiglia.ToString
            xdevice.AppendChild(xnew)
            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Modello", "")
            xnew.InnerText = Me.Modello.ToString
            xdevice.AppendChild(xnew)
            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Tipo", "")
            xnew.InnerText = Me.Tipo.ToString
            xdevice.AppendChild(xnew)
            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AbsolutePosition", "")
            xnew.InnerText = Me.AbsolutePosition.ToString
            xdevice.AppendChild(xnew)

            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Modulo", "")
            xnew.InnerText = Me.modulo.ToString
            xdevice.AppendChild(xnew)
            xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "HouseAddress", "")
            Dim housetext As String
            housetext = ""
            ' Only bytes 1..3 are written, as six hex digits; {0,&H12,&H34,&H56} gives 123456.
            For indice = 1 To 3
                housetext = housetext & Me.HouseAddress(indice).ToString("X2")
            Next
            xnew.InnerText = housetext
            xdevice.AppendChild(xnew)
            ' Families 0 and 1 record which virtual module and terminal they are bound to. Family
            ' 0 then adds filter and impulse count, family 1 the four event bitmask bytes.
            If (Me.Famiglia = 0 Or Me.Famiglia = 1) Then
                xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "LineaUscitaAssociata", "")
                xnew.InnerText = Me.LineaUscitaAssociata.ToString
                xdevice.AppendChild(xnew)
                xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IndiceModuloVirtuale", "")
                xnew.InnerText = Me.IndiceModuloVirtuale.ToString
                xdevice.AppendChild(xnew)
                xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IndiceMorsetto", "")
                xnew.InnerText = Me.IndiceMorsetto.ToString
                xdevice.AppendChild(xnew)
                If Me.Famiglia = 0 Then
                    xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Filtro", "")
                    xnew.InnerText = Me.Filtro.ToString
                    xdevice.AppendChild(xnew)
                    xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Impulsi", "")
                    xnew.InnerText = Me.Impulsi.ToString
                    xdevice.AppendChild(xnew)
                Else
                    Dim current As Xml.XmlNode
                    current = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "EVENTI_SIRENA", "")
                    xdevice.AppendChild(current)
                    ' Each Evento holds one byte of the event bitmask, covering 8 events, not a
                    ' single event code.
                    For indice = 0 To 4 - 1
                        xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Evento", "")
                        xnew.InnerText = Me.EventiSirena(indice).ToString
                        current.AppendChild(xnew)
                    Next
                End If
            ElseIf Me.Famiglia = 2 Then
                Dim xtasti As Xml.XmlNode
                xtasti = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TASTI_TELECOMANDO", "")
                xdevice.AppendChild(xtasti)
                Dim xtasto As Xml.XmlNode
                For indice = 0 To 8 - 1
                    Select Case Me.Tipo
                        Case 7 '1 tasto
                            If indice >= 1 Then Continue For
                        Case 4 '4 tasti
                            If indice >= 4 Then Continue For
                        Case 5 '5 tasti
                            If indice >= 5 Then Continue For
                        Case 6 '7 tasti
                            If indice >= 7 Then Continue For
                        Case Else
                            Continue For
                    End Select
                    xtasto = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TASTO_TELECOMANDO", "")
                    xtasti.AppendChild(xtasto)
                    xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
                    ' Numero here is the zero-based slot index, not the device number.
                    xnew.InnerText = indice.ToString
                    xtasto.AppendChild(xnew)
                    xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Action", "")
                    xnew.InnerText = Me.Tasti(indice).Action.ToString
                    xtasto.AppendChild(xnew)
                    xnew = xdevice.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Param", "")
                    xnew.InnerText = Me.Tasti(indice).Param.ToString
                    xtasto.AppendChild(xnew)
                Next
            End If
        End Sub

        ''' <summary>
        ''' True when the node carries the DISPOSITIVO_WIRELESS tag written by SaveXml.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            If node.Name = XML_TAG_WLDEVICE Then
                Return True
            End If
            Return False
        End Function

        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim lastError As String = String.Empty
            Dim success As Boolean = False
            Try
                Dim child As Xml.XmlNode
                For Each child In root.ChildNodes
                    lastError = child.Name
                Next
                success = True
            Catch ex As Exception
                lastError = ex.Message
            End Try
            Return success
        End Function

    End Structure
#End Region
#Region "Enumerations"
    ''' <summary>
    ''' Numbered like the Famiglia byte tested throughout the class (0 to 3).
    ''' </summary>
    Public Enum Types
        Sensore = 0
        Uscita = 1
        Telecomando = 2
        Tastiera = 3
    End Enum
    ''' <summary>
    ''' Values stored in the Tipo byte. The Tipo setter groups them by family: IR and MC with 0,
    ''' Sirena and Out with 1, Tel4, Tel5, Tel7 and Tel1 with 2, Tastiera with 3.
    ''' </summary>
    Public Enum TipoDispositivoEn
        IR = 0
        MC = 1
        Sirena = 2
        Out = 3
        Tel4 = 4
        Tel5 = 5
        Tel7 = 6
        Tel1 = 7
        TelX = 8
        TelY = 9
        Tastiera = 10
        IR_ext = 11
        IR_Teatro = 12
        MagneticoDoppio_1ch = 13
        MagneticoDoppio_2ch = 14
        [Unknown] = 253
    End Enum
    ''' <summary>
    ''' Values stored in a key's Action. CreaDBReport reads Param as a user for Arm and Unarm and as
    ''' an output for ActivateOut to ToggleOut.
    ''' </summary>
    Public Enum TipoAzioni
        None = 0
        Arm = 1
        Unarm = 2
        Burlglary = 3
        Technologic = 4
        Emergency = 5
        RemoteRescue = 6
        Theft = 7
        Duress = 8
        ActivateOut = 9
        DeactivateOut = 10
        ToggleOut = 11
        Status = 12
    End Enum
    ''' <summary>
    ''' Values of the Filtro byte; CreaDBReport reports an impulse count just for Filo (2).
    ''' </summary>
    Public Enum MCFiltro
        Standard = 0
        NC = 1
        Filo = 2
    End Enum
#End Region

    Private strSezione As String
    ''' <summary>
    ''' The device's whole state; properties read and write it directly.
    ''' </summary>
    Private mModPro As rkModProVO
    ''' <summary>
    ''' Current key selection, only stored and returned by TastoCorrente.
    ''' </summary>
    Private mTastoCorrente As Byte
    Public xmlParentNode As Xml.XmlNode
    ''' <summary>
    ''' Backing store of mToBeSent. The property setter also raises panel flags, so writing the
    ''' field directly changes the flag quietly, as the initializer does.
    ''' </summary>
    Private _mToBeSent As Boolean
    ''' <summary>
    ''' Owning wireless module, used to reach the panel, the virtual modules, the sibling devices
    ''' and the CRC reset.
    ''' </summary>
    Private mParent As CModuloWL
    ''' <summary>
    ''' Image index for the tree node, chosen from the family by Famiglia and Carica.
    ''' </summary>
    Public ImgIndex As Integer

    ''' <summary>
    ''' Upper bound applied by the Impulsi setter.
    ''' </summary>
    Public Const MAX_IMPULSI_MC As Integer = 12
    Public Const IMPULSI_STANDARD_MC = 0
    Public Const IMPULSI_NC_MC = 1
    Public Const IMPULSI_FILO_DEFAULT_MC = 2
    Public Const MAX_TASTI_TELECOMANDO = 8

    ''' <summary>
    ''' 4 event bytes times 8 bits.
    ''' </summary>
    Private Const MAX_EVENTS_PROTOCOLLO As Integer = 32
    Public Const EVENTI_USATI = 4 '2 ALLARMI, 2 MANOMISSIONI
    Private Const XML_TAG_WLDEVICE As String = "DISPOSITIVO_WIRELESS"
#Region "Initialization"
    ''' <summary>
    ''' Initialize must come first, because every later access to HouseAddress, EventiSirena or
    ''' Tasti relies on the sized arrays.
    ''' </summary>
    Public Sub New(ByRef Parent As CModuloWL)
        mModPro.Initialize()
        Me.Class_Initialize_Renamed(Parent)
    End Sub

    Private Sub Class_Initialize_Renamed(ByVal parent As CModuloWL)
        Dim record As New rkModPro
        mParent = parent
        ' Len counts the fixed arrays, so this detects any layout change away from the 215 bytes
        ' computed for rkModPro.
        If Len(record) <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len(record))
        End If
        mModPro.HasBeenRead = False
        ' Written through the field, not the property, so no panel flags are raised at creation.
        _mToBeSent = False
    End Sub
#End Region
    ''' <summary>
    ''' Changes only through Famiglia, which sets s, u, t or k, or through Carica.
    ''' </summary>
    ReadOnly Property IDChar() As String
        Get
            IDChar = mModPro.IDChar
        End Get
    End Property
    WriteOnly Property Parent() As CModuloWL
        Set(ByVal Value As CModuloWL)
            mParent = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting a family also resets IDChar to its letter and Tipo to that family's default type. An
    ''' unknown value gets the family 0 letter, type and image, while Famiglia keeps the given
    ''' value.
    ''' </summary>
    Property Famiglia() As Byte
        Get
            Famiglia = mModPro.Famiglia
        End Get
        Set(ByVal Value As Byte)
            mModPro.Famiglia = Value
            Select Case Value
                Case 0
                    mModPro.IDChar = "s"
                    mModPro.Tipo = TipoDispositivoEn.IR
                    Me.ImgIndex = 31
                Case 1
                    mModPro.IDChar = "u"
                    mModPro.Tipo = TipoDispositivoEn.Sirena
                    Me.ImgIndex = 32
                Case 2
                    mModPro.IDChar = "t"
                    mModPro.Tipo = TipoDispositivoEn.Tel4
                    Me.ImgIndex = 33
                Case 3
                    mModPro.IDChar = "k"
                    mModPro.Tipo = TipoDispositivoEn.Tastiera
                    Me.ImgIndex = 34
                Case Else
                    mModPro.IDChar = "s"
                    mModPro.Tipo = TipoDispositivoEn.IR
                    Me.ImgIndex = 31
            End Select
            ' Raises panel flags but does not reset the CRC, unlike most setters.
            mToBeSent = True

        End Set
    End Property
    ''' <summary>
    ''' Tree node key built from IDChar, two-digit Numero, w and the module number; s, 5 and module
    ''' 1 give s05w1.
    ''' </summary>
    ReadOnly Property LKey() As String
        Get
            LKey = mModPro.IDChar & mModPro.Numero.ToString("00") & "w" & mModPro.modulo.ToString("0")
        End Get
    End Property
    ''' <summary>
    ''' Setting True marks which panel modules must be resent for this family: family 0 flags
    ''' entries 2 and 0, family 1 entries 3 and 1, family 2 entry 2, family 3 none. Setting False
    ''' only clears the local flag. A True value needs mParent and its panel.
    ''' </summary>
    Private Property mToBeSent() As Boolean
        Get
            mToBeSent = _mToBeSent
        End Get
        Set(ByVal Value As Boolean)
            _mToBeSent = Value
            If Value Then
                Select Case mModPro.Famiglia
                    Case 0
                        mParent.GetPanel.ToBeSent_Modules(2) = True
                        mParent.GetPanel.ToBeSent_Modules(0) = True
                    Case 1
                        mParent.GetPanel.ToBeSent_Modules(3) = True
                        mParent.GetPanel.ToBeSent_Modules(1) = True
                    Case 2
                        mParent.GetPanel.ToBeSent_Modules(2) = True
                    Case 3

                End Select
            End If

        End Set
    End Property
    ''' <summary>
    ''' Appears as the last digit of LKey; changing it raises flags but does not reset the CRC.
    ''' </summary>
    Property Modulo() As Byte
        Get
            Modulo = mModPro.modulo
        End Get
        Set(ByVal Value As Byte)
            mModPro.modulo = Value
            mToBeSent = True
        End Set
    End Property
    Property Nome() As String
        Get
            ' Reads are trimmed with Trim$; writes store the value as given.
            Nome = Trim$(mModPro.Nome)
        End Get
        Set(ByVal Value As String)
            mModPro.Nome = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    ''' <summary>
    ''' Used in LKey and, in SetHouseAddress, to tell this device apart from siblings sharing an
    ''' address.
    ''' </summary>
    Property Numero() As Short
        Get
            Numero = mModPro.Numero
        End Get
        Set(ByVal Value As Short)
            mModPro.Numero = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    Property Definito() As Boolean
        Get
            Definito = mModPro.Definito
        End Get
        Set(ByVal Value As Boolean)
            mModPro.Definito = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    ''' <summary>
    ''' Writes Tipo with no family check, no HasBeenRead guard and no send flag, unlike Tipo.
    ''' </summary>
    Property ForceTipo() As Byte
        Get
            ForceTipo = mModPro.Tipo
        End Get
        Set(ByVal Value As Byte)
            mModPro.Tipo = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the record's own array, so edits made through it skip the send flag and
    ''' CRC reset. The setter copies exactly four bytes, so value needs at least four elements.
    ''' </summary>
    Property HouseAddress() As Byte()
        Get
            HouseAddress = mModPro.HouseAddress
        End Get
        Set(ByVal value As Byte())
            mModPro.HouseAddress(0) = value(0)
            mModPro.HouseAddress(1) = value(1)
            mModPro.HouseAddress(2) = value(2)
            mModPro.HouseAddress(3) = value(3)
            mToBeSent = True
            UpdateName()
            AzzeraCRC()
        End Set
    End Property
    ''' <summary>
    ''' &amp;HFF in either index means unlinked and yields Nothing. Otherwise the line is found on
    ''' the panel by the virtual input module's address and the 1-based terminal IndiceMorsetto + 1,
    ''' so index 0 is terminal 1.
    ''' </summary>
    Property LineaAssociata() As CLinea
        Get
            If mModPro.IndiceModuloVirtuale = &HFF Then
                LineaAssociata = Nothing
                Exit Property
            End If
            Dim vm As CModuloVirtuale = mParent.GetModuloVirtualeIN(mModPro.IndiceModuloVirtuale)
            If mModPro.IndiceMorsetto = &HFF Then
                LineaAssociata = Nothing
                Exit Property
            End If
            Dim line As CLinea = mParent.GetPanel.GetLineOfModule(vm.Indirizzo, mModPro.IndiceMorsetto + 1)
            LineaAssociata = line
        End Get
        Set(ByVal Value As CLinea)
            ' With no link the assignment is ignored. Otherwise the old line is detached from the
            ' terminal, Value is attached and its TipoRFL set to 4. On hybrid panels, names the
            ' user has not edited are reset to the default (old line) or set from GetName (new
            ' line).
            If mModPro.IndiceModuloVirtuale = &HFF Then
                Exit Property
            End If
            Dim vm As CModuloVirtuale = mParent.GetModuloVirtualeIN(mModPro.IndiceModuloVirtuale)
            If mModPro.IndiceMorsetto = &HFF Then
                Exit Property
            End If
            Dim oldLine As CLinea = mParent.GetPanel.GetLineOfModule(vm.Indirizzo, mModPro.IndiceMorsetto + 1)
            mParent.GetPanel.DisassociaMorsetto(vm.GetModulo, mModPro.IndiceMorsetto)
            mParent.GetPanel.AssociaMorsetto(vm.GetModulo, mModPro.IndiceMorsetto, Value)
            Value.TipoRFL = 4
            If IS_DEFENDER_HYBRID(mParent.GetPanel.ModelloCentrale) Then
                If Not oldLine.NomeModificato Then
                    oldLine.Nome = oldLine.GetDefaultName(mParent.GetPanel.ModelloCentrale)
                End If
                If Not Value.NomeModificato Then
                    Value.Nome = Me.GetName
                End If
            End If

        End Set
    End Property
    ''' <summary>
    ''' Empty string when no line is linked.
    ''' </summary>
    ReadOnly Property LineaAssociataName() As String
        Get
            Dim line As CLinea
            line = Me.LineaAssociata
            If Not line Is Nothing Then
                LineaAssociataName = line.Nome
            Else
                LineaAssociataName = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same lookup as LineaAssociata, but against the virtual output module and the panel's
    ''' outputs.
    ''' </summary>
    Property UscitaAssociata() As CUscita
        Get
            If mModPro.IndiceModuloVirtuale = &HFF Then
                UscitaAssociata = Nothing
                Exit Property
            End If
            Dim vm As CModuloVirtuale = mParent.GetModuloVirtualeOUT(mModPro.IndiceModuloVirtuale)
            If mModPro.IndiceMorsetto = &HFF Then
                UscitaAssociata = Nothing
                Exit Property
            End If
            Dim out As CUscita = mParent.GetPanel.GetOutputOfModule(vm.Indirizzo, mModPro.IndiceMorsetto + 1)
            UscitaAssociata = out
        End Get
        Set(ByVal Value As CUscita)
            ' Same swap as the LineaAssociata setter, without the TipoRFL change.
            If mModPro.IndiceModuloVirtuale = &HFF Then
                Exit Property
            End If
            Dim vm As CModuloVirtuale = mParent.GetModuloVirtualeOUT(mModPro.IndiceModuloVirtuale)
            If mModPro.IndiceMorsetto = &HFF Then
                Exit Property
            End If
            Dim OldOutput As CUscita
            OldOutput = mParent.GetPanel.GetOutputOfModule(vm.Indirizzo, mModPro.IndiceMorsetto + 1)
            mParent.GetPanel.DisassociaMorsetto(vm.GetModulo, mModPro.IndiceMorsetto)
            mParent.GetPanel.AssociaMorsetto(vm.GetModulo, mModPro.IndiceMorsetto, Value)
            If IS_DEFENDER_HYBRID(mParent.GetPanel.ModelloCentrale) Then
                If Not OldOutput.NomeModificato Then
                    OldOutput.Nome = OldOutput.GetDefaultName(mParent.GetPanel.ModelloCentrale)

                End If
                If Not Value.NomeModificato Then
                    Value.Nome = Me.GetName
                End If
            End If

        End Set
    End Property
    ReadOnly Property UscitaAssociataName() As String
        Get
            Dim out As CUscita
            out = Me.UscitaAssociata
            If IsNothing(out) = False Then
                UscitaAssociataName = out.Nome
            Else
                UscitaAssociataName = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Ignored once HasBeenRead is set. A value is stored only if it belongs to the current family;
    ''' Sirena with Famiglia 0 is dropped, for example. The send flag, name refresh and CRC reset
    ''' run either way.
    ''' </summary>
    Property Tipo() As Byte
        Get
            Tipo = mModPro.Tipo
        End Get
        Set(ByVal Value As Byte)
            If mModPro.HasBeenRead Then
                'già su memoria non cambiare
                Exit Property
            End If
            Select Case Value
                Case CWLDevice.TipoDispositivoEn.IR, CWLDevice.TipoDispositivoEn.MC
                    If mModPro.Famiglia = 0 Then
                        mModPro.Tipo = Value
                    End If
                Case CWLDevice.TipoDispositivoEn.Sirena, CWLDevice.TipoDispositivoEn.Out
                    If mModPro.Famiglia = 1 Then
                        mModPro.Tipo = Value
                    End If
                Case CWLDevice.TipoDispositivoEn.Tel4, CWLDevice.TipoDispositivoEn.Tel5, CWLDevice.TipoDispositivoEn.Tel7, CWLDevice.TipoDispositivoEn.Tel1
                    If mModPro.Famiglia = 2 Then
                        mModPro.Tipo = Value
                    End If
                Case CWLDevice.TipoDispositivoEn.Tastiera
                    If mModPro.Famiglia = 3 Then
                        mModPro.Tipo = Value
                    End If
            End Select
            mToBeSent = True
            UpdateName()
            AzzeraCRC()
        End Set
    End Property
    ReadOnly Property Tipo_Str() As String
        Get
            ' The locale key is str followed by 9200 + Tipo, so Tipo 4 reads str9204.
            Tipo_Str = GetLocaleString(IDLingua, "str" & (9200 + mModPro.Tipo))
        End Get
    End Property
    ''' <summary>
    ''' &amp;HFF means unlinked; the name of the linked line or output is refreshed at once.
    ''' </summary>
    Property IndiceModuloVirtuale() As Byte
        Get
            IndiceModuloVirtuale = mModPro.IndiceModuloVirtuale
        End Get
        Set(ByVal Value As Byte)
            mModPro.IndiceModuloVirtuale = Value
            UpdateName()
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    Property IndiceMorsetto() As Byte
        Get
            IndiceMorsetto = mModPro.IndiceMorsetto
        End Get
        Set(ByVal Value As Byte)
            mModPro.IndiceMorsetto = Value
            UpdateName()
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    ''' <summary>
    ''' While True, the Tipo and AbsolutePosition setters refuse changes; Clear resets it.
    ''' </summary>
    Property HasBeenRead() As Boolean
        Get
            HasBeenRead = mModPro.HasBeenRead
        End Get
        Set(ByVal Value As Boolean)
            mModPro.HasBeenRead = Value
        End Set
    End Property
    Property AbsolutePosition() As Byte
        Get
            AbsolutePosition = mModPro.AbsolutePosition
        End Get
        Set(ByVal Value As Byte)
            ' Frozen once the device has been read, like Tipo.
            If Not mModPro.HasBeenRead Then
                mModPro.AbsolutePosition = Value
                mToBeSent = True
                AzzeraCRC()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Counts the plain, ext and Teatro infrared types as IR.
    ''' </summary>
    ReadOnly Property IsIR() As Boolean
        Get
            Select Case mModPro.Tipo
                Case TipoDispositivoEn.IR, TipoDispositivoEn.IR_ext, TipoDispositivoEn.IR_Teatro
                    IsIR = True
                Case Else
                    IsIR = False
            End Select
        End Get
    End Property
    Property Filtro() As Byte
        Get
            Filtro = mModPro.Filtro
        End Get
        Set(ByVal Value As Byte)
            mModPro.Filtro = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    Property Impulsi() As Byte
        Get
            Impulsi = mModPro.Impulsi
        End Get
        Set(ByVal Value As Byte)
            ' Clamped, so 20 is stored as 12.
            If Value > MAX_IMPULSI_MC Then Value = MAX_IMPULSI_MC
            mModPro.Impulsi = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    Property Escluso() As Boolean
        Get
            Escluso = mModPro.Escluso
        End Get
        Set(ByVal Value As Boolean)
            mModPro.Escluso = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    ''' <summary>
    ''' The setter copies the first four bytes of Value into the existing array, so Value needs four
    ''' elements.
    ''' </summary>
    Property EventiSirena() As Byte()
        Get
            EventiSirena = mModPro.EventiSirena
        End Get
        Set(ByVal Value As Byte())
            Dim i As Integer
            For i = 0 To 3
                mModPro.EventiSirena(i) = Value(i)
            Next
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    ''' <summary>
    ''' Default property over the 8 key slots, index 0 to 7.
    ''' </summary>
    Default Property Tasto(ByVal index As Byte) As CTastoTelecomando
        Get
            Tasto = mModPro.Tasti(index)
        End Get
        Set(ByVal Value As CTastoTelecomando)
            mModPro.Tasti(index) = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property

    ''' <summary>
    ''' Maps a switch-state type code, the low 5 bits of the address suffix, to a family: 1 to 6
    ''' give 0, 7 and 8 give 1, 9 to 12 give 2, anything else 253, which matches no family.
    ''' </summary>
    Private Function ConvertHATypeToFamily(ByVal HAType As Byte) As Byte
        Select Case HAType
            Case 1, 2, 3, 4, 5, 6
                ConvertHATypeToFamily = 0
            Case 7, 8
                ConvertHATypeToFamily = 1
            Case 9, 10, 11, 12
                ConvertHATypeToFamily = 2
            Case Else
                ConvertHATypeToFamily = 253
        End Select

    End Function

    ''' <summary>
    ''' Inverse of ConvertTypeToHAType for codes 1 to 12; 0 and unlisted codes give Unknown.
    ''' </summary>
    Private Function ConvertHATypeToType(ByVal HAType As Byte) As Byte
        Select Case HAType
            Case 0
                ConvertHATypeToType = TipoDispositivoEn.[Unknown]
            Case 1
                ConvertHATypeToType = TipoDispositivoEn.MC
            Case 2
                ConvertHATypeToType = TipoDispositivoEn.MagneticoDoppio_1ch
            Case 3
                ConvertHATypeToType = TipoDispositivoEn.MagneticoDoppio_2ch
            Case 4
                ConvertHATypeToType = TipoDispositivoEn.IR
            Case 5
                ConvertHATypeToType = TipoDispositivoEn.IR_ext
            Case 6
                ConvertHATypeToType = TipoDispositivoEn.IR_Teatro
            Case 7
                ConvertHATypeToType = TipoDispositivoEn.Sirena
            Case 8
                ConvertHATypeToType = TipoDispositivoEn.Out
            Case 9
                ConvertHATypeToType = TipoDispositivoEn.Tel1
            Case 10
                ConvertHATypeToType = TipoDispositivoEn.Tel4
            Case 11
                ConvertHATypeToType = TipoDispositivoEn.Tel5
            Case 12
                ConvertHATypeToType = TipoDispositivoEn.Tel7
            Case Else
                ConvertHATypeToType = TipoDispositivoEn.[Unknown]
        End Select
    End Function
    ''' <summary>
    ''' Gives the type code used in the address suffix. The argument is a Tipo value; types without
    ''' a code (TelX, TelY, Tastiera, Unknown) give 0.
    ''' </summary>
    Private Function ConvertTypeToHAType(ByVal HAType As Byte) As Byte

        Select Case HAType
            Case TipoDispositivoEn.MC
                ConvertTypeToHAType = 1
            Case TipoDispositivoEn.MagneticoDoppio_1ch
                ConvertTypeToHAType = 2
            Case TipoDispositivoEn.MagneticoDoppio_2ch
                ConvertTypeToHAType = 3
            Case TipoDispositivoEn.IR
                ConvertTypeToHAType = 4
            Case TipoDispositivoEn.IR_ext
                ConvertTypeToHAType = 5
            Case TipoDispositivoEn.IR_Teatro
                ConvertTypeToHAType = 6
            Case TipoDispositivoEn.Sirena
                ConvertTypeToHAType = 7
            Case TipoDispositivoEn.Out
                ConvertTypeToHAType = 8
            Case TipoDispositivoEn.Tel1
                ConvertTypeToHAType = 9
            Case TipoDispositivoEn.Tel4
                ConvertTypeToHAType = 10
            Case TipoDispositivoEn.Tel5
                ConvertTypeToHAType = 11
            Case TipoDispositivoEn.Tel7
                ConvertTypeToHAType = 12
            Case Else
                ConvertTypeToHAType = 0
        End Select
    End Function

    ''' <summary>
    ''' Hex of bytes 1..3, such as 123456. Unless corto is True or Modello is 0, a -XX suffix
    ''' follows: its low 5 bits are the type code and its top 3 bits the sum of all address nibbles
    ''' plus that code, modulo 8.
    ''' </summary>
    ReadOnly Property HouseAddressString(Optional ByVal corto As Boolean = False) As String
        Get
            Dim res As String
            Dim i As Integer
            Dim HASwitchState As Integer
            Dim Checksum As Integer
            Dim by As Byte
            res = ""
            For i = 1 To 3
                res = res & mModPro.HouseAddress(i).ToString("X2")
            Next
            If Not corto Then
                If mModPro.Modello = 0 Then
                Else
                    Checksum = 0
                    ' All four bytes are summed, byte 0 included, matching SetHouseAddress, which
                    ' sums the four bytes of the parsed value.
                    For Each by In mModPro.HouseAddress
                        Checksum = Checksum + (by And &HF)
                        Checksum = Checksum + ((by And &HF0) >> 4)

                    Next
                    Checksum = Checksum + ConvertTypeToHAType(mModPro.Tipo)
                    ' Address 00 12 34 56 with Tipo IR: the nibbles sum to 21, plus code 4 gives
                    ' 25, and 25 And 7 = 1. (1 << 5) + 4 = 36, so the string is 123456-24.
                    HASwitchState = ((Checksum And 7) << 5) + ConvertTypeToHAType(mModPro.Tipo)
                    res = res & "-" & HASwitchState.ToString("X2")

                End If
            End If

            HouseAddressString = res
        End Get
    End Property
    Property TastoCorrente() As Byte
        Get
            TastoCorrente = mTastoCorrente
        End Get
        Set(ByVal Value As Byte)
            mTastoCorrente = Value
        End Set
    End Property
    ''' <summary>
    ''' Family 2 types give 1, 4, 5 or 7 keys; TelX, TelY, unlisted types and other families give 0.
    ''' </summary>
    ReadOnly Property NumeroTasti() As Byte
        Get
            If mModPro.Famiglia = 2 Then
                Select Case mModPro.Tipo
                    Case TipoDispositivoEn.Tel1
                        NumeroTasti = 1
                    Case TipoDispositivoEn.Tel4
                        NumeroTasti = 4
                    Case TipoDispositivoEn.Tel5
                        NumeroTasti = 5
                    Case TipoDispositivoEn.Tel7
                        NumeroTasti = 7
                    Case TipoDispositivoEn.TelX, TipoDispositivoEn.TelY
                        NumeroTasti = 0
                    Case Else
                End Select
            Else
                NumeroTasti = 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Selects the address format: 0 without suffix, other values with the checked suffix.
    ''' </summary>
    Property Modello() As Byte
        Get
            Modello = mModPro.Modello
        End Get
        Set(ByVal Value As Byte)
            mModPro.Modello = Value
            mToBeSent = True
            AzzeraCRC()
        End Set
    End Property
    ReadOnly Property MaxEvents() As Byte
        Get
            MaxEvents = MAX_EVENTS_PROTOCOLLO
        End Get
    End Property
    Property ToBeSent() As Boolean
        Get
            ' Unlike the private property, setting this also resets the CRC, even when clearing
            ' the flag.
            ToBeSent = mToBeSent
        End Get
        Set(ByVal Value As Boolean)
            mToBeSent = Value
            AzzeraCRC()
        End Set
    End Property
    ''' <summary>
    ''' On hybrid panels, pushes GetName onto the linked line (family 0) or output (family 1) unless
    ''' the user renamed it. Exits quietly when the parent has no panel or the panel is not hybrid.
    ''' </summary>
    Public Sub UpdateName()
        If mParent.GetPanel Is Nothing Then Exit Sub 'perche in import ?
        If Not IS_DEFENDER_HYBRID(mParent.GetPanel.ModelloCentrale) Then Exit Sub
        Dim name As String
        name = GetName()
        Select Case Famiglia
            Case 0
                If Not LineaAssociata Is Nothing Then
                    If Not LineaAssociata.NomeModificato Then
                        LineaAssociata.Nome = name
                    End If
                End If
            Case 1
                If Not UscitaAssociata Is Nothing Then
                    If Not UscitaAssociata.NomeModificato Then
                        UscitaAssociata.Nome = name
                    End If
                End If
            Case Else

        End Select
    End Sub
    Private Function GetName() As String
        Dim res As String
        Dim brlg As String
        Dim NumeroAssociato As Integer
        Dim family As String
        brlg = " "
        NumeroAssociato = 0
        family = "   "
        ' MC and MagneticoDoppio_1ch share the code MA1; unlisted types keep three spaces.
        Select Case Tipo
            Case TipoDispositivoEn.IR
                family = "IRI"
            Case TipoDispositivoEn.IR_ext
                family = "IRE"
            Case TipoDispositivoEn.IR_Teatro
                family = "CRT"
            Case TipoDispositivoEn.MagneticoDoppio_1ch
                family = "MA1"
            Case TipoDispositivoEn.MagneticoDoppio_2ch
                family = "MA2"
            Case TipoDispositivoEn.MC
                family = "MA1"
            Case TipoDispositivoEn.Out
                family = "OUT"
            Case TipoDispositivoEn.Sirena
                family = "SIR"
            Case TipoDispositivoEn.Tastiera
                family = "KBD"
            Case TipoDispositivoEn.Tel1
                family = "RC1"
            Case TipoDispositivoEn.Tel4
                family = "RC4"
            Case TipoDispositivoEn.Tel5
                family = "RC5"
            Case TipoDispositivoEn.Tel7
                family = "RC7"
            Case Else
        End Select
        Select Case Famiglia
            Case 0
                brlg = GetLocaleString(IDLingua, "str" & 9153)
                If Not LineaAssociata Is Nothing Then
                    NumeroAssociato = LineaAssociata.Numero
                End If
            Case 1
                brlg = GetLocaleString(IDLingua, "str" & 9154)
                If Not UscitaAssociata Is Nothing Then
                    NumeroAssociato = UscitaAssociata.Numero
                End If
            Case Else

        End Select
        brlg = brlg & NumeroAssociato.ToString("00") & " " & family & " " & Me.HouseAddressString(True)
        res = brlg
        GetName = res
    End Function
    Private Sub AzzeraCRC()
        Dim CS As Integer
        CS = CS = 0
        ' Each family passes its own code to the parent's CRC reset: 0 gives 2, 1 gives 4, 2 gives
        ' 6, 3 gives 8.
        Select Case mModPro.Famiglia
            Case 0
                CS = 2
            Case 1
                CS = 4
            Case 2
                CS = 6
            Case 3
                CS = 8
        End Select
        mParent.AzzeraCRC(CS)
    End Sub
    ''' <summary>
    ''' Marks the slot as unread and undefined, touching no other field and not the send flag.
    ''' </summary>
    Public Sub Clear()
        mModPro.HasBeenRead = False
        mModPro.Definito = False
    End Sub
    ''' <summary>
    ''' Sets bit evento Mod 8 of byte evento \ 8, so event 10 sets bit 2 (mask 4) of byte 1. Only
    ''' family 1 keeps events, and evento must be 0 to 31 to stay within the four bytes.
    ''' </summary>
    Public Sub SetEvent(ByVal evento As Integer)
        If mModPro.Famiglia <> 1 Then Exit Sub
        mModPro.EventiSirena(evento \ 8) = mModPro.EventiSirena(evento \ 8) Or (1 << (evento Mod 8))
        mToBeSent = True
    End Sub
    Public Sub ClearEvent(ByVal evento As Integer)
        If mModPro.Famiglia <> 1 Then Exit Sub
        ' &HFF minus the mask clears one bit; event 10 ands byte 1 with &HFB.
        mModPro.EventiSirena(evento \ 8) = mModPro.EventiSirena(evento \ 8) And (&HFF - (1 << (evento Mod 8)))
        mToBeSent = True
    End Sub
    Public Function IsEventSet(ByVal evento As Integer) As Boolean
        ' Other families report False whatever the bytes hold.
        If mModPro.Famiglia <> 1 Then Return False
        If mModPro.EventiSirena(evento \ 8) And (1 << (evento Mod 8)) Then
            IsEventSet = True
        Else
            IsEventSet = False
        End If
    End Function
    ''' <summary>
    ''' Parses the user's text into HouseAddress; stringa is ByRef, so the caller also sees it
    ''' trimmed. Returns False on wrong length, bad hex, a checksum mismatch, a type code from
    ''' another family or an address already used. On success it resets per-type defaults through
    ''' SetDefault and refreshes names.
    ''' </summary>
    Public Function SetHouseAddress(ByRef stringa As String) As Boolean
        Dim iTemp As UInteger
        Dim switchOnBoard As Byte
        Dim switchstate As Byte
        Dim checksumRicevuto As Byte
        Dim indice As Byte
        Dim checksum As Integer
        stringa = LTrim(RTrim(stringa))
        Select Case Modello
            ' Model 0 takes six hex digits with no suffix and no checksum, and Tipo is left alone.
            Case 0
                If stringa.Length <> 6 Then
                    Return False
                End If
                Try
                    iTemp = 0
                    iTemp = Convert.ToUInt32(stringa, 16)
                    System.Array.Clear(mModPro.HouseAddress, 0, mModPro.HouseAddress.Length)
                    ' BitConverter gives the low byte first on little-endian machines. Copying
                    ' three bytes and reversing all four turns &H123456 into 00 12 34 56.
                    Array.Copy(BitConverter.GetBytes(iTemp), mModPro.HouseAddress, 3)
                    Array.Reverse(mModPro.HouseAddress)
                Catch ex As Exception
                    Return False
                End Try
            ' Models 1, 2 and 4 take six digits, a dash at position 7 and two hex digits for the
            ' switch byte. For any other Modello nothing is parsed and the current address goes
            ' straight to the duplicate check.
            Case 1, 2, 4
                If stringa.Length <> 9 Then
                    Return False
                End If
                If Mid(stringa, 7, 1) <> "-" Then
                    Return False
                End If
                Try
                    iTemp = 0
                    iTemp = Convert.ToUInt32(Left(stringa, 6), 16)
                    switchOnBoard = Convert.ToByte(Right(stringa, 2), 16)
                    switchstate = switchOnBoard And 31
                    ' The top 3 bits carry the checksum and the low 5 the type code, so &H24 gives
                    ' checksum 1 and code 4.
                    checksumRicevuto = (switchOnBoard And &HE0) >> 5
                    checksum = 0
                    ' Same nibble sum as HouseAddressString: for 123456-24 it is 21 + 4 = 25, and
                    ' 25 And 7 = 1 matches the received 1.
                    For Each indice In BitConverter.GetBytes(iTemp)
                        checksum = checksum + (indice And &HF)
                        checksum = checksum + ((indice And &HF0) >> 4)
                    Next
                    checksum = checksum + switchstate
                    If (checksum And 7) <> checksumRicevuto Then
                        Return False
                    End If
                    ' The code must belong to this device's family, so code 7 on a family 0 device
                    ' is rejected.
                    If mModPro.Famiglia <> ConvertHATypeToFamily(switchstate) Then
                        Return False
                    End If
                    System.Array.Clear(mModPro.HouseAddress, 0, mModPro.HouseAddress.Length)
                    Array.Copy(BitConverter.GetBytes(iTemp), mModPro.HouseAddress, 3)
                    Array.Reverse(mModPro.HouseAddress)
                    ' The suffix sets Tipo directly, bypassing the Tipo setter's HasBeenRead and
                    ' family checks.
                    mModPro.Tipo = ConvertHATypeToType(switchstate)
                Catch ex As Exception
                    Return False
                End Try
        End Select
        If Not Me.mParent Is Nothing Then
            ' Any defined device with this letter, the same four bytes and a different Numero is a
            ' clash. This device's address is zeroed before returning False.
            For Each device As CWLDevice In mParent.GetDevices(mModPro.IDChar)
                If device.Definito And _
                    device.HouseAddress.SequenceEqual(Me.mModPro.HouseAddress) And _
                    Not device.Numero = Me.Numero Then
                    'house address already used
                    System.Array.Clear(mModPro.HouseAddress, 0, mModPro.HouseAddress.Length)
                    Return False
                End If
            Next
        End If
        Me.SetDefault()
        Me.UpdateName()
        mToBeSent = True
        Return True
    End Function
    Public Function GetHAControlMask() As String
        ' Input masks for the two formats SetHouseAddress accepts; any non-zero Modello gets the
        ' suffixed form.
        If mModPro.Modello = 0 Then
            Return "AAAAAA"
        Else
            Return "AAAAAA-AA"
        End If
    End Function
    ''' <summary>
    ''' Writes the remote number and the Action and Param of key tasto to the debug output.
    ''' </summary>
    Public Sub DumpTelecomando(ByVal tasto As Byte)
        Dim temp As String

        temp = "Telecomando " & mModPro.Numero

        fmainform.ADebug(temp)
        With mModPro.Tasti(tasto)


            temp = "Action " & .Action

            fmainform.ADebug(temp)
            temp = "Param " & .Param

            fmainform.ADebug(temp)
        End With
    End Sub
    ''' <summary>
    ''' Clears events, filter, impulses and all 8 keys, then applies the preset for the current
    ''' Tipo, so Tipo must be final before the call, as in SetHouseAddress.
    ''' </summary>
    Public Sub SetDefault()
        Array.Clear(mModPro.EventiSirena, 0, mModPro.EventiSirena.Length)
        mModPro.Impulsi = 0
        mModPro.Filtro = 0
        Dim u As CUtente
        For i As Integer = 0 To 8 - 1
            mModPro.Tasti(i).Action = TipoAzioni.None
            mModPro.Tasti(i).Param = 0
        Next
        Select Case mModPro.Tipo
            Case TipoDispositivoEn.Tel1
                mModPro.Tasti(0).Action = TipoAzioni.Emergency
            Case TipoDispositivoEn.Tel4
                mModPro.Tasti(0).Action = TipoAzioni.Status
                mModPro.Tasti(1).Action = TipoAzioni.Emergency
                mModPro.Tasti(2).Action = TipoAzioni.Arm
                ' Arm and Unarm presets use NMAX_UTENTI_PROTOCOLLO as Param, while 0 is used below
                ' when user XU01 is active. The report reads Param + 1 as a user number, so 0
                ' stands for user 1.
                mModPro.Tasti(2).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
                mModPro.Tasti(3).Action = TipoAzioni.Unarm
                mModPro.Tasti(3).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
            Case TipoDispositivoEn.Tel5
                mModPro.Tasti(0).Action = TipoAzioni.Arm
                mModPro.Tasti(0).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
                mModPro.Tasti(1).Action = TipoAzioni.Unarm
                mModPro.Tasti(1).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
                mModPro.Tasti(2).Action = TipoAzioni.Emergency
                mModPro.Tasti(3).Action = TipoAzioni.Status
                ' XU joined with Format(1, 00) is the key XU01. Key 4 arms for that user only if
                ' the user exists and is active; otherwise it stays None.
                u = mParent.GetPanel.Utenti("XU" & VB6.Format(1, "00"))
                If Not (u Is Nothing) AndAlso u.Attivo Then
                    mModPro.Tasti(4).Action = TipoAzioni.Arm
                    mModPro.Tasti(4).Param = 0
                Else
                    mModPro.Tasti(4).Action = TipoAzioni.None
                End If

            Case TipoDispositivoEn.Tel7
                mModPro.Tasti(0).Action = TipoAzioni.Arm
                mModPro.Tasti(0).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
                mModPro.Tasti(1).Action = TipoAzioni.Unarm
                mModPro.Tasti(1).Param = Costanti.NMAX_UTENTI_PROTOCOLLO
                'se l'utente 1 è attivo imposta il parametro a 0
                u = mParent.GetPanel.Utenti("XU" & VB6.Format(1, "00"))
                If Not (u Is Nothing) AndAlso u.Attivo Then
                    mModPro.Tasti(2).Action = TipoAzioni.Arm
                    mModPro.Tasti(2).Param = 0
                Else
                    mModPro.Tasti(2).Action = TipoAzioni.None
                End If

                mModPro.Tasti(3).Action = TipoAzioni.Emergency
                mModPro.Tasti(4).Action = TipoAzioni.Emergency
                mModPro.Tasti(5).Action = TipoAzioni.Emergency
                mModPro.Tasti(6).Action = TipoAzioni.Status
            Case TipoDispositivoEn.Sirena, TipoDispositivoEn.Out
                ' SetEvent acts only for family 1, so these bits stay clear when Famiglia is not
                ' 1.
                Me.SetEvent(0) '2 ALLARMI
                Me.SetEvent(1)
                Me.SetEvent(2) '2 MANOMISSIONI
                Me.SetEvent(3)
        End Select
        mToBeSent = True
    End Sub
#Region "Gestione file"
    ''' <summary>
    ''' Packs the record, writes it at record pos of file FileNr and appends its XML under
    ''' xmlParentNode. Returns the record length, 215.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer
        Dim vo As New rkModPro
        vo.init(mModPro)
        FilePut(FileNr, vo, pos)
        mModPro.SaveXml(xmlParentNode)
        Salva = Len(vo)
    End Function
    ''' <summary>
    ''' Reads record RkNr into the in-memory record and picks the tree image from the family, like
    ''' the Famiglia setter, but keeps IDChar, Tipo and the send flag as read.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rModPro As New rkModPro
        FileGet(FileNr, rModPro, RkNr)
        mModPro.init(rModPro)
        Select Case mModPro.Famiglia
            Case 0
                Me.ImgIndex = 31
            Case 1
                Me.ImgIndex = 32
            Case 2
                Me.ImgIndex = 33
            Case 3
                Me.ImgIndex = 34
            Case Else
                Me.ImgIndex = 31
        End Select
        Carica = Len(rModPro)
    End Function
    Public Sub Esporta(ByRef NomeProFile As String)
    End Sub
    Public Sub Importa(ByRef NomeProFile As String)
    End Sub
#End Region
    ' aggiorna l'archivio Access usato per X15 NON esporta a formato STARS!!!
    Public Sub CreaDBReport()

        ' Writes this device into the report tables: one rkWLDevice row keyed by the parent number
        ' (two digits) and AbsolutePosition (three digits), so module 1, position 7 gives 01007.
        ' Family 1 then adds event rows and family 2 key rows.
        Dim b As Boolean
        b = False
        With modADOReport.rkWLDevice
            Dim rw As DataRow
            Dim T As DataTable
            T = .Table
            ' The primary key lets Rows.Find look the row up by Id.
            T.PrimaryKey = New DataColumn() {T.Columns("Id")}

            ' An existing row with the same Id is overwritten in place; b records that a new row
            ' must be added at the end.
            If T.Rows.Count = 0 Then
                rw = T.NewRow
                b = True
            Else
                rw = T.Rows.Find((Me.mParent.Numero.ToString("00") & Me.mModPro.AbsolutePosition.ToString("000")))
                If rw Is Nothing Then
                    rw = T.NewRow
                    b = True
                End If
            End If
            With rw


                rw.Item("Id") = (Me.mParent.Numero.ToString("00") & Me.mModPro.AbsolutePosition.ToString("000"))
                rw.Item("ID_Char") = Me.IDChar

                rw.Item("Numero") = Me.mModPro.Numero
                rw.Item("Nome") = Me.mModPro.Nome
                rw.Item("Famiglia") = Me.mModPro.Famiglia.ToString
                rw.Item("ID_Modulo") = Me.mParent.IDChar
                rw.Item("NumeroModulo") = Me.mParent.Numero
                ' Only the listed Tipo values get a label, from str9200 + Tipo; others are left
                ' blank.
                Select Case Me.mModPro.Tipo
                    Case 0
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9200)
                    Case 1
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9201)
                    Case 11
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9211)
                    Case 12
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9212)
                    Case 13
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9213)
                    Case 14
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9214)
                    Case 2
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9202)
                    Case 4
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9204)
                    Case 5
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9205)
                    Case 7
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9207)
                    Case 6
                        rw.Item("Tipo") = modMain.GetLocaleString(IDLingua, "str" & 9206)
                    Case Else
                        rw.Item("Tipo") = ""
                End Select

                Select Case Me.mModPro.Famiglia
                    Case 0
                        rw.Item("LinUscAssociata") = Me.LineaAssociataName
                        ' Filtro values follow MCFiltro; an impulse count is shown only for value
                        ' 2.
                        Select Case Me.mModPro.Filtro
                            Case 0
                                rw.Item("Filtro") = modMain.GetLocaleString(IDLingua, "str" & 1022)
                                rw.Item("Impulsi") = ""
                            Case 1
                                rw.Item("Filtro") = modMain.GetLocaleString(IDLingua, "str" & 9136)
                                rw.Item("Impulsi") = ""
                            Case 2
                                rw.Item("Filtro") = modMain.GetLocaleString(IDLingua, "str" & 9137)
                                rw.Item("Impulsi") = Me.mModPro.Impulsi.ToString
                        End Select

                    Case 1
                        rw.Item("LinUscAssociata") = Me.UscitaAssociataName
                        rw.Item("Filtro") = ""
                        rw.Item("Impulsi") = ""
                    Case Else
                        rw.Item("LinUscAssociata") = ""
                        rw.Item("Filtro") = ""
                        rw.Item("Impulsi") = ""
                End Select

                rw.Item("Definito") = Me.mModPro.Definito
                rw.Item("Escluso") = Me.mModPro.Escluso
                rw.Item("HouseAddress") = Me.HouseAddressString
                rw.Item("AbsolutePosition") = Me.mModPro.AbsolutePosition
                If b Then
                    T.Rows.Add(rw) 'la aggiungo solo se non esiste poi uso Update
                End If

                modADOReport.rkWLDevice.UpdateData()
                T = Nothing
            End With

            Select Case Me.mModPro.Famiglia
                Case 1
                    T = modADOReport.rkWLEventiUscita.Table
                    Dim bdefault As Boolean
                    bdefault = False
                    ' Events 0 to 4 are checked, and each set one becomes a row whose CodiceEvento
                    ' is the event number.
                    For i As Integer = 0 To 4
                        rw = T.NewRow

                        rw.Item("id") = (Me.mParent.Numero.ToString("00") & Me.mModPro.AbsolutePosition.ToString("000"))
                        rw.Item("IdDevice") = Me.mModPro.IDChar
                        rw.Item("NumeroDevice") = Me.mModPro.Numero
                        rw.Item("CodiceEvento") = i
                        If Me.IsEventSet(i) Then
                            bdefault = True
                            Select Case i
                                Case 0
                                    rw.Item("Evento") = modMain.GetLocaleString(IDLingua, "str" & 9220)
                                Case 1
                                    rw.Item("Evento") = modMain.GetLocaleString(IDLingua, "str" & 9221)
                                Case 2
                                    rw.Item("Evento") = modMain.GetLocaleString(IDLingua, "str" & 9222)
                                Case 3
                                    rw.Item("Evento") = modMain.GetLocaleString(IDLingua, "str" & 9223)
                                Case 4
                                    rw.Item("Evento") = modMain.GetLocaleString(IDLingua, "str" & 9224)
                            End Select

                            T.Rows.Add(rw)
                            modADOReport.rkWLEventiUscita.UpdateData()

                        End If
                    Next
                    ' When no event is set, one row with CodiceEvento 0 and a fixed text is
                    ' written instead.
                    If Not bdefault Then
                        rw = T.NewRow
                        rw.Item("id") = (Me.mParent.Numero.ToString("00") & Me.mModPro.AbsolutePosition.ToString("000"))
                        rw.Item("IdDevice") = Me.mModPro.IDChar
                        rw.Item("NumeroDevice") = Me.mModPro.Numero
                        rw.Item("CodiceEvento") = 0
                        rw.Item("Evento") = modMain.GetLocaleString(IDLingua, "str" & 1532)
                        T.Rows.Add(rw)
                        modADOReport.rkWLEventiUscita.UpdateData()

                    End If
                    T = Nothing


                Case 2
                    T = modADOReport.rkWLTastiTelecomando.Table
                    ' Same key filter as SaveXml: Tel1 one key, Tel4 four, Tel5 five, Tel7 seven,
                    ' other types none.
                    For i As Integer = 0 To 7
                        b = False
                        Select Case Me.Tipo
                            Case TipoDispositivoEn.Tel1 '1 tasto
                                If i >= 1 Then Continue For

                            Case TipoDispositivoEn.Tel4 '4 tasti
                                If i >= 4 Then Continue For
                            Case TipoDispositivoEn.Tel5 '5 tasti
                                If i >= 5 Then Continue For
                            Case TipoDispositivoEn.Tel7 '7 tasti
                                If i >= 7 Then Continue For
                            Case Else
                                Continue For
                        End Select

                        rw = T.NewRow
                        rw.Item("id") = (Me.mParent.Numero.ToString("00") & Me.mModPro.AbsolutePosition.ToString("000"))
                        rw.Item("Id_Device") = Me.mModPro.IDChar
                        rw.Item("NumeroDevice") = Me.mModPro.Numero
                        ' The key label comes from str9141 + i.
                        rw.Item("Tasto") = modMain.GetLocaleString(IDLingua, "str" & (9141 + i))
                        rw.Item("Param") = ""
                        Select Case Me.Tasto(i).Action
                            Case 0
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 1249)
                            Case 1
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 1254)
                                If Not mParent.GetPanel Is Nothing Then
                                    Dim u As CUtente
                                    For Each u In mParent.GetPanel.Utenti
                                        ' Param is zero-based, so Param 0 matches user Numero 1.
                                        If u.Numero = Me.Tasto(i).Param + 1 Then
                                            rw.Item("Param") = u.Nome
                                            Exit For
                                        End If
                                    Next
                                End If
                            Case 2
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 1255)
                                If Not mParent.GetPanel Is Nothing Then
                                    Dim u As CUtente
                                    For Each u In mParent.GetPanel.Utenti
                                        If u.Numero = Me.Tasto(i).Param + 1 Then
                                            rw.Item("Param") = u.Nome
                                            Exit For
                                        End If
                                    Next
                                End If
                            Case 3
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 9225)
                            Case 4
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 9226)
                            Case 5
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 9227)
                            Case 6
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 9228)

                            Case 7
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 9229)
                            Case 8
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 9230)
                            Case 9
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 1250)
                                If Not mParent.GetPanel Is Nothing Then
                                    Dim out As CUscita
                                    ' Outputs are looked up by the key U followed by Param + 1, so
                                    ' Param 2 finds U3. A missing output leaves Param empty.
                                    out = CType(mParent.GetPanel.Uscite("U" & (Me.Tasto(i).Param + 1)), CUscita)
                                    If Not out Is Nothing Then
                                        rw.Item("Param") = out.Nome
                                    End If

                                End If

                            Case 10
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 1251)
                                If Not mParent.GetPanel Is Nothing Then
                                    Dim out As CUscita
                                    out = CType(mParent.GetPanel.Uscite("U" & (Me.Tasto(i).Param + 1)), CUscita)
                                    If Not out Is Nothing Then
                                        rw.Item("Param") = out.Nome
                                    End If

                                End If
                            Case 11
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 1252)
                                If Not mParent.GetPanel Is Nothing Then
                                    Dim out As CUscita
                                    out = CType(mParent.GetPanel.Uscite("U" & (Me.Tasto(i).Param + 1)), CUscita)
                                    If Not out Is Nothing Then
                                        rw.Item("Param") = out.Nome
                                    End If

                                End If

                            Case 12
                                rw.Item("Azione") = modMain.GetLocaleString(IDLingua, "str" & 9231) 'Lettura Stato

                        End Select
                        T.Rows.Add(rw)
                        modADOReport.rkWLTastiTelecomando.UpdateData()
                    Next i
                    T = Nothing


            End Select
        End With
    End Sub
    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        ' Delegates to the record's XML reader.
        Return mModPro.LoadFromXml(root)
    End Function

    Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        ' Clears the selection first when it points at Radice, so the tree keeps no removed node
        ' selected. Radice itself is removed only for a defined device.
        If Not tvwCorr.SelectedNode Is Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        If mModPro.Definito Then Radice.Remove()
    End Sub
    Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        ' Undefined devices get no node. The node uses LKey as key, LKey: Nome as text and
        ' ImgIndex as image.
        If Definito Then
            With Radice.Nodes
                Dim node As TreeNode
                node = .Add(Me.LKey, Me.LKey & ": " & Me.Nome, Me.ImgIndex)
            End With
        End If
    End Sub
End Class
