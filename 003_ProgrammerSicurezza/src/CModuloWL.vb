Option Strict Off
Option Explicit On
''' <summary>
''' Both constructors set Tipo to 2, the same value the copying constructor tests on its source
''' module.
''' </summary>
Friend Class CModuloWL
	Inherits CModuloEsterno


	''' <summary>
	''' Nine virtual module slots in all: Class_Initialize_Renamed creates MAX_VIRT_MOD_IN (6) input
	''' slots and MAX_VIRT_MOD_OUT (1) output slot, and the remaining 9 - 7 = 2 become spare slots.
	''' </summary>
	Public Const NMAX_MODULI_VIRTUALI As Integer = 9
	Public Const MAX_VIRT_MOD_IN As Integer = 6
    Public Const MAX_VIRT_MOD_OUT As Integer = 1
    ''' <summary>
    ''' Terminal ceiling used by AddDevice: an input virtual module that is full but has fewer than
    ''' 8 terminals is expanded instead of a new module being created; MAX_OUT_MOD_OUTPUTS plays the
    ''' same role for output modules.
    ''' </summary>
    Public Const MAX_IN_MOD_LINES As Integer = 8
	''' <summary>
	''' Sensor counts chosen by SetMaxDevices: 40 for model 4 and 16 for model 1, while an internal
	''' module uses the PRO40 value capped by the panel's free lines.
	''' </summary>
	Public Const NMAX_SENSORI_WIRELESS_HYBRID As Integer = 40
	Public Const NMAX_SENSORI_WIRELESS_MODAUX As Integer = 16
	Public Const NMAX_SENSORI_WIRELESS_PRO24 As Integer = 24
	Public Const NMAX_SENSORI_WIRELESS_PRO40 As Integer = 40
	''' <summary>
	''' Per-module ceilings: leggiCommonConf clamps outputs to 4 and remote controls to 16, and
	''' SetMaxDevices sets keypads to 0 for every model it handles.
	''' </summary>
	Public Const NMAX_USCITE_WIRELESS As Integer = 4
	Public Const NMAX_TELECOMANDI_WIRELESS As Integer = 16
	Public Const NMAX_TASTIERE_WIRELESS As Integer = 0
	Public Const MAX_OUT_MOD_OUTPUTS As Integer = 8
	
    ''' <summary>
    ''' Element names used by Salva: the module is wrapped in MODULO_WIRELESS, and MODULI_VIRTUALI
    ''' and DISPOSITIVI_WIRELESS are created beneath it to hold the saved virtual modules and
    ''' devices.
    ''' </summary>
    Public Const XML_TAG_MODULO_WL As String = "MODULO_WIRELESS" ' was in CRkModProVoWL.cls
    Public Const XML_TAG_MODULI_VIRTUALI As String = "MODULI_VIRTUALI"
    Public Const XML_TAG_WLDEVICES As String = "DISPOSITIVI_WIRELESS"

    ''' <summary>
    ''' CRC slot indexes: AzzeraCRC receives them directly when a setting changes, while
    ''' VerificaCRCModuloWL passes each value plus one (1, 3, 5, 7, 9) to IsDifferentOrModified.
    ''' </summary>
    Public Const MOD_WL_CRC_CFG As Integer = 0
    Public Const MOD_WL_CRC_IN As Integer = 2
    Public Const MOD_WL_CRC_OUT As Integer = 4
    Public Const MOD_WL_CRC_TLC As Integer = 6
    Public Const MOD_WL_CRC_KEY As Integer = 8

    ''' <summary>
    ''' Resource numbers that StringaEvento turns into "str" plus the number and passes to
    ''' GetLocaleString to build event texts.
    ''' </summary>
    Public Const EN_MENU_STRING_EVENTO_RC As Integer = 9232
    Public Const EN_MENU_STRING_TASTO_PREMUTO As Integer = 9233
    Public Const EN_MENU_STRING_EVENTO_SIRENA As Integer = 9234
    Public Const EN_MENU_STRING_ALLARME_TAMPER As Integer = 9235
    Public Const EN_MENU_STRING_RIPRISTINO_ALLARME_TAMPER As Integer = 9236
    Public Const EN_MENU_STRING_BATTERIA_BASSA As Integer = 9237
    Public Const EN_MENU_STRING_RIPRISTINO_BATTERIA_BASSA As Integer = 9238
    Public Const EN_MENU_STRING_DISP_PERSO As Integer = 9239
    Public Const EN_MENU_STRING_RIPRISTINO_DISP_PERSO As Integer = 9240
    Public Const EN_MENU_STRING_EVENTO_RESET_MODULO As Integer = 9241

    'File structure for wireless module
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Private Structure rkModProWL
        ''' <summary>
        ''' Fixed binary layout written by Salva and read by Carica with FilePut/FileGet; the fields
        ''' add up to 1 + 1 + 2 + 1 + 1 + 4 + 4 + 201 = 215 bytes, the size Class_Initialize_Renamed
        ''' checks with Len.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)>
        <VBFixedArray(0)> Dim IDChar() As Byte
        Dim MPE_Nr As Byte
        ''' <summary>
        ''' The internal flag is stored as a 16-bit value; the two init methods convert it with
        ''' BooleanToUInt16 and UInt16ToBoolean.
        ''' </summary>
        Dim InternalModule As Int16
        Dim Modello As Byte 'value in EN_WL_MOD_TYPE
        Dim Supervisione As Byte
        Dim NumeroSensori As Byte
        Dim NumeroUscite As Byte
        Dim NumeroTelecomandi As Byte
        Dim NumeroTastiere As Byte
        <VBFixedArray(3)> Dim HouseAddress() As Byte
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=201)>
        <VBFixedArray(200)> Dim Void() As Byte

        ''' <summary>
        ''' Copies the in-memory settings into the record before FilePut; HouseAddress is an array,
        ''' so the record and the source end up sharing the same array object.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkModProVOWL)
            IDChar = StringToBytesArray(valueObject.IDChar)
            MPE_Nr = valueObject.MPE_Nr
            InternalModule = BooleanToUInt16(valueObject.InternalModule)
            Modello = valueObject.Modello
            Supervisione = valueObject.Supervisione
            NumeroSensori = valueObject.NumeroSensori
            NumeroUscite = valueObject.NumeroUscite
            NumeroTelecomandi = valueObject.NumeroTelecomandi
            NumeroTastiere = valueObject.NumeroTastiere
            HouseAddress = valueObject.HouseAddress
        End Sub
    End Structure
    'Structure matching DB Table
    Private Structure rkModProVOWL
        Dim IDChar As String
        Dim MPE_Nr As Byte
        Dim InternalModule As Boolean
        Dim Modello As Byte 'value in EN_WL_MOD_TYPE
        Dim Supervisione As Byte
        Dim NumeroSensori As Byte
        Dim NumeroUscite As Byte
        Dim NumeroTelecomandi As Byte
        Dim NumeroTastiere As Byte
        Dim HouseAddress() As Byte

        Public Sub Initialize()
            ' Allocates indexes 0 to 4; Class_Initialize_Renamed later ReDims the array to 0 to 3,
            ' the four bytes the record and the transfer buffers use.
            ReDim HouseAddress(4)
        End Sub
        ''' <summary>
        ''' Reverse of the record's init: turns the record read by Carica back into the in-memory
        ''' form, again sharing the HouseAddress array.
        ''' </summary>
        Public Sub init(ByVal record As rkModProWL)
            IDChar = BytesArrayToString(record.IDChar)
            MPE_Nr = record.MPE_Nr
            InternalModule = UInt16ToBoolean(record.InternalModule)
            Modello = record.Modello
            Supervisione = record.Supervisione
            NumeroSensori = record.NumeroSensori
            NumeroUscite = record.NumeroUscite
            NumeroTelecomandi = record.NumeroTelecomandi
            NumeroTastiere = record.NumeroTastiere
            HouseAddress = record.HouseAddress
        End Sub

        ''' <summary>
        ''' Creates the MODULO_WIRELESS element under xmodules and fills it; a Nothing parent makes
        ''' PrepareXmlHeader return Nothing and nothing is written.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodules As System.Xml.XmlNode)
            Dim node As System.Xml.XmlNode = PrepareXmlHeader(xmodules)
            If node Is Nothing Then
                Return
            End If
            SaveBaseXml(xmodules, node)
        End Sub
        ''' <summary>
        ''' Returns the new element so callers can nest more content under it; Salva keeps it in
        ''' MyBase.xmlBaseNode.
        ''' </summary>
        Public Function PrepareXmlHeader(ByVal xmodules As System.Xml.XmlNode) As System.Xml.XmlNode
            If xmodules Is Nothing Then
                Return Nothing
            End If

            Dim xbaseNode As System.Xml.XmlNode
            xbaseNode = xmodules.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, CModuloWL.XML_TAG_MODULO_WL, "")
            xmodules.AppendChild(xbaseNode)
            Return xbaseNode
        End Function
        ''' <summary>
        ''' Writes IDChar as text and the house address as two hex digits for each of bytes 1 to 3,
        ''' the same text HouseAddressString returns.
        ''' </summary>
        Public Sub SaveBaseXml(ByVal xmodules As System.Xml.XmlNode, ByVal parent As System.Xml.XmlNode)

            Dim xbaseNode As System.Xml.XmlNode
            xbaseNode = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IDChar", "")
            xbaseNode.InnerText = IDChar.ToString()
            parent.AppendChild(xbaseNode)

            xbaseNode = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "HouseAddress", "")
            Dim sstring As String = ""
            Dim i As Integer
            For i = 1 To 3
                sstring = sstring & HouseAddress(i).ToString("X2")
            Next
            xbaseNode.InnerText = sstring
            parent.AppendChild(xbaseNode)

        End Sub

        ''' <summary>
        ''' Recognises a node by its element name alone, the tag PrepareXmlHeader writes.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
            If node.Name = CModuloWL.XML_TAG_MODULO_WL Then
                Return True
            End If
            Return False
        End Function
        Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean

            Dim stringa As String = String.Empty
            Dim l_ret As Boolean = False

            Try
                Dim xpanel As System.Xml.XmlNode
                For Each xpanel In root.ChildNodes
                    stringa = xpanel.Name
                Next

                l_ret = True
            Catch ex As Exception
                stringa = ex.Message
            End Try

            Return l_ret
        End Function

    End Structure
    ''' <summary>
    ''' Event codes carried in Evento.Tipo(0) and decoded by StringaEvento; members number from 0,
    ''' so RT_WR_EVENT_MODULE_RESET is 7 and RT_WR_EVENT_NUM_OF, 8, counts them.
    ''' </summary>
    Public Enum EvModWL
        RT_WR_EVENT_RC_KEY
        RT_WR_EVENT_SIR_LOW_BAT
        RT_WR_EVENT_SIR_LOW_BAT_R
        RT_WR_EVENT_SIR_LOST
        RT_WR_EVENT_SIR_LOST_R
        RT_WR_EVENT_SIR_TAMPER
        RT_WR_EVENT_SIR_TAMPER_R
        RT_WR_EVENT_MODULE_RESET
        RT_WR_EVENT_NUM_OF
    End Enum

    ''' <summary>
    ''' Output event codes shown by InitTreeEventiUscita and tested with IsEventSet: the four arming
    ''' and disarming events are 0 to 3, EWU_ERRORI_BUS is 4 and MAX_EVENTS (5) counts them.
    ''' </summary>
    Public Enum WLUEvent
        EWU_INSERIMENTO_TOTALE
        EWU_INSERIMENTO_PARZIALE
        EWU_DISINSERIMENTO_TOTALE
        EWU_DISINSERIMENTO_PARZIALE
        EWU_ERRORI_BUS
        MAX_EVENTS
    End Enum
    Private strSezione As String
    ''' <summary>
    ''' Settings of this module kept in memory; Salva converts them to rkModProWL and Carica fills
    ''' them back from it.
    ''' </summary>
    Dim mModProWL As rkModProVOWL
    Private ModulesInNum As Integer  'actual number of "In" modules
    Private ModulesOutNum As Integer 'actual number of "Out" modules

    ''' <summary>
    ''' Device collections, one per family, keyed by each device's LKey; CreaStruttura fills them
    ''' with undefined placeholders numbered from 1, which AddLoadedDevice later swaps for loaded
    ''' devices.
    ''' </summary>
    Private mSensori As New Collection
    Private mUscite As New Collection
    Private mTelecomandi As New Collection
    Private mTastiere As New Collection
    ''' <summary>
    ''' Virtual module pools are keyed by CStr(Index), the key GetModuloVirtualeIN/OUT, createModule
    ''' and AddLoadedVirtualModule rely on to find a slot.
    ''' </summary>
    Private ModuliVirtualiIN As New Collection ' of CModuloVirtuale
    Private ModuliVirtualiOUT As New Collection
    Private ModuliVirtualiSPARE As New Collection  ' collection of internal module unused modules
    ''' <summary>
    ''' Image index for this module's tree node, used by AggiungiNodo and returned by ImgIndex.
    ''' </summary>
    Private mImgIndex As Integer = 37

    ''' <summary>
    ''' Default name by model: 1 and 4 each have a fixed name padded to 13 characters, and any other
    ''' model, the internal type 2 included, gets 13 question marks.
    ''' </summary>
    Public Overrides Function GetDafaultModuleName() As String
        Select Case mModProWL.Modello
            Case 1
                Return "MOD-WL16     "
            Case 4
                Return "MOD-WL40     "
            Case Else
                Return "?????????????"
        End Select
    End Function

    ''' <summary>
    ''' Builds this module from an existing one. Modello is stored first so that SetMaxDevices,
    ''' reached through Class_Initialize_Renamed, sizes devices for it. The default structure is
    ''' built only when m is not of type 2, or when m.Tipo differs from Modello and Modello is not
    ''' 255; otherwise the device and virtual-module collections start empty and
    ''' mModProWL.HouseAddress is not allocated.
    ''' </summary>
    Sub New(ByVal m As ProgrammerSicurezza.CModuloEsterno, ByVal parent As CCentrale, ByVal Modello As Integer)
        MyBase.New(m, parent)
        mModProWL.Modello = Modello
        Tipo = 2
        If Not m.Tipo = 2 Or (Not m.Tipo = Modello And Not Modello = 255) Then
            Class_Initialize_Renamed()
        End If
        mModProWL.MPE_Nr = m.Numero() ' chiamo la proprietà MODULO MPE NUMERO 
    End Sub

    ''' <summary>
    ''' Creates a fresh module for the panel with the full default structure.
    ''' </summary>
    Public Sub New(ByVal parent As CCentrale)
        MyBase.New(parent)
        Tipo = 2

        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Builds the default state: checks the record size, allocates the house address, fills the
    ''' three virtual-module pools, then sets the device counts and placeholder devices through
    ''' SetMaxDevices with the internal flag off.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        ' Istanzio Tutte le strutture reali che mi serviranno per salvare tutto il mio modulo

        Dim n As Integer

        Dim tmpWL As New rkModProWL
        ' 215 is the sum of the rkModProWL field sizes; a different Len means the record no longer
        ' matches that layout, and only a message is shown while construction goes on.
        If Len(tmpWL) <> 215 Then
            MessageBox.Show(ToString() + " record size invalid " + CStr(Len(tmpWL)))

        End If

        mModProWL.Initialize()

        mModProWL.IDChar = ID_MOD_WL ' "w"
        ' Counters of active virtual modules start at zero; they rise in createModule,
        ' AddLoadedVirtualModule and leggiModVirt and fall in DestroyModule.
        ModulesInNum = 0
        ModulesOutNum = 0
        mModProWL.Supervisione = 3 ' default 60 minuti
        ReDim mModProWL.HouseAddress(3) ' 4 bytes
        ' Each input slot is keyed by its own Index, so slot n is found later with the key
        ' CStr(n).
        For n = 0 To MAX_VIRT_MOD_IN - 1
            Dim newVirt As New CModuloVirtuale(Me)
            newVirt.Index = n
            newVirt.SetIn()
            newVirt.MPE_Number = mModPro.Numero ' modulo con numero di modpro
            ModuliVirtualiIN.Add((newVirt), CStr(n))
        Next n

        For n = 0 To MAX_VIRT_MOD_OUT - 1
            Dim newVirt As New CModuloVirtuale(Me)
            newVirt.Index = n
            newVirt.SetOut()
            newVirt.MPE_Number = mModPro.Numero
            ModuliVirtualiOUT.Add(newVirt, CStr(n))
        Next n

        ' 9 - (6 + 1) - 1 = 1, so two spare slots with Index 0 and 1 are created; only ToBeSent,
        ' the Numero setter, Salva and leggiModVirt (for a family other than 0 and 1) touch them.
        For n = 0 To NMAX_MODULI_VIRTUALI - (MAX_VIRT_MOD_IN + MAX_VIRT_MOD_OUT) - 1
            Dim newVirt As New CModuloVirtuale(Me)
            newVirt.Index = n
            newVirt.SetIn()
            newVirt.MPE_Number = mModPro.Numero
            ModuliVirtualiSPARE.Add(newVirt, CStr(n))
        Next n

        ' The internal flag must be set before SetMaxDevices, which reads it to choose between the
        ' internal limits and the per-model limits.
        mModProWL.InternalModule = False
        bInternalModule = False
        SetMaxDevices()

    End Sub


    ''' <summary>
    ''' Rebuilds all four device collections from the current counts, discarding whatever devices
    ''' they held, defined or not. Each placeholder is undefined, numbered from 1, tied to this
    ''' module's number, has no virtual module or terminal (&amp;HFF, the same "none" value
    ''' AddDevice tests), gets a localized family name plus its number, and is flagged ToBeSent.
    ''' </summary>
    Private Sub CreaStruttura()
        Dim n As Integer

        Dim dev As CWLDevice
        mSensori.Clear()

        For n = 0 To mModProWL.NumeroSensori - 1
          
            dev = New CWLDevice(Me)
            dev.Definito = False
            dev.Numero = n + 1
            dev.Modulo = Numero()
            dev.IndiceModuloVirtuale = &HFF
            dev.IndiceMorsetto = &HFF
            dev.Modello = mModProWL.Modello ' hardware model
            dev.Nome = GetLocaleString(IDLingua, "str" + CStr(9123)) + " " + CStr(n + 1)
            dev.Famiglia = ModWLDevFamilies.Sensor
            dev.SetDefault()
            dev.ToBeSent = True
            mSensori.Add(dev, dev.LKey)
            dev = Nothing
        Next n

        mUscite.Clear()

        For n = 0 To mModProWL.NumeroUscite - 1
            dev = New CWLDevice(Me)
            dev.Definito = False
            dev.Numero = n + 1
            dev.Modulo = Numero()
            dev.IndiceModuloVirtuale = &HFF
            dev.IndiceMorsetto = &HFF
            dev.Modello = mModProWL.Modello
            ' Outputs alone are given Tipo 2 before SetDefault; the other families keep whatever
            ' type CWLDevice assigns.
            dev.Tipo = 2
            dev.Nome = GetLocaleString(IDLingua, "str" + CStr(9124)) + " " + CStr(n + 1)
            dev.Famiglia = ModWLDevFamilies.Siren
            dev.SetDefault()
            dev.ToBeSent = True
            mUscite.Add(dev, dev.LKey)
            dev = Nothing
        Next n

        mTelecomandi.Clear()

        For n = 0 To mModProWL.NumeroTelecomandi - 1
            dev = New CWLDevice(Me)
            dev.Definito = False
            dev.Numero = n + 1
            dev.Modulo = Numero()
            dev.IndiceModuloVirtuale = &HFF
            dev.IndiceMorsetto = &HFF
            dev.Modello = mModProWL.Modello
            dev.Nome = GetLocaleString(IDLingua, "str" + CStr(9125)) + " " + CStr(n + 1)
            dev.Famiglia = ModWLDevFamilies.RemoteControl
            dev.SetDefault()
            dev.ToBeSent = True
            mTelecomandi.Add(dev, dev.LKey)
            dev = Nothing
        Next n

        mTastiere.Clear()

        For n = 0 To mModProWL.NumeroTastiere - 1
            dev = New CWLDevice(Me)
            dev.Definito = False
            dev.Numero = n + 1
            dev.Modulo = Numero()
            dev.IndiceModuloVirtuale = &HFF
            dev.IndiceMorsetto = &HFF
            dev.Modello = mModProWL.Modello
            dev.Nome = GetLocaleString(IDLingua, "str" + CStr(9126)) + " " + CStr(n + 1)
            dev.Famiglia = ModWLDevFamilies.Keypad
            dev.SetDefault()
            dev.ToBeSent = True
            mTastiere.Add(dev, dev.LKey)
            dev = Nothing
        Next n
        dev = Nothing
    End Sub

    ''' <summary>
    ''' Sets the four device counts and then rebuilds the device collections in every case, so
    ''' calling it on a configured module drops its defined devices. Internal: sensors are min(40,
    ''' NMAX_LINEE - N_LINEE_ONBOARD) and outputs min(4, NMAX_USCITE - N_USCITE_ONBOARD). External:
    ''' model 1 gives 16 sensors and model 4 gives 40, each with 4 outputs, 16 remote controls and 0
    ''' keypads; any other model keeps the counts already stored.
    ''' </summary>
    Private Sub SetMaxDevices()
        If mModProWL.InternalModule Then ' WL interno a centrale
            mModProWL.NumeroSensori = Math.Min(NMAX_SENSORI_WIRELESS_PRO40, CShort(NMAX_LINEE - N_LINEE_ONBOARD))
            mModProWL.NumeroUscite = Math.Min(NMAX_USCITE_WIRELESS, CShort(NMAX_USCITE - N_USCITE_ONBOARD))
            mModProWL.NumeroTelecomandi = NMAX_TELECOMANDI_WIRELESS
            mModProWL.NumeroTastiere = NMAX_TASTIERE_WIRELESS 'fixed number
        Else
            Select Case mModProWL.Modello
                Case 1
                    mModProWL.NumeroSensori = NMAX_SENSORI_WIRELESS_MODAUX
                    mModProWL.NumeroUscite = NMAX_USCITE_WIRELESS
                    mModProWL.NumeroTelecomandi = NMAX_TELECOMANDI_WIRELESS
                    mModProWL.NumeroTastiere = NMAX_TASTIERE_WIRELESS 'fixed number

                Case 4
                    mModProWL.NumeroSensori = NMAX_SENSORI_WIRELESS_HYBRID
                    mModProWL.NumeroUscite = NMAX_USCITE_WIRELESS
                    mModProWL.NumeroTelecomandi = NMAX_TELECOMANDI_WIRELESS
                    mModProWL.NumeroTastiere = NMAX_TASTIERE_WIRELESS 'fixed number

            End Select
        End If
        CreaStruttura()
    End Sub

    ''' <summary>
    ''' True when the module itself or any device or virtual module still has changes to send; it
    ''' checks the base flag, sensors, outputs, keypads, remote controls, then IN, OUT and spare
    ''' virtual modules, logging the first hit. The setter changes only the base flag, so setting
    ''' False leaves the children's flags and the getter can still return True.
    ''' </summary>
    Public Overrides Property ToBeSent() As Boolean
        Get
            Dim Dev As CWLDevice
            Dim ModVirt As CModuloVirtuale
            If MyBase.ToBeSent Then
                Return True
            End If
            For Each Dev In mSensori
                If Dev.ToBeSent Then
                    modCE64.fmainform.ADebug("ToBeSent sensori " & CStr(Dev.Numero))
                    Return True
                End If
            Next Dev
            For Each Dev In mUscite
                If Dev.ToBeSent Then
                    modCE64.fmainform.ADebug("ToBeSent uscita " & CStr(Dev.Numero))
                    Return True
                End If
            Next Dev
            For Each Dev In mTastiere
                If Dev.ToBeSent Then
                    modCE64.fmainform.ADebug("ToBeSent tastiere " & CStr(Dev.Numero))
                    Return True
                End If
            Next Dev
            For Each Dev In mTelecomandi
                If Dev.ToBeSent Then
                    modCE64.fmainform.ADebug("ToBeSent telecomandi " & CStr(Dev.Numero))
                    Return True
                End If
            Next Dev
            For Each ModVirt In ModuliVirtualiIN
                If ModVirt.ToBeSent Then
                    modCE64.fmainform.ADebug("ToBeSent Mod IN " & CStr(ModVirt.Index))
                    Return True
                End If
            Next ModVirt
            For Each ModVirt In ModuliVirtualiOUT
                If ModVirt.ToBeSent Then
                    modCE64.fmainform.ADebug("ToBeSent Mod out " & CStr(ModVirt.Index))
                    Return True
                End If
            Next ModVirt
            For Each ModVirt In ModuliVirtualiSPARE
                If ModVirt.ToBeSent Then
                    modCE64.fmainform.ADebug("ToBeSent mod Spare " & CStr(ModVirt.Index))
                    Return True
                End If
            Next ModVirt
            Return False
        End Get
        Set(ByVal value As Boolean)
            modCE64.fmainform.ADebug("CMODULO WL Set to be sent =" & CStr(value))
            MyBase.ToBeSent = value
        End Set

    End Property

    ''' <summary>
    ''' Changing the internal flag resizes and rebuilds the device collections through SetMaxDevices
    ''' and marks the module for sending; unlike Supervisione and Modello it clears no CRC slot.
    ''' </summary>
    Public Property InternalModule() As Boolean
        Get
            InternalModule = mModProWL.InternalModule
        End Get
        Set(ByVal Value As Boolean)
            mModProWL.InternalModule = Value
            bInternalModule = Value
            SetMaxDevices()
            MyBase.ToBeSent = True
        End Set

    End Property
    Public ReadOnly Property NumeroSensori() As Byte
        Get
            NumeroSensori = mModProWL.NumeroSensori
        End Get
    End Property
    Public ReadOnly Property NumeroUscite() As Byte
        Get
            NumeroUscite = mModProWL.NumeroUscite
        End Get
    End Property
    Public ReadOnly Property NumeroTelecomandi() As Byte
        Get
            NumeroTelecomandi = mModProWL.NumeroTelecomandi
        End Get
    End Property
    Public ReadOnly Property NumeroTastiere() As Byte
        Get
            NumeroTastiere = mModProWL.NumeroTastiere
        End Get
    End Property

    ''' <summary>
    ''' Supervision codes match SetSupervisioneItems: 0 = 5 min, 1 = 10, 2 = 20, 3 = 60, 4 = OFF. A
    ''' change marks the module to send and clears the configuration CRC slot.
    ''' </summary>
    Public Property Supervisione() As Byte
        Get
            Supervisione = mModProWL.Supervisione
        End Get
        Set(ByVal Value As Byte)
            mModProWL.Supervisione = Value
            MyBase.ToBeSent = True
            AzzeraCRC(MOD_WL_CRC_CFG)
        End Set
    End Property

    ''' <summary>
    ''' Key made of IDChar followed by the module number without padding.
    ''' </summary>
    Public ReadOnly Property LKey() As String
        Get
            LKey = IDChar & Numero.ToString("0")
        End Get
    End Property
    ''' <summary>
    ''' Default property: family 0 searches the input pool and 1 the output pool by Index; any other
    ''' family, spare slots included, gives Nothing, as does an Index not present.
    ''' </summary>
    Default Public ReadOnly Property GetVirtModule(ByVal family As Integer, ByVal index As Integer) As CModuloVirtuale
        Get
            Dim ModVirt As CModuloVirtuale
            Dim whichCol As Collection
            Select Case family
                Case 0 ' in
                    whichCol = ModuliVirtualiIN
                Case 1 'out
                    whichCol = ModuliVirtualiOUT
                Case Else
                    Return Nothing
            End Select

            For Each ModVirt In whichCol
                If ModVirt.Index() = index Then
                    Return ModVirt
                End If
            Next ModVirt
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Returns the live pool, not a copy, chosen by device family: sensors map to input modules and
    ''' sirens to output modules.
    ''' </summary>
    Public ReadOnly Property GetVirtModules(ByVal family As Integer) As Collection
        Get
            Select Case family
                Case ModWLDevFamilies.Sensor ' in
                    Return ModuliVirtualiIN
                Case ModWLDevFamilies.Siren 'out
                    Return ModuliVirtualiOUT
                Case Else
                    Return Nothing
            End Select
        End Get
    End Property

    ''' <summary>
    ''' index is zero-based: the device returned is the one whose Numero is index + 1, so index 0
    ''' gives device 1; an unknown family or a number past the collection gives Nothing.
    ''' </summary>
    Public ReadOnly Property GetDevice(ByVal family As Integer, ByVal index As Integer) As CWLDevice
        Get
            Dim Dev As CWLDevice
            Dim whichCol As Collection
            Select Case family
                Case ModWLDevFamilies.Sensor
                    whichCol = mSensori
                Case ModWLDevFamilies.Siren
                    whichCol = mUscite
                Case ModWLDevFamilies.RemoteControl
                    whichCol = mTelecomandi
                Case ModWLDevFamilies.Keypad
                    whichCol = mTastiere
                Case Else
                    Return Nothing
            End Select
            For Each Dev In whichCol
                If Dev.Numero = index + 1 Then
                    Return Dev
                End If
            Next Dev
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The first character of lkey picks the family (s, u, t, k); a device matches only when the
    ''' first three characters of its own LKey equal the whole lkey, so a longer or shorter lkey
    ''' never matches.
    ''' </summary>
    Public ReadOnly Property GetDevice(ByVal lkey As String) As CWLDevice
        Get
            Dim Dev As CWLDevice
            Dim whichCol As Collection
            Select Case Left(lkey, 1)
                Case "s"
                    whichCol = mSensori
                Case "u"
                    whichCol = mUscite
                Case "t"
                    whichCol = mTelecomandi
                Case "k"
                    whichCol = mTastiere
                Case Else
                    Return Nothing
            End Select
            For Each Dev In whichCol
                If Left(Dev.LKey, 3) = lkey Then
                    Return Dev
                End If
            Next Dev
            Return Nothing
        End Get

    End Property

    ''' <summary>
    ''' Same first-letter mapping as GetDevice, returning the live collection or Nothing for any
    ''' other letter.
    ''' </summary>
    Public ReadOnly Property GetDevices(ByVal lkey As String) As Collection
        Get
            Select Case Left(lkey, 1)
                Case "s"
                    Return mSensori
                Case "u"
                    Return mUscite
                Case "t"
                    Return mTelecomandi
                Case "k"
                    Return mTastiere
                Case Else
                    Return Nothing
            End Select

        End Get
    End Property

    Public Overrides ReadOnly Property ImgIndex() As Integer
        Get
            ImgIndex = mImgIndex
        End Get
    End Property

    ''' <summary>
    ''' Renumbering pushes the new number into the record, every device's Modulo and every virtual
    ''' module's MPE_Number in all three pools, then marks the module to send and clears the
    ''' configuration CRC slot.
    ''' </summary>
    Public Overrides Property Numero() As Byte
        Get
            Numero = MyBase.Numero
        End Get
        Set(ByVal Value As Byte)
            Dim ModVirt As CModuloVirtuale
            MyBase.Numero = Value
            mModProWL.MPE_Nr = Value

            For Each Dev As CWLDevice In mSensori
                Dev.Modulo = Value
            Next

            For Each Dev As CWLDevice In mUscite
                Dev.Modulo = Value
            Next

            For Each Dev As CWLDevice In mTelecomandi
                Dev.Modulo = Value
            Next

            For Each Dev As CWLDevice In mTastiere
                Dev.Modulo = Value
            Next

            For Each ModVirt In ModuliVirtualiIN
                ModVirt.MPE_Number = Value
            Next

            For Each ModVirt In ModuliVirtualiOUT
                ModVirt.MPE_Number = Value
            Next

            For Each ModVirt In ModuliVirtualiSPARE
                ModVirt.MPE_Number = Value
            Next

            MyBase.ToBeSent = True
            AzzeraCRC(MOD_WL_CRC_CFG)
        End Set
    End Property

    ''' <summary>
    ''' Hex text of house-address bytes 1 to 3, two digits each: bytes {0, 18, 171, 5} give
    ''' "12AB05"; byte 0 is not part of the text.
    ''' </summary>
    Public ReadOnly Property HouseAddressString() As String
        Get
            Dim n As Integer
            Dim sstring As String = ""
            For n = 1 To 3
                sstring = sstring & mModProWL.HouseAddress(n).ToString("X2")
            Next

            Return sstring
        End Get
    End Property

    ''' <summary>
    ''' Changing the model reapplies the per-model counts, which rebuilds every device collection,
    ''' and clears the configuration CRC slot.
    ''' </summary>
    Public Property Modello() As Byte
        Get
            Return mModProWL.Modello
        End Get
        Set(ByVal Value As Byte)
            mModProWL.Modello = Value
            SetMaxDevices()
            MyBase.ToBeSent = True
            AzzeraCRC(MOD_WL_CRC_CFG)
        End Set

    End Property

    ''' <summary>
    ''' Adds a tree node for each defined sensor, keyed by its LKey and labelled with the key, the
    ''' localized family name and a two-digit number; the output, remote-control and keypad versions
    ''' below do the same for their collections.
    ''' </summary>
    Public Sub ImpostaSensori(ByRef Radice As System.Windows.Forms.TreeNode)
        Dim sk, s As String
        Dim MyItem As CWLDevice
        Dim rnTmp As System.Windows.Forms.TreeNode

        For Each MyItem In mSensori
            If MyItem.Definito Then
                sk = MyItem.LKey
                s = sk & ": " & GetLocaleString(IDLingua, "str" + CStr(9123)) & " " & MyItem.Numero.ToString("00")
                rnTmp = Radice.Nodes.Add(sk, s, MyItem.ImgIndex)
            End If
        Next MyItem
    End Sub

    Public Sub ImpostaUscite(ByRef Radice As System.Windows.Forms.TreeNode)
        Dim sk, s As String
        Dim MyItem As CWLDevice
        Dim rnTmp As System.Windows.Forms.TreeNode

        For Each MyItem In mUscite
            If MyItem.Definito Then
                sk = MyItem.LKey
                s = sk & ": " & GetLocaleString(IDLingua, "str" + CStr(9124)) & " " & MyItem.Numero.ToString("00")
                rnTmp = Radice.Nodes.Add(sk, s, MyItem.ImgIndex)
            End If
        Next MyItem
    End Sub


    Public Sub ImpostaTelecomandi(ByRef Radice As System.Windows.Forms.TreeNode)
        Dim sk, s As String
        Dim MyItem As CWLDevice
        Dim rnTmp As System.Windows.Forms.TreeNode

        For Each MyItem In mTelecomandi
            If MyItem.Definito Then
                sk = MyItem.LKey
                s = sk & ": " & GetLocaleString(IDLingua, "str" + CStr(9125)) & " " & MyItem.Numero.ToString("00")
                rnTmp = Radice.Nodes.Add(sk, s, MyItem.ImgIndex)
            End If
        Next MyItem
    End Sub
    Public Sub ImpostaTastiere(ByRef Radice As System.Windows.Forms.TreeNode)
        Dim sk, s As String
        Dim MyItem As CWLDevice
        Dim rnTmp As System.Windows.Forms.TreeNode

        For Each MyItem In mTastiere
            If MyItem.Definito Then
                sk = MyItem.LKey
                s = sk & ": " & GetLocaleString(IDLingua, "str" + CStr(9126)) & " " & MyItem.Numero.ToString("00")
                rnTmp = Radice.Nodes.Add(sk, s, MyItem.ImgIndex)
            End If
        Next MyItem
    End Sub

    ''' <summary>
    ''' Lists the undefined sensors, those still free to assign, in the ListView with a fixed
    ''' Italian label; the three following methods do the same for outputs, remote controls and
    ''' keypads.
    ''' </summary>
    Public Sub PreparaPozzoSensori(ByRef pozzo As System.Windows.Forms.ListView)

        Dim sk, s As String
        Dim MyItem As CWLDevice

        For Each MyItem In mSensori
            If Not MyItem.Definito Then
                sk = MyItem.LKey
                s = sk & ": " & "Sensore WL " & MyItem.Numero.ToString("00")
                pozzo.Items.Add(sk, s, MyItem.ImgIndex)
            End If
        Next MyItem

    End Sub


    Public Sub PreparaPozzoUscite(ByRef pozzo As System.Windows.Forms.ListView)

        Dim sk, s As String
        Dim MyItem As CWLDevice

        For Each MyItem In mUscite
            If Not MyItem.Definito Then
                sk = MyItem.LKey
                s = sk & ": " & "Uscita WL " & MyItem.Numero.ToString("00")
                pozzo.Items.Add(sk, s, MyItem.ImgIndex)
            End If
        Next MyItem

    End Sub


    Public Sub PreparaPozzoTelecomandi(ByRef pozzo As System.Windows.Forms.ListView)

        Dim sk, s As String
        Dim MyItem As CWLDevice

        For Each MyItem In mTelecomandi
            If Not MyItem.Definito Then
                sk = MyItem.LKey
                s = sk & ": " & "Telecomando WL " & MyItem.Numero.ToString("00")
                pozzo.Items.Add(sk, s, MyItem.ImgIndex)
            End If
        Next MyItem

    End Sub

    Public Sub PreparaPozzoTastiere(ByRef pozzo As System.Windows.Forms.ListView)
        Dim sk, s As String
        Dim MyItem As CWLDevice

        For Each MyItem In mTastiere
            If Not MyItem.Definito Then
                sk = MyItem.LKey
                s = sk & ": " & "Tastiera WL " & MyItem.Numero.ToString("00")
                pozzo.Items.Add(sk, s, MyItem.ImgIndex)
            End If
        Next MyItem
    End Sub
    ''' <summary>
    ''' Display order differs from the values: OFF is stored as 4 and the timed choices as 0 to 3,
    ''' so the default 3 set at construction shows as 60 min.
    ''' </summary>
    Public Sub SetSupervisioneItems(ByRef Control As System.Windows.Forms.ComboBox)
        Dim supervItems As New ArrayList
        supervItems.Add(New ComboItem("OFF", 4))
        supervItems.Add(New ComboItem("5 min", 0))
        supervItems.Add(New ComboItem("10 min", 1))
        supervItems.Add(New ComboItem("20 min", 2))
        supervItems.Add(New ComboItem("60 min", 3))
        Control.DataSource = supervItems
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"

    End Sub
    ''' <summary>
    ''' Model 0 offers only the two types valued 0 and 1; every other model also offers types 11 to
    ''' 14.
    ''' </summary>
    Public Sub SetTipoSensoreItems(ByRef Control As System.Windows.Forms.ComboBox)
        Dim tipiItems As New ArrayList
        If mModProWL.Modello = 0 Then 'ha solo rilev di gas e di movimento
            tipiItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9200)), 0))
            tipiItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9201)), 1))
        Else ' altro modulo
            tipiItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9200)), 0))
            tipiItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9201)), 1))
            tipiItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9211)), 11))
            tipiItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9212)), 12))
            tipiItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9213)), 13))
            tipiItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9214)), 14))
        End If
        Control.DataSource = tipiItems
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Both branches offer the same single type, valued 2.
    ''' </summary>
    Public Sub SetTipoUscitaItems(ByRef Control As System.Windows.Forms.ComboBox)
        Dim tipiItems As New ArrayList
        If mModProWL.Modello = 0 Then 'ha solo sirena esterna 
            tipiItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9202)), 2))
        Else
            ' codice modificato per cambio specifiche gennaio 09
            tipiItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9202)), 2))
        End If
        Control.DataSource = tipiItems
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Lists the output already linked to the device first, looked up by "U" plus its two-digit
    ''' number (output 7 gives "U07"), then every undefined output numbered up to NMAX_USCITE;
    ''' current must not be Nothing.
    ''' </summary>
    Public Sub SetUsciteItems(ByRef Control As System.Windows.Forms.ComboBox, ByRef current As CWLDevice)
        Dim uscItems As New ArrayList
        Dim u As CUscita = Nothing
        If Not current.UscitaAssociata Is Nothing Then
            u = Me.mParent.Uscite("U" & current.UscitaAssociata.Numero.ToString("00"))
        End If
        If Not IsNothing(u) Then
            uscItems.Add(New ComboItem(u.Nome, u.Numero))
        End If
        For Each u In Me.mParent.Uscite
            If Not u.Definita And u.Numero <= NMAX_USCITE Then
                uscItems.Add(New ComboItem(u.Nome, u.Numero))
            End If
        Next

        Control.DataSource = uscItems
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Same as SetUsciteItems for lines, with key prefix "L"; when no line qualifies the combo
    ''' keeps whatever data source it had.
    ''' </summary>
    Public Sub SetLineeItems(ByRef Control As System.Windows.Forms.ComboBox, ByRef current As CWLDevice)
        Dim uscItems As New ArrayList
        Dim u As CLinea = Nothing
        If Not current.LineaAssociata Is Nothing Then
            u = Me.mParent.Linee("L" & current.LineaAssociata.Numero.ToString("00"))
        End If
        If Not IsNothing(u) Then
            uscItems.Add(New ComboItem(u.Nome, u.Numero))
        End If
        For Each u In Me.mParent.Linee
            If Not u.Definita And u.Numero <= NMAX_LINEE Then
                uscItems.Add(New ComboItem(u.Nome, u.Numero))
            End If
        Next
        If uscItems.Count <> 0 Then
            Control.DataSource = uscItems
            Control.DisplayMember = "Name"
            Control.ValueMember = "Value"
        End If
    End Sub
    ''' <summary>
    ''' Remote-control types in display order 4, 5, 7, 6; leggiDevice queues 4, 5, 1 and 7 key reads
    ''' respectively for these type values.
    ''' </summary>
    Public Sub SetRCTypesItems(ByRef Control As System.Windows.Forms.ComboBox)
        Dim rctypeItems As New ArrayList
        rctypeItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9204)), 4))
        rctypeItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9205)), 5))
        rctypeItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9207)), 7))
        rctypeItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9206)), 6))
        Control.DataSource = rctypeItems
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Actions offered for a remote-control key: the named TipoAzioni members followed by the plain
    ''' values 9 to 12.
    ''' </summary>
    Public Sub SetRCActionsItems(ByVal Control As System.Windows.Forms.ComboBox)
        Dim rcactItems As New ArrayList
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(1249)), CWLDevice.TipoAzioni.None))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(1254)), CWLDevice.TipoAzioni.Arm))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(1255)), CWLDevice.TipoAzioni.Unarm))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9225)), CWLDevice.TipoAzioni.Burlglary))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9226)), CWLDevice.TipoAzioni.Technologic))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9227)), CWLDevice.TipoAzioni.Emergency))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9228)), CWLDevice.TipoAzioni.RemoteRescue))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9229)), CWLDevice.TipoAzioni.Theft))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9230)), CWLDevice.TipoAzioni.Duress))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(1250)), 9))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(1251)), 10))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(1252)), 11))
        rcactItems.Add(New ComboItem(GetLocaleString(IDLingua, "str" + CStr(9231)), 12))

        Control.DataSource = rcactItems
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub
    ''' <summary>
    ''' Users offered as a key parameter: active users whose Tipo is not 0, valued zero-based (user
    ''' 1 gives 0); without a panel the list is empty.
    ''' </summary>
    Public Sub SetRCUserParamItems(ByVal Control As System.Windows.Forms.ComboBox)
        Dim Items As New ArrayList
        Dim U As CUtente
        If Not mParent Is Nothing Then
            For Each U In mParent.Utenti
                If U.Attivo And U.Tipo <> 0 Then
                    Items.Add(New ComboItem(U.Nome, U.Numero - 1))
                End If
            Next
        End If
        Control.DataSource = Items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub
    ''' <summary>
    ''' Outputs offered as a key parameter: defined, assigned and manual ones, valued zero-based
    ''' like the user list.
    ''' </summary>
    Public Sub SetRCOutputParamItems(ByVal Control As System.Windows.Forms.ComboBox)
        Dim Items As New ArrayList
        Dim U As CUscita
        If Not mParent Is Nothing Then
            For Each U In mParent.Uscite
                If U.Definita And U.Assegnata And U.Manuale Then
                    Items.Add(New ComboItem(U.Nome, U.Numero - 1))
                End If
            Next
        End If
        Control.DataSource = Items
        Control.DisplayMember = "Name"
        Control.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Rebuilds the event tree for one output device: a group under EWU_CENTRALE with the four
    ''' arming and disarming events and a group under EWU_ANOMALIE with the bus-error event. Node
    ''' keys are "EWU_" plus the event value in eight hex digits, so EWU_DISINSERIMENTO_TOTALE (2)
    ''' gives "EWU_00000002". ImageIndex 1 marks an event set on the device, and a group is marked
    ''' when any of its events is.
    ''' </summary>
    Public Sub InitTreeEventiUscita(ByRef Control As System.Windows.Forms.TreeView, ByRef current As CWLDevice)
        Dim myNode As System.Windows.Forms.TreeNode
        Dim upNode As System.Windows.Forms.TreeNode
        Dim w As Integer
        Dim evState As Boolean

        evState = False

        '   Set treeview properties

        Control.BeginUpdate()
        Control.Nodes.Clear()
        upNode = Control.Nodes.Add("EWU_CENTRALE", GetLocaleString(IDLingua, "str" + "1473"))
        upNode.Collapse()
        
        w = WLUEvent.EWU_INSERIMENTO_TOTALE
        myNode = Control.Nodes.Find("EWU_CENTRALE", True)(0).Nodes.Add("EWU_" & w.ToString("X8"), GetLocaleString(IDLingua, "str" + "9220"))
        If current.IsEventSet(w) Then
            myNode.ImageIndex = 1
            evState = True
        End If

        w = WLUEvent.EWU_INSERIMENTO_PARZIALE
        myNode = Control.Nodes.Find("EWU_CENTRALE", True)(0).Nodes.Add("EWU_" & w.ToString("X8"), GetLocaleString(IDLingua, "str" + "9221"))
        If current.IsEventSet(w) Then
            myNode.ImageIndex = 1
            evState = True
        End If

        w = WLUEvent.EWU_DISINSERIMENTO_TOTALE
        myNode = Control.Nodes.Find("EWU_CENTRALE", True)(0).Nodes.Add("EWU_" & w.ToString("X8"), GetLocaleString(IDLingua, "str" + "9222"))
        If current.IsEventSet(w) Then
            myNode.ImageIndex = 1
            evState = True
        End If

        w = WLUEvent.EWU_DISINSERIMENTO_PARZIALE
        myNode = Control.Nodes.Find("EWU_CENTRALE", True)(0).Nodes.Add("EWU_" & w.ToString("X8"), GetLocaleString(IDLingua, "str" + "9223"))
        If current.IsEventSet(w) Then
            myNode.ImageIndex = 1
            evState = True
        End If

        ' myNode is the last child added, so its Parent is the group node just built.
        If evState Then
            myNode.Parent.ImageIndex = 1
        End If


        ' Reset so the second group is marked only by its own events.
        evState = False
        upNode = Control.Nodes.Add("EWU_ANOMALIE", GetLocaleString(IDLingua, "str" + "1601"))
        upNode.Collapse()

        w = WLUEvent.EWU_ERRORI_BUS
        myNode = Control.Nodes.Find("EWU_ANOMALIE", True)(0).Nodes.Add("EWU_" & w.ToString("X8"), GetLocaleString(IDLingua, "str" + "9224"))
        If current.IsEventSet(w) Then
            myNode.ImageIndex = 1
            evState = True
        End If

        If evState Then
            myNode.Parent.ImageIndex = 1
        End If

        Control.EndUpdate()

    End Sub

    ''' <summary>
    ''' Adds a node only when the module is Presente; the key is "W" plus two digits (module 3 gives
    ''' "W03"), and the text gets the same prefix only for numbers below NMAX_MPE.
    ''' </summary>
    Public Overrides Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        If Presente Then
            Dim sk, s As String
            sk = "W" & Me.Numero.ToString("00")
            s = Trim(Me.Nome)
            If Me.Numero < NMAX_MPE Then
                s = "W" & Me.Numero.ToString("00") & ": " & s
            End If
            Dim rn As System.Windows.Forms.TreeNode
            rn = Radice.Nodes.Add(sk, s, mImgIndex)
        End If
    End Sub


    Public Overrides Sub Esporta(ByRef NomeProFile As String)

    End Sub

    Public Overrides Sub Importa(ByRef NomeProFile As String)

    End Sub

    ''' <summary>
    ''' Writes or updates this module's row in the report table, then lets each device add its own
    ''' rows in the order sensors, outputs, keypads, remote controls.
    ''' </summary>
    Public Overrides Sub CreaDBReport()
        MyBase.CreaDBReport()
        Dim dev As CWLDevice
        Dim IsNew As Boolean = False
        Dim myRow As DataRow

        With rkModWL.Table

            ' Numero is made the primary key so Rows.Find can locate this module's row by number.
            .PrimaryKey = New DataColumn(0) {.Columns("Numero")}
            'If this is first time this module is inserted in database
            If .Rows.Count = 0 Then
                myRow = .NewRow
                IsNew = True
            Else
                myRow = .Rows.Find(Me.Numero)
                If myRow Is Nothing Then
                    myRow = .NewRow
                    IsNew = True
                End If
            End If

            myRow("IDChar") = "w"
            myRow("Numero") = Me.Numero
            ' Supervisione is first stored as its number and then replaced by a text when it
            ' matches a SupervisioneEnum member; an unmatched value keeps the number.
            myRow("Supervisione") = mModProWL.Supervisione
            myRow("Modello") = mModProWL.Modello
            Select Case mModProWL.Supervisione
                Case SupervisioneEnum.sOFF
                    myRow("Supervisione") = "OFF"
                Case SupervisioneEnum.s5min
                    myRow("Supervisione") = "5 min"
                Case SupervisioneEnum.s10min
                    myRow("Supervisione") = "10 min"
                Case SupervisioneEnum.s20min
                    myRow("Supervisione") = "20 min"
                Case SupervisioneEnum.s60min
                    myRow("Supervisione") = "60 min"
            End Select
            myRow("InternalModule") = mModProWL.InternalModule
            myRow("NumSensori") = mModProWL.NumeroSensori
            myRow("NumUscite") = mModProWL.NumeroUscite
            myRow("NumTelecomandi") = mModProWL.NumeroTelecomandi
            myRow("NumTastiere") = mModProWL.NumeroTastiere
            ' Only a new row needs adding; a found row was edited in place.
            If IsNew Then
                .Rows.Add(myRow)
            End If
            rkModWL.UpdateData()
        End With

        For Each dev In mSensori
            dev.CreaDBReport()
        Next

        For Each dev In mUscite
            dev.CreaDBReport()
        Next

        For Each dev In mTastiere
            dev.CreaDBReport()
        Next

        For Each dev In mTelecomandi
            dev.CreaDBReport()
        Next
    End Sub

    ''' <summary>
    ''' Delegates XML loading to the base module record mModPro.
    ''' </summary>
    Public Overrides Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
        Return mModPro.LoadFromXml(root)
    End Function

    ''' <summary>
    ''' Creates an element named stringa under xmodules and returns it; Nothing in gives Nothing
    ''' out.
    ''' </summary>
    Private Function XmlHeader(ByVal xmodules As System.Xml.XmlNode, ByVal stringa As String) As System.Xml.XmlNode
        If xmodules Is Nothing Then
            Return Nothing
        End If
        Dim xbaseNode As System.Xml.XmlNode
        xbaseNode = xmodules.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, stringa, "")
        xmodules.AppendChild(xbaseNode)
        Return xbaseNode
    End Function

    ''' <summary>
    ''' Saves the base record, then this 215-byte record, then each active virtual module (input,
    ''' output, spare) and each defined device (sensors, outputs, keypads, remote controls), each at
    ''' the running position ret. Every Salva result is added to ret as a byte count, and the total
    ''' ret - pos is returned: with pos 1 and a 100-byte base record the wireless record lands at
    ''' 101 and the first child at 316.
    ''' </summary>
    Public Overrides Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim dev As CWLDevice
        Dim ret As Integer
        Dim v As rkModProWL = New rkModProWL

        ' Costruisco record di struttura modulo WL
        v.init(mModProWL)

        ' The wireless element is stored in MyBase.xmlBaseNode before the base save runs and
        ' cleared at the end.
        MyBase.xmlBaseNode = mModProWL.PrepareXmlHeader(xmlParentNode)

        ret = pos + MyBase.Salva(FileNr, pos, xmlParentNode)
        FilePut(FileNr, v, ret)

        ret = ret + Len(v)

        mModProWL.SaveBaseXml(xmlParentNode, MyBase.xmlBaseNode)
        Dim modvirt As CModuloVirtuale

        'create one base node for both types
        Dim xmods As System.Xml.XmlNode = XmlHeader(MyBase.xmlBaseNode, CModuloWL.XML_TAG_MODULI_VIRTUALI)

        ' save virtual modules
        For Each modvirt In ModuliVirtualiIN
            If modvirt.Attivo Then
                ret = ret + modvirt.Salva(FileNr, ret, xmods)
            End If
        Next
        For Each modvirt In ModuliVirtualiOUT
            If modvirt.Attivo Then
                ret = ret + modvirt.Salva(FileNr, ret, xmods)
            End If
        Next
        For Each modvirt In ModuliVirtualiSPARE
            If modvirt.Attivo Then
                ret = ret + modvirt.Salva(FileNr, ret, xmods)
            End If
        Next
        xmods = XmlHeader(MyBase.xmlBaseNode, CModuloWL.XML_TAG_WLDEVICES)

        'Save WL devices 
        For Each dev In mSensori
            If dev.Definito Then
                ret = ret + dev.Salva(FileNr, ret, xmods)
            End If
        Next

        ' uscite 
        For Each dev In mUscite
            If dev.Definito Then
                ret = ret + dev.Salva(FileNr, ret, xmods)
            End If
        Next

        ' tastiere 
        For Each dev In mTastiere
            If dev.Definito Then
                ret = ret + dev.Salva(FileNr, ret, xmods)
            End If
        Next

        ' telecomandi 
        For Each dev In mTelecomandi
            If dev.Definito Then
                ret = ret + dev.Salva(FileNr, ret, xmods)
            End If
        Next

        MyBase.xmlBaseNode = Nothing

        Salva = ret - pos
        Return Salva

    End Function


    ''' <summary>
    ''' Reads the 215-byte record at RkNr and restores the settings, then rebuilds placeholder
    ''' devices with SetMaxDevices: for models 1 and 4 and for internal modules the counts are
    ''' recomputed, otherwise the stored counts are used. Returns the record length.
    ''' </summary>
    Public Overrides Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim v As rkModProWL = New rkModProWL

        Dim ret As Integer

        FileGet(FileNr, v, RkNr)

        mModProWL.init(v)

        ' MyBase.Numero is set, not the overridden property, so devices and virtual modules are
        ' not renumbered, no CRC is cleared and nothing is marked to send.
        MyBase.Numero = mModProWL.MPE_Nr
        SetMaxDevices()
        ret = Len(v)
        Return ret
    End Function

    ''' <summary>
    ''' Puts a loaded device in place of the placeholder with the same Numero in its family's
    ''' collection; a Numero of 0, one above the collection size, or an unknown family is ignored.
    ''' The replacement is added at the end, so after loading the collection follows load order
    ''' rather than number order, which shapes PrimoDeviceLibero and the save order.
    ''' </summary>
    Public Sub AddLoadedDevice(ByVal dev As CWLDevice)

        Dim c As CWLDevice
        Dim coll As Collection = Nothing

        Select Case dev.Famiglia
            Case ModWLDevFamilies.Sensor
                coll = mSensori
            Case ModWLDevFamilies.Siren
                coll = mUscite
            Case ModWLDevFamilies.RemoteControl
                coll = mTelecomandi
            Case ModWLDevFamilies.Keypad
                coll = mTastiere
            Case Else
                Return
        End Select
        If dev.Numero = 0 Or dev.Numero > coll.Count Then Return
        For Each c In coll
            If c.Numero = dev.Numero Then
                dev.Parent = Me

                coll.Remove((c.LKey))

                coll.Add(dev, dev.LKey)

                Return
            End If
        Next c

    End Sub
    ''' <summary>
    ''' Replaces the pool slot with the same Index by a loaded virtual module; an Index at or beyond
    ''' the pool size is ignored. An active module is linked to the panel module whose Numero equals
    ''' its Indirizzo, and the IN or OUT counter rises, both only when GetPanel is available.
    ''' </summary>
    Public Sub AddLoadedVirtualModule(ByVal mVirt As CModuloVirtuale)
        Dim Mod2Add As CModuloInOut = Nothing
        Dim colPtr As Collection = Nothing
        Dim ModVirts As Collection = Nothing

        If mVirt.isIn() Then
            colPtr = ModuliVirtualiIN
            If Not GetPanel Is Nothing Then
                ModVirts = GetPanel.ModuliInput
            End If
        Else
            colPtr = ModuliVirtualiOUT
            If Not GetPanel Is Nothing Then
                ModVirts = GetPanel.ModuliOutput
            End If
        End If

        If mVirt.Index() < colPtr.Count Then

            For Each VMod As CModuloVirtuale In colPtr
                If VMod.Index() = mVirt.Index Then ' matched the virtual module

                    mVirt.Parent = Me
                    If mVirt.Attivo Then


                        If Not ModVirts Is Nothing Then
                            For Each Mod2Add In (ModVirts)
                                If Mod2Add.Numero = mVirt.Indirizzo Then
                                    mVirt.SetModulo(Mod2Add)
                                    Exit For
                                End If
                            Next Mod2Add

                            If mVirt.isIn Then
                                ModulesInNum += 1
                            Else
                                ModulesOutNum += 1
                            End If
                        End If

                    End If
                    ' Keys are CStr(Index), so the slot keeps its key but moves to the end of the
                    ' pool.
                    colPtr.Remove((CStr(VMod.Index())))

                    colPtr.Add((mVirt), CStr(mVirt.Index))

                    Exit For
                End If
            Next VMod
        End If


    End Sub

    ' ***************** SCARICO **************
    Public Shared Sub ScaricaCommonConf(ByRef NomeFile As String, ByVal address As Integer)
        ' The module address goes to the main form as text before the driver call; the four
        ' routines below follow the same pattern, passing family, remote or index arguments
        ' through to the driver.
        modCE64.fmainform.IndirizzoModulo = CStr(address)
        modCE64.fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        modCE64.fmainform.LclCE64DRv.CE64TDrvScaricaCommonConfIFR()
    End Sub

    Public Shared Sub ScaricaDevNum(ByRef NomeFile As String, ByVal address As Integer)
        modCE64.fmainform.IndirizzoModulo = CStr(address)
        modCE64.fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        modCE64.fmainform.LclCE64DRv.CE64TDrvScaricaDevNumIFR()
    End Sub

    Public Shared Sub ScaricaDevStruct(ByRef NomeFile As String, ByVal family As Integer, ByVal index As Integer, ByVal address As Integer)
        modCE64.fmainform.IndirizzoModulo = CStr(address)
        modCE64.fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        modCE64.fmainform.LclCE64DRv.CE64TDrvScaricaDevStructIFR(family, index)
    End Sub

    Public Shared Sub ScaricaKeyStruct(ByRef NomeFile As String, ByVal rc As Byte, ByVal index As Integer, ByVal address As Integer)
        modCE64.fmainform.IndirizzoModulo = CStr(address)
        modCE64.fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        modCE64.fmainform.LclCE64DRv.CE64TDrvScaricaKeyStructIFR(rc, index)
    End Sub

    Public Shared Sub ScaricaModVirtStruct(ByRef NomeFile As String, ByVal family As Integer, ByVal index As Integer, ByVal address As Integer)
        modCE64.fmainform.IndirizzoModulo = CStr(address)
        modCE64.fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        modCE64.fmainform.LclCE64DRv.CE64TDrvScaricaModVirtIFR(family, index)
    End Sub

    '' ********************** LETTURA ***************
    Public Function FixModType(ByVal modtype As Byte, ByVal numeroSensori As Byte) As Byte
        ' An internal module (2) keeps its type: a new one is sent with 40 sensors, as a hybrid is.
        If numeroSensori = 40 And modtype <> 2 Then
            ' Examples: type 1 read with 40 sensors becomes 4, type 0 with 16 becomes 1, type 2 is
            ' kept whatever the count, and any other count leaves the type as read.
            modtype = 4
        ElseIf numeroSensori = 16 And modtype <> 2 Then
            modtype = 1
        End If
        FixModType = modtype
    End Function
    ''' <summary>
    '''     Carica configurazione generale
    ''' </summary>
    ''' <remarks></remarks>
    ''' <returns>True se caricamento configurazione completato</returns>
    Public Function leggiCommonConf(ByRef filename As String) As Boolean
        ' Positions are one-based byte positions: the Int16 at 1 fills 1 and 2, supervision is at
        ' 4, the model at 5, the counts at 6 to 9 and the house address at 15 to 18.
        Dim fn As Short ' file number
        Dim index As Integer
        Dim b As Byte
        Dim i As Int16
        Dim bCRC() As Byte = New Byte(3) {}
        Dim modAddress As CModuloVirtuale

        fn = FreeFile()
        FileOpen(fn, filename, OpenMode.Binary)
        FileGet(fn, i, 1) ' modo interfaccia verso modulo
        ' non serve a nulla
        FileGet(fn, b, 3) ' configurazione generale modulo
        FileGet(fn, mModProWL.Supervisione, 4)
        FileGet(fn, b, 5)  ' modello Modulo + Supervisione
        FileGet(fn, mModProWL.NumeroSensori, 6)
        ' fix sw version 1.1-1.2
        b = FixModType(b, mModProWL.NumeroSensori)
        ' Types 0, 1 and 4 are external and 2 is internal; any other value leaves Modello and the
        ' internal flag as they were. Modello is set directly, not through the property, so the
        ' counts just read are not replaced by SetMaxDevices.
        Select Case b
            Case 0
                mModProWL.Modello = 0
                mModProWL.InternalModule = False
                bInternalModule = False
            Case 1
                mModProWL.Modello = 1
                mModProWL.InternalModule = False
                bInternalModule = False
            Case 2
                mModProWL.Modello = 2
                mModProWL.InternalModule = True
                bInternalModule = True
            Case 4
                mModProWL.Modello = 4
                mModProWL.InternalModule = False
                bInternalModule = False
        End Select
        ' Clamps: sensors to the panel's free lines, outputs to free outputs and to 4, remote
        ' controls to 16; keypads are kept as read.
        mModProWL.NumeroSensori = Math.Min(CShort(mModProWL.NumeroSensori), CShort(NMAX_LINEE - N_LINEE_ONBOARD))
        FileGet(fn, mModProWL.NumeroUscite, 7)
        mModProWL.NumeroUscite = Math.Min(CShort(mModProWL.NumeroUscite), CShort(NMAX_USCITE - N_USCITE_ONBOARD))
        mModProWL.NumeroUscite = Math.Min(mModProWL.NumeroUscite, NMAX_USCITE_WIRELESS)

        FileGet(fn, mModProWL.NumeroTelecomandi, 8)
        If mModProWL.NumeroTelecomandi > NMAX_TELECOMANDI_WIRELESS Then
            mModProWL.NumeroTelecomandi = 16
        End If
        FileGet(fn, mModProWL.NumeroTastiere, 9)

        FileGet(fn, mModProWL.HouseAddress(0), 15) '2 byte free 
        FileGet(fn, mModProWL.HouseAddress(1), 16)
        FileGet(fn, mModProWL.HouseAddress(2), 17)
        FileGet(fn, mModProWL.HouseAddress(3), 18)

        ' Eleven 4-byte groups start at &HF + 4 × index: index 0 reads 15 to 18 (the house-address
        ' bytes again), index 2 to 7 give the serial numbers of input slots 0 to 5 (index 3 reads
        ' 27 to 30 for slot 1), and index 8 reads 47 to 50 for output slot 0; groups 1, 9 and 10
        ' are read but not stored.
        For index = 0 To 10 ' set CRC
            FileGet(fn, b, &HF + 4 * index)
            bCRC(0) = b
            FileGet(fn, b, &HF + 4 * index + 1)
            bCRC(1) = b
            FileGet(fn, b, &HF + 4 * index + 2)
            bCRC(2) = b
            FileGet(fn, b, &HF + 4 * index + 3)
            bCRC(3) = b
            Select Case index
                Case 2 To 7 ' IN virtual module
                    modAddress = GetModuloVirtualeIN(index - 2)
                    If Not IsNothing(modAddress) Then
                        modAddress.SerialNumber() = bCRC

                    End If
                Case 8 ' OUT  virtual module
                    modAddress = GetModuloVirtualeOUT(index - 8)
                    If Not IsNothing(modAddress) Then
                        modAddress.SerialNumber() = bCRC
                    End If
                Case 9 'telecomando
                   
                Case 10 'chiave
                  
            End Select
        Next

        ' The device collections are rebuilt with the counts just read, so devices stay undefined
        ' until leggiDevice fills them in.
        CreaStruttura()
        FileClose(fn)
        leggiCommonConf = True
    End Function


    ''' <summary>
    '''     Carica struttura terminata in sequenza
    ''' </summary>
    ''' <remarks></remarks>
    ''' <returns>True se caricamento device completato</returns>
    ''' 
    Public Function leggiDeviceNumber(ByRef filename As String) As Boolean
        ' Queues one virtual-module read (step 148, the code ScriviModVirt writes first) for each
        ' of the 6 input slots and the output slot, then turns four 8-byte bitmaps into device
        ' reads (step 146, the code ScriviDevice writes first). Bitmaps start at 6 for sensors, 14
        ' for outputs, 22 for remote controls and &H2A for keypads; bit k of the j-th byte stands
        ' for device index j × 8 + k.
        Dim fn As Short ' file number
        Dim index As Integer
        Dim indexBit As Integer
        Dim b As Byte
     
        fn = FreeFile()
        FileOpen(fn, filename, OpenMode.Binary)
        Dim i As Int16
        FileGet(fn, i, 1) ' modo interfaccia verso modulo
        ' non serve a nulla
        FileGet(fn, b, 3) ' dati dipositivi numero fino a totale periferiche 

        'faccio un ciclo for che parte dal numero di  moduli virtuali in 
        For index = 0 To MAX_VIRT_MOD_IN - 1
            SM_Scarico.AddScaricoStep(148, 0, index, 0, Numero)
        Next
        'e un ciclo for dai modulin virtuali out
        For index = 0 To MAX_VIRT_MOD_OUT - 1
            SM_Scarico.AddScaricoStep(148, 1, index, 0, Numero)
        Next
        'dopo di che faccio un ciclo per pacchetti di 8 bit dell'indirizzo dei sensori
        For index = 0 To 7
            ' Example: the byte at 7 (j = 1) holding &H05 has bits 0 and 2 set and queues sensor
            ' indexes 8 and 10; every set bit is queued, even past the module's device count.
            FileGet(fn, b, 6 + index)
            For indexBit = 0 To 7
                If (b And (1 << indexBit)) Then
                    SM_Scarico.AddScaricoStep(146, 0, index * 8 + indexBit, 0, Numero)
                End If
            Next indexBit
        Next index
        'dopo faccio la stessa cosa per le uscite 
        For index = 0 To 7
            FileGet(fn, b, 14 + index)
            For indexBit = 0 To 7
                If (b And (1 << indexBit)) Then
                    SM_Scarico.AddScaricoStep(146, 1, index * 8 + indexBit, 0, Numero)
                End If
            Next indexBit
        Next index

        'e per i telecomandi 
        For index = 0 To 7
            FileGet(fn, b, 22 + index)
            For indexBit = 0 To 7
                If (b And (1 << indexBit)) Then
                    SM_Scarico.AddScaricoStep(146, 2, index * 8 + indexBit, 0, Numero)
                End If
            Next indexBit
        Next index

        'e fisso per le chiavi 
        For index = 0 To 7
            FileGet(fn, b, &H2A + index)
            For indexBit = 0 To 7
                If (b And (1 << indexBit)) Then
                    SM_Scarico.AddScaricoStep(146, ModWLDevFamilies.Keypad, index * 8 + indexBit, 0, Numero)

                End If
            Next indexBit
        Next index

        FileClose(fn)
        leggiDeviceNumber = True
    End Function


    ''' <summary>
    ''' Parses one device buffer: family at 4, zero-based index at 5, type at 6, house address at 7
    ''' to 10, terminal and virtual module at 11 and 12 (sensors and outputs only), absolute
    ''' position at 13, flags at 14 and, for outputs, events at 15 to 18. Returns False without
    ''' reading further when no device of the family has Numero index + 1.
    ''' </summary>
    Public Function leggiDevice(ByRef filename As String) As Boolean
        Dim fn As Short ' file number
        Dim index As Integer
        Dim famiglia As Byte
        Dim indicest As Byte
        Dim b As Byte
        Dim tipo As Byte
        Dim Dev As CWLDevice
        Dim mark As Boolean
        Dim Devs As Collection
        Dim bCRC() As Byte = New Byte(3) {}
        Dim i As Int16

        Devs = Nothing
        Dev = Nothing
        mark = False
        fn = FreeFile()
        FileOpen(fn, filename, OpenMode.Binary)
        FileGet(fn, i, 1) ' modo interfaccia verso modulo
        ' non serve a nulla
        FileGet(fn, b, 3) ' dati dipositivi numero fino a totale periferiche 
        FileGet(fn, famiglia, 4)
        FileGet(fn, indicest, 5)
        Select Case famiglia ' mi ricavo il  device che mi interessa
            Case ModWLDevFamilies.Sensor
                Devs = mSensori
            Case ModWLDevFamilies.Siren
                Devs = mUscite
            Case ModWLDevFamilies.RemoteControl
                Devs = mTelecomandi
            Case ModWLDevFamilies.Keypad
                Devs = mTastiere
        End Select
        For Each Dev In Devs
            If Dev.Numero = indicest + 1 Then
                mark = True
                Exit For
            End If
        Next

        If mark Then
            FileGet(fn, tipo, 6)

            ' ForceTipo is used to store the type; the remote-control branch below reads Dev.Tipo
            ' back to decide how many keys to fetch.
            Dev.ForceTipo = tipo

            For index = 0 To 3
                FileGet(fn, bCRC(index), 7 + index)
            Next index
            Dev.HouseAddress = bCRC
            If (Dev.Famiglia = ModWLDevFamilies.Sensor) Or (Dev.Famiglia = ModWLDevFamilies.Siren) Then 'legge il sensore solo se lo è 
                FileGet(fn, Dev.IndiceMorsetto, 11)
                FileGet(fn, Dev.IndiceModuloVirtuale, 12)
            End If

            FileGet(fn, Dev.AbsolutePosition, 13)

            FileGet(fn, b, 14)


            ' Flag bits 0 and 1: 0 means undefined, 1 defined and excluded, 2 or 3 defined and not
            ' excluded (ScriviDevice writes 3); for 2 and 3 Escluso is left as it was.
            If b And 3 Then
                Dev.Definito = True
                If (b And 3) = 1 Then
                    Dev.Escluso = True
                End If
            Else
                Dev.Definito = False
                Dev.Escluso = False
            End If


            If Dev.Famiglia = ModWLDevFamilies.Sensor Then
                ' Example: &H37 is defined and not excluded (bits 0-1 = 3), filter 1 (bits 2-3)
                ' and pulses 3 (bits 4-7), the reverse of the packing in ScriviDevice.
                Dev.Filtro = CByte((b And &HC) >> 2)
                Dev.Impulsi = CByte((b And &HF0) >> 4)
            End If
            If Dev.Famiglia = ModWLDevFamilies.Siren Then
                ' Event bytes are stored reversed: the byte at 15 goes to element 3 and the one at
                ' 18 to element 0, mirroring ScriviDevice.
                For index = 0 To 3
                    FileGet(fn, bCRC(3 - index), 15 + index)
                Next index
                Dev.EventiSirena = bCRC
            End If
            If Dev.Famiglia = ModWLDevFamilies.RemoteControl Then
                ' Queues one key read (step 147, key index as the fourth argument) per key: type 7
                ' one key, 4 four, 5 five, 6 seven; types 8 and 9 and any other type queue none.
                Select Case Dev.Tipo
                    Case 8, 9

                    Case 7
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 0, Numero)
                    Case 4
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 0, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 1, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 2, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 3, Numero)
                    Case 5
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 0, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 1, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 2, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 3, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 4, Numero)
                    Case 6
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 0, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 1, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 2, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 3, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 4, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 5, Numero)
                        SM_Scarico.AddScaricoStep(147, 0, Dev.Numero - 1, 6, Numero)
                End Select
            End If
            ' Marks the device as read and in step with the module, so ToBeSent no longer reports
            ' it.
            Dev.HasBeenRead = True
            Dev.ToBeSent = False
            FileClose(fn)
            leggiDevice = True
        Else
            FileClose(fn)
            leggiDevice = False
        End If
    End Function


    ''' <summary>
    ''' Parses one virtual-module buffer: family at 4, slot index at 5, serial number at 6 to 9,
    ''' size and activity byte at &amp;HA, real module address at &amp;HB, active terminal count at
    ''' &amp;HC and eight terminal bytes from &amp;HD. Family 0 uses the input pool and 1 the output
    ''' pool, linking to modules of CentraleXScarico; any other family uses the spare pool.
    ''' </summary>
    Public Function leggiModVirt(ByRef filename As String) As Boolean
        Dim fn As Short ' file number
        Dim index As Integer
        Dim famiglia As Byte
        Dim indicest As Byte
        Dim indexBit As Byte
        Dim modvirt As CModuloVirtuale
        Dim b As Byte
        Dim VirtMods As Collection
        Dim Mods As Collection
        Dim mark As Boolean
        Dim modIn As Object
        Dim numeroMorsetti As Integer
        Dim i As Int16


        fn = FreeFile()
        VirtMods = Nothing
        Mods = Nothing
        mark = False
        modvirt = Nothing
        numeroMorsetti = 0

        FileOpen(fn, filename, OpenMode.Binary)

        FileGet(fn, i, 1) ' modo interfaccia verso modulo
        ' non serve a nulla
        FileGet(fn, b, 3) ' dati dipositivi numero fino a totale periferiche 
        FileGet(fn, famiglia, 4)
        FileGet(fn, indicest, 5)
        Select Case famiglia
            Case 0 'sensor data
                VirtMods = ModuliVirtualiIN
                If Not CentraleXScarico Is Nothing Then
                    Mods = CentraleXScarico.ModuliInput
                End If
                numeroMorsetti = Math.Min(CShort(mModProWL.NumeroSensori), CShort(NMAX_LINEE - N_LINEE_ONBOARD))
            Case 1 'output data
                VirtMods = ModuliVirtualiOUT
                If Not CentraleXScarico Is Nothing Then
                    Mods = CentraleXScarico.ModuliOutput
                End If
                numeroMorsetti = Math.Min(CShort(mModProWL.NumeroSensori), CShort(NMAX_USCITE - N_USCITE_ONBOARD))
            Case Else
                VirtMods = ModuliVirtualiSPARE
               
        End Select
        For Each modvirt In VirtMods
            If modvirt.Index() = indicest Then
                mark = True
                Exit For
            End If
        Next

        If mark Then
            With modvirt
                ' The old link to a real module is cleared first, so an inactive or unmatched
                ' module ends up unlinked.
                .SetModulo(Nothing)
                For index = 0 To 3
                    FileGet(fn, b, &H6 + index)
                    .SerialNumber(index) = b
                Next index
                FileGet(fn, b, &HA)
                ' The low seven bits give the size: exactly 4 means a 4-terminal module, anything
                ' else 8. The top bit decides activity only when no terminal is active; a positive
                ' count makes the module active regardless.
                If (b And &H7F) = 4 Then
                    .Set4Mors()
                Else
                    .Set8Mors()
                End If
                FileGet(fn, .Indirizzo, &HB)
                FileGet(fn, .NumeroMorsettiVirtualiAttivi, &HC)
                If (.NumeroMorsettiVirtualiAttivi > 0) Then
                    .Attivo = True
                Else
                    .Attivo = IIf((b And &H80) > 0, True, False)
                End If

                ' A terminal byte below the size (4 or 8) marks that terminal index as occupied:
                ' on a 4-terminal module a byte of 1 for terminal 2 sets bit value 4, while 4 or
                ' more leaves the bit clear.
                For index = 0 To 7  ' set bit
                    FileGet(fn, b, &HD + index)
                    If .is4Mors Then
                        indexBit = 4
                    Else
                        indexBit = 8
                    End If
                    If (b < indexBit) Then
                        .MorsettiOccupati() = .MorsettiOccupati Or CByte(1 << index)
                    End If
                Next index
                If .Attivo Then
                    If Not Mods Is Nothing Then
                        For Each modIn In Mods
                            If modIn.Numero = .Indirizzo() Then

                                ' associate to a real module
                                .SetModulo(modIn)
                                Exit For
                            End If
                        Next
                    End If
                    ' The counters rise once per active module read, whether or not a real module
                    ' was found to link.
                    Select Case famiglia
                        Case ModWLDevFamilies.Sensor
                            ModulesInNum += 1
                        Case ModWLDevFamilies.Siren
                            ModulesOutNum += 1
                    End Select
                End If

            End With
            FileClose(fn)
            leggiModVirt = True
        Else
            FileClose(fn)
            leggiModVirt = False
        End If
    End Function
    ''' <summary>
    ''' Parses one key buffer: zero-based remote index at 4, key index at 5, action at 6 and
    ''' parameter at 7, and stores the key on the remote through its default indexer; False when no
    ''' remote has Numero index + 1.
    ''' </summary>
    Public Function leggiKey(ByRef filename As String) As Boolean
        Dim fn As Short ' file number
        Dim akei As CWLDevice
        Dim tasto As CTastoTelecomando
        Dim mark As Boolean
        Dim b As Byte
        Dim indiceTelecomando As Byte
        Dim indiceTasto As Byte
        Dim i As Int16
        fn = FreeFile()
        mark = False
        akei = Nothing
        FileOpen(fn, filename, OpenMode.Binary)
        FileGet(fn, i, 1) ' modo interfaccia verso modulo
        ' non serve a nulla
        FileGet(fn, b, 3) ' dati dipositivi numero fino a totale periferiche 
        FileGet(fn, indiceTelecomando, 4)
        FileGet(fn, indiceTasto, 5)

        For Each akei In mTelecomandi
            If akei.Numero = indiceTelecomando + 1 Then
                mark = True
                Exit For
            End If
        Next akei

        If mark Then
            With akei
                FileGet(fn, tasto.Action, 6)
                FileGet(fn, tasto.Param, 7)
                akei(indiceTasto) = tasto 'read key struct 
                modCE64.fmainform.ADebug("Letto tasto " & CStr(indiceTasto) & "Action " & CStr(tasto.Action) & " " & CStr(tasto.Param))
            End With
            FileClose(fn)
            leggiKey = True
        Else
            FileClose(fn)
            leggiKey = False
        End If

    End Function


    ' ********************** SCRITTURA ***************

    ''' <summary>
    '''     Scrivi configurazione generale
    ''' </summary>
    ''' <remarks></remarks>
    ''' <param name="NomeFile">il file da scrivere</param>
    ''' <param name="indirizzo">Indirizzo del modulo</param>
    ''' <param name="b2">parametro aggiuntivo</param>
    ''' <returns>Scrittura ok?</returns>
    Public Function ScriviCommonConf(ByRef NomeFile As String, ByVal indirizzo As Integer, ByVal b2 As Integer) As Boolean
        ' Builds the configuration buffer: code 144 at 1, supervision at 2, model at 3, counts at
        ' 4 to 7 and the house address at &HD to &H10; the old file is deleted first so no bytes
        ' of an earlier buffer remain.
        Dim fn As Short ' file number
        Dim byt As Byte
        Dim i As Integer

        byt = 144
        fn = FreeFile() ' get free file number
        If System.IO.File.Exists(NomeFile) Then
            System.IO.File.Delete(NomeFile)
        End If
        FileOpen(fn, NomeFile, OpenMode.Binary)
        FilePut(fn, byt, 1) ' modo interfaccia verso modulo
        FilePut(fn, mModProWL.Supervisione, &H2)
        ' The literal 0 is an Integer, so each FilePut lays down four zero bytes; the overlapping
        ' writes leave positions 3 to &H3A zero before the fields are written over them.
        For i = &H3 To &H37
            FilePut(fn, 0, i)
        Next i
        ' test modello hybrid (pusher1.14 scrive 4)
        Dim myModello As Byte
        ' An internal module is sent as type 2 whatever Modello holds.
        If mModProWL.InternalModule Then
            myModello = 2
        Else
            myModello = mModProWL.Modello
        End If
        'Modello per versione 1.1/1.2 hybrid
        If myModello = 4 Then myModello = 1
        FilePut(fn, myModello, &H3) ' salvo come modulo aux
        ' sconfigurazione generale modulo
        FilePut(fn, mModProWL.NumeroSensori, &H4)
        FilePut(fn, mModProWL.NumeroUscite, &H5)
        FilePut(fn, mModProWL.NumeroTelecomandi, &H6)
        FilePut(fn, mModProWL.NumeroTastiere, &H7)
        FilePut(fn, mModProWL.HouseAddress(0), &HD) '2 byte free
        FilePut(fn, mModProWL.HouseAddress(1), &HE)
        FilePut(fn, mModProWL.HouseAddress(2), &HF)
        FilePut(fn, mModProWL.HouseAddress(3), &H10)
        FileClose(fn)
        ScriviCommonConf = True
    End Function

    ''' <summary>
    '''     Scrive struttura terminata in sequenza
    ''' </summary>
    ''' <remarks></remarks>
    ''' <param name="NomeFile">il file da scrivere</param>
    ''' <param name="indirizzo">Indirizzo del modulo</param>
    ''' <param name="b2">parametro aggiuntivo</param>
    ''' <returns>Scrittura ok?</returns>
    Public Function ScriviDevNum(ByRef NomeFile As String, ByVal indirizzo As Integer, ByVal b2 As Integer) As Boolean
        ' Builds the device bitmap buffer: input and output module counts at 2 and 3, one bit per
        ' defined device in bitmaps from 4 (sensors), 12 (outputs), 20 (remote controls) and &H28
        ' (keypads), and counts of defined remote controls per type at &H1C to &H1F.
        Dim fn As Short ' file number
        Dim byt As Byte
        Dim i As Integer
        Dim j As Integer
        Dim default_byte As Byte
        Dim Dev As CWLDevice = Nothing

        byt = CE64TDriver.CE64TDrv.OpCodeConst.O_IFR_DEV_NUM
        fn = FreeFile() ' get free file number
        If FileIO.FileSystem.FileExists(NomeFile) Then
            FileIO.FileSystem.DeleteFile(NomeFile)
        End If
        FileOpen(fn, NomeFile, OpenMode.Binary)
        FilePut(fn, byt, 1) ' modo interfaccia verso modulo

        For i = 2 To &H46
            FilePut(fn, 0, i)
        Next i

        ' Both counters are Integers written as four bytes; their low bytes land at 2 and 3, and
        ' their upper bytes, zero for counts below 256, spill into 4 to 6 until bitmap bytes are
        ' written there.
        FilePut(fn, ModulesInNum, 2)
        FilePut(fn, ModulesOutNum, 3)

        ' set flag dev number 
        default_byte = 0
        ' set sensor scarico solo dei dispositivi definiti 
        If NumeroSensori Then
            ' Bits are gathered by device number and flushed every eighth device or at the last
            ' one: with 16 sensors and sensors 1, 3 and 10 defined, position 4 gets &H05 and
            ' position 5 gets &H02, since (10 - 1) mod 8 = 1.
            For i = 0 To NumeroSensori - 1
                Dev = GetDevice(ModWLDevFamilies.Sensor, i)
                'scrittura sensori 
                If Not Dev Is Nothing Then
                    If Dev.Definito Then
                        default_byte = CByte(default_byte Or CByte((1 << ((Dev.Numero - 1) Mod 8))))
                    End If

                    If (Dev.Numero Mod 8 = 0) Or (Dev.Numero = NumeroSensori) Then
                        FilePut(fn, default_byte, 4 + (Dev.Numero - 1) \ 8)
                        default_byte = 0
                    End If
                End If
            Next i
        End If
        'Set output scarico solo di quelli definiti
        default_byte = 0
        If NumeroUscite Then
            For i = 0 To NumeroUscite - 1
                Dev = GetDevice(ModWLDevFamilies.Siren, i)
                If Not Dev Is Nothing Then
                    If Dev.Definito Then
                        default_byte = CByte(default_byte Or CByte((1 << ((Dev.Numero - 1) Mod 8))))
                    End If

                    If (Dev.Numero Mod 8 = 0) Or (Dev.Numero = NumeroUscite) Then
                        FilePut(fn, default_byte, 12 + (Dev.Numero - 1) \ 8)
                        default_byte = 0
                    End If
                End If
            Next i
        End If
        'Set telecomandi scarico 
        default_byte = 0
        If NumeroTelecomandi Then
            For i = 0 To NumeroTelecomandi - 1
                Dev = GetDevice(ModWLDevFamilies.RemoteControl, i)
                If Not Dev Is Nothing Then
                    If Dev.Definito Then
                        default_byte = CByte(default_byte Or CByte((1 << ((Dev.Numero - 1) Mod 8))))
                    End If

                    If (Dev.Numero Mod 8 = 0) Or (Dev.Numero = NumeroTelecomandi) Then
                        FilePut(fn, default_byte, 20 + (Dev.Numero - 1) \ 8)
                        default_byte = 0
                    End If
                End If
            Next i
        End If
        'Set Scarico num Telecomandi

       
        default_byte=0
        ' Each of the four loops counts the defined remote controls of one type: Tel1 at &H1C,
        ' Tel4 at &H1D, Tel5 at &H1E and Tel7 at &H1F.
        For Each Dev In mTelecomandi
            If Dev.Definito And Dev.Tipo = CWLDevice.TipoDispositivoEn.Tel1 Then
                default_byte += 1 ' secondo manuale scarico numeri deve esserci per tutte le serie di telecomandi infatti comprende standard qua lodri e gemellari
            End If
        Next Dev
        FilePut(fn, default_byte, &H1C)  ' write RK_PARAM_WL_RC_QUAD
         default_byte=0
        For Each Dev In mTelecomandi
            If Dev.Definito And Dev.Tipo = CWLDevice.TipoDispositivoEn.Tel4 Then
                default_byte += 1 ' secondo manuale scarico numeri deve esserci per tutte le serie di telecomandi infatti comprende standard qua lodri e gemellari
            End If
        Next Dev
        FilePut(fn, default_byte, &H1D)  ' write RK_PARAM_WL_RC_DOUBLE
        default_byte=0
        For Each Dev In mTelecomandi
            If Dev.Definito And Dev.Tipo = CWLDevice.TipoDispositivoEn.Tel5 Then
                default_byte += 1 ' secondo manuale scarico numeri deve esserci per tutte le serie di telecomandi infatti comprende standard qua lodri e gemellari
            End If
        Next Dev
        FilePut(fn, default_byte, &H1E) '  write RK_PARAM_WL_RC_TRIPLE
          default_byte=0
        For Each Dev In mTelecomandi
            If Dev.Definito And Dev.Tipo = CWLDevice.TipoDispositivoEn.Tel7 Then
                default_byte += 1 ' secondo manuale scarico numeri deve esserci per tutte le serie di telecomandi infatti comprende standard qua lodri e gemellari
            End If
        Next Dev
        FilePut(fn, default_byte, &H1F) '  write RK_PARAM_WL_RC_DOUBLE
        default_byte = 0
        ' set keypad scarico
        If NumeroTastiere Then
            ' Reached only with a keypad count above 0, which SetMaxDevices never sets but
            ' leggiCommonConf can read from the module.
            For i = 0 To NumeroTastiere - 1
                Dev = GetDevice(ModWLDevFamilies.Keypad, i)
                If Not Dev Is Nothing Then
                    If Dev.Definito Then
                        default_byte = CByte(default_byte Or CByte((1 << ((Dev.Numero - 1) Mod 8))))
                    End If

                    If (Dev.Numero Mod 8 = 0) Or (Dev.Numero = NumeroTastiere) Then
                        FilePut(fn, default_byte, &H28 + (Dev.Numero - 1) \ 8)
                        default_byte = 0
                    End If
                End If
            Next i

        End If

        FileClose(fn)
        ScriviDevNum = True
    End Function


    ''' <summary>
    ''' Builds one device buffer: code 146 at 1, family at 2, zero-based index at 3, type at 4,
    ''' house address at 5 to 8, terminal at 9, virtual module at 10, absolute position at 11, flags
    ''' at 12 and, for outputs, events at 13 to 16. When no device has Numero index + 1 the buffer
    ''' holds only the header and False is returned.
    ''' </summary>
    Public Function ScriviDevice(ByRef NomeFile As String, ByVal indirizzo As Integer, _
                                 ByVal Famiglia As Byte, ByVal index As Byte) As Boolean
        Dim fn As Short ' file number
        Dim byt As Byte
        Dim Dev As CWLDevice = Nothing
        Dim Devs As Collection
        Dim mark As Boolean
        Dim i As Integer
        Dim b As Byte
        Dev = Nothing
        Devs = Nothing
        mark = False
        byt = 146
        fn = FreeFile() ' get free file number
        If System.IO.File.Exists(NomeFile) Then
            System.IO.File.Delete(NomeFile)
        End If
        FileOpen(fn, NomeFile, OpenMode.Binary)
        FilePut(fn, byt, 1) ' modo interfaccia verso modulo
        ' azzero buffer
        For i = 2 To &H11
            FilePut(fn, 0, i)
        Next i
        FilePut(fn, Famiglia, 2)
        FilePut(fn, index, 3)
        ' Family numbers are literal here: 0 sensors, 1 outputs, 2 remote controls, 3 keypads.
        Select Case Famiglia
            Case 0 'sensor data
                Devs = mSensori
            Case 1 'output data
                Devs = mUscite
            Case 2 'rc data
                Devs = mTelecomandi
            Case 3
                Devs = mTastiere
        End Select
       
        For Each Dev In Devs
            If Dev.Numero = index + 1 Then
                mark = True
                Exit For
            End If
        Next Dev

        If mark Then
            With Dev
                If (.Famiglia = 2 And .Definito = False) Then 'dev.tipo=7  contiene sia telecomandi che tastiere
                    ' The type goes in before the house address: the literal 7 is an Integer and
                    ' fills 4 to 7, and the house-address writes at 5 to 8 then overwrite 5 to 7.
                    FilePut(fn, 7, 4) 'non definito tasiera telecomando schiave
                Else
                    FilePut(fn, .Tipo, 4) 'voce dati tipo dispositivo dispositivi che lo usano non assegnato
                End If
                ' Indirizzo  fisso del modulo wl
                For i = 0 To 3
                    FilePut(fn, .HouseAddress(i), 5 + i)
                Next i
                FilePut(fn, .IndiceMorsetto, 9)
                FilePut(fn, .IndiceModuloVirtuale, 10)
                ' A device without a position gets the lowest free one here, and it is stored on
                ' the device.
                If .AbsolutePosition = 0 Then
                    .AbsolutePosition = GetFirstAbsolutePosition()
                End If
                FilePut(fn, .AbsolutePosition, 11)

                ' Flags: bit 0 defined, bit 1 defined and not excluded; a sensor adds filter × 4
                ' and pulses × 16, so an active sensor with filter 1 and pulses 3 gives 3 + 4 + 48
                ' = &H37.
                b = 0
                If .Definito Then
                    b = b Or 1
                    If Not .Escluso Then
                        b = b Or 2
                    End If
                End If

                If .Famiglia = ModWLDevFamilies.Sensor Then
                    b = b + (.Filtro << 2) + (.Impulsi << 4)
                End If
                FilePut(fn, b, 12) 'Seleziono parametro definito, escluso , ed eventualmente filtro ed impulsi per i sensori
                If .Famiglia = ModWLDevFamilies.Siren Then
                    For i = 0 To 3
                        FilePut(fn, .EventiSirena(3 - i), 13 + i)
                    Next i

                End If
            End With
            FileClose(fn)

            ScriviDevice = True
        Else
            FileClose(fn)
            ScriviDevice = False

        End If

    End Function


    ''' <summary>
    ''' Builds one virtual-module buffer: code 148 at 1, family at 2, slot index at 3, serial number
    ''' at 4 to 7, activity and size at 8, real module address at 9, active terminal count at 10 and
    ''' one byte per terminal from &amp;HB. Families other than 0 and 1, and slots not in the pool,
    ''' leave only the header and still return True.
    ''' </summary>
    Public Function ScriviModVirt(ByRef NomeFile As String, ByVal indirizzo As Integer, _
                                  ByVal Famiglia As Byte, ByVal index As Byte) As Boolean
        Dim fn As Short ' file number
        Dim byt As Byte
        Dim akei As CWLDevice
        Dim Devs As Collection = Nothing
        Dim DF As Collection = Nothing
        Dim mark As Boolean = False
        Dim i As Integer
        Dim modVirt As CModuloVirtuale = Nothing '
        Dim maxAddr As Byte

        byt = 148
        fn = FreeFile() ' get free file number

        If System.IO.File.Exists(NomeFile) Then
            System.IO.File.Delete(NomeFile)
        End If

        FileOpen(fn, NomeFile, OpenMode.Binary)
        FilePut(fn, byt, 1) ' modo interfaccia verso modulo
        ' azzero buffer
        For i = 2 To &H11
            FilePut(fn, 0, i)
        Next i

        FilePut(fn, Famiglia, 2)
        FilePut(fn, index, 3)
        Select Case Famiglia
            Case 0 'sensor data
                Devs = ModuliVirtualiIN

                If Not mParent Is Nothing Then

                    DF = mSensori
                End If
                ' maxAddr is the filler for terminals with no device: the smaller of the module's
                ' sensor count and the panel's free lines; outputs use the output counts.
                maxAddr = math.min(CShort(mModProWL.NumeroSensori), CShort(NMAX_LINEE - N_LINEE_ONBOARD))
            Case 1 'output data
                Devs = ModuliVirtualiOUT

                If Not mParent Is Nothing Then
                    DF = mUscite
                End If
                maxAddr = math.min(CShort(mModProWL.NumeroUscite), CShort(NMAX_USCITE - N_USCITE_ONBOARD))
            Case Else
                FileClose(fn)
                ScriviModVirt = True
                Exit Function
        End Select

        For Each modVirt In Devs
            If modVirt.Index() = index Then
                mark = True
                Exit For
            End If
        Next modVirt ' ciclo for each collection

        If mark Then 'modulo virtuale presente in collection
            With modVirt

                For i = 0 To 3
                    FilePut(fn, .SerialNumber(i), &H4 + i)
                Next i

                ' A module with active terminals is sent as active, and that state is stored back
                ' on the module.
                If (.NumeroMorsettiVirtualiAttivi > 0) Then
                    .Attivo = True
                End If
                ' Top bit &H80 when active plus bInputNum, so an active module with bInputNum 4
                ' gives &H84.
                byt = CByte(IIf(.Attivo, &H80, 0) + .bInputNum) ' se il modulo virtuale e' in ingresso è a 16 morsetti, out 8 morsetti

                FilePut(fn, byt, 8)
                FilePut(fn, .Indirizzo, 9) 'indirizzo fisico modulo wireless
                FilePut(fn, .NumeroMorsettiVirtualiAttivi, 10) ' e' il numero di dispositivi WL.
                ' scrive numeri periferiche collegate al modulo virtuale
                For i = 0 To 7
                    mark = False
                    For Each akei In DF
                        If akei.Definito And akei.IndiceModuloVirtuale = index And akei.IndiceMorsetto = i Then
                            FilePut(fn, akei.Numero - 1, &HB + i)

                            mark = True
                            Exit For

                        End If
                    Next akei
                    If Not (mark) Then
                        FilePut(fn, maxAddr, &HB + i)
                    End If

                Next i ' ciclo dal morsetto 0 al 7

                FileClose(fn)
                ScriviModVirt = True
            End With


        Else ' modulo virtuale non presente in CE64 per spazio occupato
            FileClose(fn)
            ScriviModVirt = True
        End If

    End Function
    ''' <summary>
    ''' Builds one key buffer: key-struct code at 1, remote index at 2, key index at 3, action at 4
    ''' and parameter at 5. Returns False, with the file closed, when no remote has Numero index + 1
    ''' or the key index is not below the remote's key count.
    ''' </summary>
    Public Function ScriviKey(ByRef NomeFile As String, ByVal indirizzo As Integer, _
                                 ByVal IndiceTelecomando As Byte, ByVal IndiceTasto As Byte) As Boolean
        Dim fn As Short ' file number
        Dim byt As Byte
        Dim akei As CWLDevice
        Dim aKey As CTastoTelecomando
        Dim mark As Boolean
        Dim i As Integer
        Dim totalKeys As Integer

        mark = False
        akei = Nothing
        byt = CE64TDriver.CE64TDrv.OpCodeConst.O_IFR_KEY_STRUCT
        fn = FreeFile() ' get free file number
        If FileIO.FileSystem.FileExists(NomeFile) Then
            FileIO.FileSystem.DeleteFile(NomeFile)
        End If
        modCE64.fmainform.ADebug("Scrivo tasto telecomando " & CStr(IndiceTelecomando) & " Tasto " & CStr(IndiceTasto + 1))

        FileOpen(fn, NomeFile, OpenMode.Binary)
        FilePut(fn, byt, 1) ' modo interfaccia verso modulo
        ' azzero buffer
        For i = 2 To &H5
            FilePut(fn, 0, i)
        Next i

        FilePut(fn, IndiceTelecomando, 2)
        FilePut(fn, IndiceTasto, 3)

        akei = Nothing
        For Each akei In mTelecomandi
            If akei.Numero = IndiceTelecomando + 1 Then
                mark = True
                Exit For
            End If
        Next akei

        If mark Then
            With akei
                totalKeys = 0

                ' Key counts per remote type are 1, 4, 5 or 7; sirens, outputs and any other type
                ' have none, so every key index is refused for them.
                Select Case .Tipo
                    Case CWLDevice.TipoDispositivoEn.Tel1
                        totalKeys = 1
                    Case CWLDevice.TipoDispositivoEn.Tel4
                        totalKeys = 4
                    Case CWLDevice.TipoDispositivoEn.Tel5
                        totalKeys = 5
                    Case CWLDevice.TipoDispositivoEn.Tel7
                        totalKeys = 7
                    Case CWLDevice.TipoDispositivoEn.Sirena, CWLDevice.TipoDispositivoEn.Out
                        totalKeys = 0
                End Select


                modCE64.fmainform.ADebug("n tasti " & CStr(totalKeys))
                If IndiceTasto >= totalKeys Then
                    FileClose(fn)
                    ScriviKey = False
                    Return False
                End If

                aKey = akei(IndiceTasto)
                FilePut(fn, aKey.Action, 4)
                FilePut(fn, aKey.Param, 5)
                FileClose(fn)


                ScriviKey = True
            End With
        Else
            FileClose(fn)
            ScriviKey = False

        End If

    End Function

    ' *********************INVIO*****************************
    Public Shared Sub InviaCommonConf(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        ' The five send routines only set the driver's file name and start the matching transfer;
        ' unlike the read routines they set no module address.
        modCE64.fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        modCE64.fmainform.LclCE64DRv.CE64TDrvInviaCommonConfIFR()
    End Sub

    Public Shared Sub InviaDevNum(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        modCE64.fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        modCE64.fmainform.LclCE64DRv.CE64TDrvInviaDevNumIFR()
    End Sub
    Public Shared Sub InviaDevStruct(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        modCE64.fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        modCE64.fmainform.LclCE64DRv.CE64TDrvInviaDevStructIFR()
    End Sub

    Public Shared Sub InviaVirtMod(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        modCE64.fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        modCE64.fmainform.LclCE64DRv.CE64TDrvInviaVirtModIFR()
    End Sub

    Public Shared Sub InviaKeyStruct(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        modCE64.fmainform.LclCE64DRv.CE64TDrvNomeFile = NomeFile
        modCE64.fmainform.LclCE64DRv.CE64TDrvInviaKeyStructIFR()
    End Sub
    ''' <summary>
    ''' Takes the first slot not in use and links it to a free real module.
    ''' Returns Nothing when all slots are used, no real address is free, or the panel has no free
    ''' line (inputs) or free output (outputs). The new module starts with 4 terminals, none active.
    ''' </summary>
    Private Function createModule(ByVal tipo As Integer) As CModuloVirtuale
        ' f is an Object, so Presente and Numero on it are late-bound, which Option Strict Off
        ' allows.
        Dim f As Object
        Dim vm As CModuloVirtuale
        Dim firstFree As Integer
        Select Case tipo
            Case 0 'add another input module
                ' rf_getVmFreeAddr gives a real input module whose address is not yet Presente;
                ' without one no virtual module can be created.
                f = rf_getVmFreeAddr(ModWLDevFamilies.Sensor)

                If Not IsNothing(f) Then
                    ' The first slot not in use: a module emptied before the last one leaves its slot free.
                    firstFree = 0
                    While firstFree < ModuliVirtualiIN.Count AndAlso CType(ModuliVirtualiIN.Item(CStr(firstFree)), CModuloVirtuale).Attivo
                        firstFree += 1
                    End While

                    If firstFree > ModuliVirtualiIN.Count - 1 Then 'non ci sono posti disponibili
                        Return Nothing
                    End If

                    ' Checked after a slot is found but before anything changes, so a panel with
                    ' no undefined line returns Nothing with the slot and the real module
                    ' untouched.
                    If IsNothing(GetPanel.PrimaLineaNonDefinita) Then
                        Return Nothing
                    End If


                    ' Marking the real module Presente removes its address from later
                    ' rf_getVmFreeAddr searches; the slot becomes an active, empty 4-terminal
                    ' module linked to it and counted in ModulesInNum.
                    f.Presente = True
                    vm = CType(ModuliVirtualiIN.Item(CStr(firstFree)), CModuloVirtuale)

                    vm.SetModulo(f)
                    vm.Indirizzo = f.Numero
                    vm.Attivo = True
                    vm.Set4Mors() ' base e' modulo a 4 morsetti
                    vm.NumeroMorsettiVirtualiAttivi = 0
                    vm.MorsettiOccupati = 0
                    ModulesInNum = ModulesInNum + 1

                    ToBeSent = True ' mark this object for writing
                    ' set status var
                    My.Forms.frmMain.ADebug("Creato modulo indirizzo " & CStr(vm.Indirizzo) & " N.totale moduli " & CStr(ModulesInNum))
                    Return vm
                Else
                    Return Nothing
                End If
            Case 1 'add another output module
                f = rf_getVmFreeAddr(ModWLDevFamilies.Siren)

                If Not IsNothing(f) Then
                    ' The first slot not in use: a module emptied before the last one leaves its slot free.
                    firstFree = 0
                    While firstFree < ModuliVirtualiOUT.Count AndAlso CType(ModuliVirtualiOUT.Item(CStr(firstFree)), CModuloVirtuale).Attivo
                        firstFree += 1
                    End While

                    If firstFree > ModuliVirtualiOUT.Count() - 1 Then 'non ci sono posti disponibili
                        Return Nothing
                    End If

                    If IsNothing(GetPanel.PrimaUscitaNonDefinita) Then
                        Return Nothing
                    End If

                    ' The output branch follows the same steps, counting in ModulesOutNum and
                    ' checking the panel for an undefined output instead of a line.
                    vm = CType(ModuliVirtualiOUT.Item(CStr(firstFree)), CModuloVirtuale)

                    f.Presente = True

                    vm.SetModulo(f)
                    vm.Indirizzo = f.Numero
                    vm.Attivo = True
                    vm.Set4Mors() 'base e' modulo a 4 morsetti
                    vm.NumeroMorsettiVirtualiAttivi = 0
                    vm.MorsettiOccupati = 0
                    ModulesOutNum = ModulesOutNum + 1

                    ToBeSent = True ' mark this object for writing

                    Return vm
                Else
                    Return Nothing
                End If
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Finds a real panel module not yet Presente. Inputs: addresses are tried from 10 upward,
    ''' wrapping to 0 on reaching NMAX_MODULI_INPUT, for NMAX_MODULI_INPUT + 1 tries. Outputs:
    ''' indexes are tried from the top down, from maxAddrByte × 8 - 1 to 0, skipping those not below
    ''' NMAX_MODULI_OUTPUT; with 12 output modules there are 2 bytes, 15 to 12 are skipped and 11 is
    ''' tried first. Any other family, or nothing free, gives Nothing.
    ''' </summary>
    Private Function rf_getVmFreeAddr(ByVal modType As Byte) As Object
        Dim found As Boolean = False
        Dim tmp_i As Integer
        Dim tmp_j As Integer
        Dim maxAddr As Byte
        Dim destAddr As Integer
        Dim maxAddrByte As Byte
        Dim index As Integer
        Dim answer As CModuloInOut
        Select Case (modType)
            Case ModWLDevFamilies.Sensor
                maxAddr = NMAX_MODULI_INPUT
                destAddr = 10
                For tmp_i = 0 To NMAX_MODULI_INPUT
                    For Each answer In mParent.ModuliInput
                        If answer.Numero = (destAddr) AndAlso Not answer.Presente Then
                            My.Forms.frmMain.ADebug("Trovato Indirizzo libero " & CStr(destAddr))
                            Return answer
                        End If
                    Next answer
                    destAddr = destAddr + 1
                    If destAddr >= NMAX_MODULI_INPUT Then
                        destAddr = 0
                    End If
                Next tmp_i
            Case ModWLDevFamilies.Siren
                maxAddr = NMAX_MODULI_OUTPUT
                ' maxAddrByte is the number of 8-address groups, rounded up.
                maxAddrByte = IIf(maxAddr Mod 8 = 0, maxAddr \ 8, maxAddr \ 8 + 1)
                For tmp_i = maxAddrByte - 1 To 0 Step -1 ' scorro lungo la simulazione di moduli tramite cffb
                    If found Then Exit For
                    For tmp_j = 7 To 0 Step -1 ' scorro lungo il byte date dal tipo integer a byte
                        If found Then Exit For
                        index = tmp_i * 8 + tmp_j
                        If index >= NMAX_MODULI_OUTPUT Then Continue For
                        For Each answer In mParent.ModuliOutput
                            If answer.Numero = index Then
                                If Not (answer.Presente) Then
                                    found = True
                                    Return answer
                                Else
                                    'modulo gia presente 
                                    Exit For
                                End If
                            End If
                        Next answer

                    Next tmp_j
                Next tmp_i
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' True as soon as one sensor is defined; the three following functions do the same for
    ''' outputs, remote controls and keypads.
    ''' </summary>
    Public Function HasSensor() As Boolean
        Dim c As CWLDevice

        For Each c In mSensori
            If c.Definito Then
                Return True

            End If
        Next c
        Return False

    End Function

    Public Function HasOutput() As Boolean
        Dim c As CWLDevice
        For Each c In mUscite
            If c.Definito Then
                Return True

            End If
        Next c
        Return False
    End Function

    Public Function HasRemoteControl() As Boolean
        Dim c As CWLDevice

        For Each c In mTelecomandi
            If c.Definito Then
                Return True

            End If
        Next c
        Return False
    End Function

    Public Function HasKeypad() As Boolean
        Dim c As CWLDevice

        For Each c In mTastiere
            If c.Definito Then
                Return True

            End If
        Next c
        Return False
  
    End Function

    ''' <summary>
    ''' Defines a new device and places it on a virtual terminal. For sensors and outputs it takes
    ''' the first active module, in pool order, that has a free terminal or is full but below the
    ''' 8-terminal ceiling, expanding the latter; failing both, createModule takes a new slot.
    ''' Remote controls and keypads need no terminal. If no terminal can be had, mt stays &amp;HFF
    ''' and the device is left undefined and unchanged.
    ''' </summary>
    Public Sub AddDevice(ByRef Device As CWLDevice)
        Dim firstAvailable As Integer
        Dim mark, markFound As Boolean
        Dim index As Integer
        Dim n As Integer
        Dim mt As Integer
        Dim mb As CModuloVirtuale = Nothing

        mark = False
        markFound = False
        mt = &HFF
        Select Case Device.Famiglia
            Case ModWLDevFamilies.Sensor  ' sensore ' siamo in prima lettura solo caso in cui il sensore e' gia presente

                ' Only slots 0 to ModulesInNum - 1 are searched, so active modules are taken to
                ' occupy the lowest slots.
                firstAvailable = ModulesInNum
                If firstAvailable > 0 Then
                    For Each mb In ModuliVirtualiIN
                        With mb
                            If Not .Attivo Then
                                Continue For
                            End If
                            If .Index > firstAvailable - 1 Then
                                Continue For
                            End If
                            If .bActiveInputNum < .bInputNum Then
                                index = n
                                mark = True
                            End If
                            If .bActiveInputNum = .bInputNum And .bInputNum < MAX_IN_MOD_LINES Then
                                index = n
                                markFound = True
                            End If
                            ' inserito caso in cui sia a meno di 2 posti dal numero massimo
                            If mark Or markFound Then
                                Exit For
                            End If
                        End With
                    Next mb
                    ' trovato posto libero su modulo 
                    If mark Then
                        mt = mb.addToModule
                        ' trovato modulo con ingressi liberi ma non definiti 
                    ElseIf markFound Then
                        mb.ExpandModule()
                        mt = mb.addToModule
                        ' non trovato modulo con ingressi liberi
                    Else
                        mb = createModule(ModWLDevFamilies.Sensor)
                        If Not (IsNothing(mb)) Then
                            mt = mb.addToModule
                        End If
                    End If
                Else
                    ' caso in cui non esista ancora nessun modulo in ili mb vale nullo occorre quidni trovare il primo modulo da allocare
                    mb = createModule(ModWLDevFamilies.Sensor)
                    If Not (IsNothing(mb)) Then
                        mt = mb.addToModule
                    End If
                End If


            ' Case 1 is the output family, handled like sensors but with the MAX_OUT_MOD_OUTPUTS
            ' ceiling and the output counter.
            Case 1 ' uscita 
                firstAvailable = ModulesOutNum
                mark = False
                markFound = False
                If firstAvailable > 0 Then
                    For Each mb In ModuliVirtualiOUT
                        With mb
                            If Not .Attivo Then
                                Continue For
                            End If
                            If .Index > firstAvailable - 1 Then
                                Continue For
                            End If
                            If .bActiveInputNum < .bInputNum Then
                                index = n
                                mark = True
                            End If

                            If .bActiveInputNum = .bInputNum And .bInputNum < MAX_OUT_MOD_OUTPUTS Then
                                index = n
                                markFound = True
                            End If
                            ' inserito caso in cui sia a meno di 2 posti dal numero massimo
                            If mark Or markFound Then
                                Exit For
                            End If
                        End With
                    Next mb


                    ' trovato posto libero su modulo 
                    If mark Then
                        mt = mb.addToModule
                        ' trovato modulo con ingressi liberi ma non definiti 
                    ElseIf markFound Then
                        mb.ExpandModule()
                        mt = mb.addToModule
                    Else
                        mb = createModule(ModWLDevFamilies.Siren)

                        If Not (IsNothing(mb)) Then
                            mt = mb.addToModule
                        End If

                    End If
                Else
                    mb = createModule(ModWLDevFamilies.Siren)
                    If Not (IsNothing(mb)) Then
                        mt = mb.addToModule
                    End If
                End If


            Case 2, 3
                mt = 0

        End Select


        ' Sensors and outputs record their slot and terminal, and a sensor's linked line gets
        ' TipoRFL 4; every placed device then takes the lowest free absolute position and becomes
        ' defined.
        If mt <> &HFF Then
            If Device.Famiglia = ModWLDevFamilies.Sensor Or Device.Famiglia = ModWLDevFamilies.Siren Then
                Device.IndiceModuloVirtuale = mb.Index
                Device.IndiceMorsetto = mt
                If Device.Famiglia = ModWLDevFamilies.Sensor Then
                    Device.LineaAssociata.TipoRFL = 4
                End If
                Device.UpdateName()
            End If
            Device.AbsolutePosition = GetFirstAbsolutePosition()
            Device.Definito = True
        End If

    End Sub
    ''' <summary>
    ''' Frees a virtual module slot: inactive, unlinked, this module marked to send, and the
    ''' matching counter lowered but never below 0.
    ''' </summary>
    Private Sub DestroyModule(ByVal M As CModuloVirtuale)
        M.Attivo = False

        M.SetModulo(Nothing)

        ToBeSent = True ' mark as to be sent 

        'Update number of active modules of this WL module 
        If M.isIn() Then
            If ModulesInNum > 0 Then
                ModulesInNum -= 1
            End If
        Else
            If ModulesOutNum > 0 Then
                ModulesOutNum -= 1
            End If
        End If


    End Sub
    ''' <summary>
    ''' Takes a device off its virtual terminal and clears it. On the panel models picked out by the
    ''' two Utils checks only that terminal is disassociated from the real module; on other panels
    ''' all terminals are disassociated once the module has no active terminal left. An emptied
    ''' module is destroyed. The device stays in its collection, only marked undefined, so callers
    ''' can remove while iterating.
    ''' </summary>
    Public Sub RemoveDevice(ByRef device As CWLDevice)
        Dim mark As Boolean = False
        Dim i As Integer
        Dim tmpModule As CModuloVirtuale = Nothing


        Select Case device.Famiglia
            Case ModWLDevFamilies.Sensor ' sensore
                For Each tmpModule In ModuliVirtualiIN
                    If tmpModule.Index = device.IndiceModuloVirtuale Then
                        mark = True
                        Exit For
                    End If
                Next tmpModule
                If mark Then
                    tmpModule.RemoveFromModule(device.IndiceMorsetto)
                    If Not IsNothing(mParent) AndAlso (Pelromex.Utils.Is_DEFENDER_HYBRID(mParent.ModelloCentrale) Or Pelromex.Utils.Is_SPECIALIST(mParent.ModelloCentrale)) Then
                        mParent.DisassociaMorsetto(tmpModule.GetModulo(), device.IndiceMorsetto)
                    End If
                    device.Clear()
                    
                    If tmpModule.bActiveInputNum = 0 Then
                        If Not IsNothing(mParent) AndAlso Not Pelromex.Utils.Is_DEFENDER_HYBRID(mParent.ModelloCentrale) And Not Pelromex.Utils.Is_SPECIALIST(mParent.ModelloCentrale) Then
                            For i = 0 To tmpModule.bInputNum - 1
                                mParent.DisassociaMorsetto(tmpModule.GetModulo(), i)
                            Next i
                        End If
                        DestroyModule(tmpModule)
                    End If

                End If


            Case ModWLDevFamilies.Siren ' uscita su morsetto virtuale
                For Each tmpModule In ModuliVirtualiOUT
                    If tmpModule.Index = device.IndiceModuloVirtuale Then
                        mark = True
                        Exit For
                    End If
                Next tmpModule

                If mark Then
                    tmpModule.RemoveFromModule(device.IndiceMorsetto)
                    If Not IsNothing(mParent) AndAlso (Pelromex.Utils.Is_DEFENDER_HYBRID(mParent.ModelloCentrale) Or Pelromex.Utils.Is_SPECIALIST(mParent.ModelloCentrale)) Then
                        mParent.DisassociaMorsetto(tmpModule.GetModulo(), device.IndiceMorsetto)
                    End If

                    device.Clear()

                    If tmpModule.bActiveInputNum = 0 Then

                        If Not IsNothing(mParent) AndAlso Not Pelromex.Utils.Is_DEFENDER_HYBRID(mParent.ModelloCentrale) And Not Pelromex.Utils.Is_SPECIALIST(mParent.ModelloCentrale) Then
                            For i = 0 To tmpModule.bInputNum - 1
                                mParent.DisassociaMorsetto(tmpModule.GetModulo(), i)
                            Next i
                        End If
                        DestroyModule(tmpModule)
                    End If


                End If

            ' Remote controls and keypads have no terminal to free; the range spans the family
            ' values from RemoteControl to Keypad.
            Case ModWLDevFamilies.RemoteControl To ModWLDevFamilies.Keypad
                device.Clear()

        End Select

        device.Definito = False

    End Sub
    ''' <summary>
    ''' Lookup by the key CStr(indice); a missing key makes Collection.Item throw, which is turned
    ''' into Nothing.
    ''' </summary>
    Public Function GetModuloVirtualeIN(ByVal indice As Integer) As CModuloVirtuale
        Try

            Return ModuliVirtualiIN.Item(CStr(indice))
        Catch ex As Exception
            Return Nothing

        End Try
    End Function
    Public Function GetModuloVirtualeOUT(ByVal indice As Integer) As CModuloVirtuale
        Try

            Return ModuliVirtualiOUT.Item(CStr(indice))
        Catch ex As Exception
            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Returns the lowest position from 1 upward not used by any sensor, output or remote control;
    ''' keypads are not checked. With 1, 2 and 4 taken it returns 3. The result is a Byte, so with 1
    ''' to 255 all taken the increment past 255 overflows.
    ''' </summary>
    Public Function GetFirstAbsolutePosition() As Byte
        Dim d As CWLDevice
        Dim mark As Boolean
        GetFirstAbsolutePosition = 0
        mark = False
        Do
            GetFirstAbsolutePosition = GetFirstAbsolutePosition + 1
            mark = False
            For Each d In mSensori
                If d.AbsolutePosition = GetFirstAbsolutePosition Then
                    mark = True
                    Exit For
                End If
            Next d
            If mark Then Continue Do
            For Each d In mUscite
                If d.AbsolutePosition = GetFirstAbsolutePosition Then
                    mark = True
                    Exit For
                End If
            Next d
            If mark Then Continue Do
            For Each d In mTelecomandi
                If d.AbsolutePosition = GetFirstAbsolutePosition Then
                    mark = True
                    Exit For
                End If
            Next d
            If mark Then Continue Do
        Loop While mark

    End Function

    ''' <summary>
    ''' Returns the first undefined device of the family named by the first letter. For sensors,
    ''' none is returned once no line of the panel is left undefined (createModule's test).
    ''' </summary>
    Public Function PrimoDeviceLibero(ByVal famiglia As String, ByVal Centrale As CCentrale) As CWLDevice
        ' The first undefined device in collection order, which after loading follows load order
        ' rather than number order.
        Dim d As CWLDevice
        Dim whichCol As Collection

        Select Case Left(famiglia, 1)
            Case "s"
                whichCol = mSensori
            Case "u"
                whichCol = mUscite
            Case "t"
                whichCol = mTelecomandi
            Case "k"
                whichCol = mTastiere
            Case Else
                Return Nothing
        End Select

        For Each d In whichCol
            If Not d.Definito Then
                ' For sensors the first undefined one decides: Nothing is returned when the panel
                ' has no undefined line, without looking further, so Centrale must not be Nothing
                ' here.
                If Left(famiglia, 1) = "s" Then
                    If Not Centrale.PrimaLineaNonDefinita Is Nothing Then
                        Return d
                    Else
                        Return Nothing
                    End If
                Else
                    Return d
                End If
            End If
        Next d

        Return Nothing

    End Function


    ''' <summary>
    ''' Builds the event text from Evento.Tipo(0): a key event adds the remote's house address and
    ''' the key number shown one-based from Tipo(1); siren events add the siren's house address,
    ''' with Tipo(1) as its zero-based index; unknown codes give the generic unknown-event text.
    ''' </summary>
    Public Overrides Function StringaEvento(ByVal Evento As ProgrammerSicurezza.frmEventi.MEM_EV_Struct) As String

        Dim stringa As String = ""

        ' se il modulo virtuale e' attivo, che senso ce' a mostrare un evento di peridea su di un morsetto virtuale ?!
        Dim myRC As CWLDevice

        stringa = ""
        Select Case Evento.Tipo(0)
            Case EvModWL.RT_WR_EVENT_RC_KEY 'telecomando premuto
                stringa = GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_EVENTO_RC))
                Try
                    ' The device by its number (Tipo(2) + 1); a number not in the list leaves only the base text.
                    myRC = GetDevice(ModWLDevFamilies.RemoteControl, Evento.Tipo(2))
                Catch ex As Exception
                    myRC = Nothing
                End Try

                If myRC IsNot Nothing Then
                    stringa = stringa & " " & myRC.HouseAddressString(True) & ": " & GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_TASTO_PREMUTO)) & " " & CStr(Evento.Tipo(1) + 1)

                End If

            Case EvModWL.RT_WR_EVENT_SIR_LOW_BAT 'batteria bassa sirena
                stringa = GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_BATTERIA_BASSA)) & " " & GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_EVENTO_SIRENA))
                Dim myOutput As CWLDevice
                Try
                    myOutput = GetDevice(ModWLDevFamilies.Siren, Evento.Tipo(1))
                Catch ex As Exception
                    myOutput = Nothing
                End Try
                If myOutput IsNot Nothing Then
                    stringa = stringa & " " & myOutput.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_LOW_BAT_R 'batteria bassa sirena ripristino
                stringa = GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_RIPRISTINO_BATTERIA_BASSA)) & " " & GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_EVENTO_SIRENA))
                Dim myOutput As CWLDevice
                Try
                    myOutput = GetDevice(ModWLDevFamilies.Siren, Evento.Tipo(1))
                Catch ex As Exception
                    myOutput = Nothing
                End Try
                If myOutput IsNot Nothing Then
                    stringa = stringa & " " & myOutput.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_LOST 'disp personalizzato persoa sirena
                stringa = GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_DISP_PERSO)) & " " & GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_EVENTO_SIRENA))
                Dim myOutput As CWLDevice
                Try
                    myOutput = GetDevice(ModWLDevFamilies.Siren, Evento.Tipo(1))
                Catch ex As Exception
                    myOutput = Nothing
                End Try
                If myOutput IsNot Nothing Then
                    stringa = stringa & " " & myOutput.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_LOST_R 'disp personalizzato ripristino sirena
                stringa = GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_RIPRISTINO_DISP_PERSO)) & " " & GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_EVENTO_SIRENA))
                Dim myOutput As CWLDevice
                Try
                    myOutput = GetDevice(ModWLDevFamilies.Siren, Evento.Tipo(1))
                Catch ex As Exception
                    myOutput = Nothing
                End Try
                If myOutput IsNot Nothing Then
                    stringa = stringa & " " & myOutput.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_TAMPER 'allarme tamper
                stringa = GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_ALLARME_TAMPER)) & " " & GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_EVENTO_SIRENA))
                Dim myOutput As CWLDevice
                Try
                    myOutput = GetDevice(ModWLDevFamilies.Siren, Evento.Tipo(1))
                Catch ex As Exception
                    myOutput = Nothing
                End Try
                If myOutput IsNot Nothing Then
                    stringa = stringa & " " & myOutput.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_SIR_TAMPER_R 'ripristino allarme tamper
                stringa = GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_RIPRISTINO_ALLARME_TAMPER)) & " " & GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_EVENTO_SIRENA))
                Dim myOutput As CWLDevice
                Try
                    myOutput = GetDevice(ModWLDevFamilies.Siren, Evento.Tipo(1))
                Catch ex As Exception
                    myOutput = Nothing
                End Try
                If myOutput IsNot Nothing Then
                    stringa = stringa & " " & myOutput.HouseAddressString(True)
                End If
            Case EvModWL.RT_WR_EVENT_MODULE_RESET
                stringa = GetLocaleString(IDLingua, "str" + CStr(CModuloWL.EN_MENU_STRING_EVENTO_RESET_MODULO))
            Case Else
                stringa = stringa & GetLocaleString(IDLingua, "str" + CStr(StringRes.EVENTO_SCONOSCIUTO))
        End Select

        Return stringa

    End Function
    ''' <summary>
    ''' Compares the module's CRC slots with CRC and queues reads for each part that differs or was
    ''' changed: configuration queues steps 144 and 145, sensors and outputs a device step (146) and
    ''' a virtual-module step (148) for their family, remote controls a device step and a key step
    ''' (147), keypads a device step only. &amp;H8000 is passed where the single-item reads pass an
    ''' index.
    ''' </summary>
    Public Shared Sub VerificaCRCModuloWL(ByRef CRC() As Byte, ByVal Modulo As CModuloWL)
        If Modulo.IsDifferentOrModified(CRC, MOD_WL_CRC_CFG + 1) Then
            SM_Scarico.AddScaricoStep(144, 0, 0, 0, Modulo.Numero)
            SM_Scarico.AddScaricoStep(145, 0, 0, 0, Modulo.Numero)

        End If

        If Modulo.IsDifferentOrModified(CRC, MOD_WL_CRC_IN + 1) Then
            SM_Scarico.AddScaricoStep(146, ModWLDevFamilies.Sensor, &H8000, 0, Modulo.Numero)
            SM_Scarico.AddScaricoStep(148, ModWLDevFamilies.Sensor, &H8000, 0, Modulo.Numero)

        End If

        If Modulo.IsDifferentOrModified(CRC, MOD_WL_CRC_OUT + 1) Then
            SM_Scarico.AddScaricoStep(146, ModWLDevFamilies.Siren, &H8000, 0, Modulo.Numero)
            SM_Scarico.AddScaricoStep(148, ModWLDevFamilies.Siren, &H8000, 0, Modulo.Numero)

        End If

        If Modulo.IsDifferentOrModified(CRC, MOD_WL_CRC_TLC + 1) Then
            SM_Scarico.AddScaricoStep(146, ModWLDevFamilies.RemoteControl, &H8000, 0, Modulo.Numero)
            SM_Scarico.AddScaricoStep(147, 0, &H8000, &H8000, Modulo.Numero)

        End If

        If Modulo.IsDifferentOrModified(CRC, MOD_WL_CRC_KEY + 1) Then
            SM_Scarico.AddScaricoStep(146, ModWLDevFamilies.Keypad, &H8000, 0, Modulo.Numero)

        End If

    End Sub
    ''' <summary>
    ''' For each defined device whose house address is four zero bytes, asks whether to remove it:
    ''' No returns Errore at once, Yes removes it and makes the result Modified, and OK comes back
    ''' when no such device exists. RemoveDevice keeps the device in its collection, so the loops
    ''' keep iterating.
    ''' </summary>
    Public Overrides Function CheckSetup() As Costanti.Check
        Dim Dispositivo As CWLDevice
        Dim Risposta As MsgBoxResult
        Dim msg, tmp As String
        Dim adr, num As Short
        Dim nullAddr() As Byte = {0, 0, 0, 0}
        Dim res As Costanti.Check = Costanti.Check.OK

        For Each Dispositivo In mSensori
            If Dispositivo.Definito AndAlso
                Dispositivo.HouseAddress(0) = nullAddr(0) And
                Dispositivo.HouseAddress(1) = nullAddr(1) And
                Dispositivo.HouseAddress(2) = nullAddr(2) And
                Dispositivo.HouseAddress(3) = nullAddr(3) Then
                msg = GetLocaleString(IDLingua, "str" + CStr(9249)) & Dispositivo.Numero.ToString & "(" & Trim(Dispositivo.Nome) & ") " & GetLocaleString(IDLingua, "str" + CStr(9250)) & " " & vbCrLf & GetLocaleString(IDLingua, "str" + CStr(9251))

                Risposta = MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, GetLocaleString(IDLingua, "str" + CStr(1862))) ' elimina senza indirizzo casa ?
                If Risposta = MsgBoxResult.No Then
                    Return Costanti.Check.Errore
                Else
                    RemoveDevice(Dispositivo)
                    res = Costanti.Check.Modified
                End If
            End If
        Next
        For Each Dispositivo In mUscite
            If Dispositivo.Definito AndAlso
                Dispositivo.HouseAddress(0) = nullAddr(0) And
                Dispositivo.HouseAddress(1) = nullAddr(1) And
                Dispositivo.HouseAddress(2) = nullAddr(2) And
                Dispositivo.HouseAddress(3) = nullAddr(3) Then
                msg = GetLocaleString(IDLingua, "str" + CStr(9249)) & Dispositivo.Numero.ToString & "(" & Trim(Dispositivo.Nome) & ") " & GetLocaleString(IDLingua, "str" + CStr(9250)) & " " & vbCrLf & GetLocaleString(IDLingua, "str" + CStr(9251))

                Risposta = MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, GetLocaleString(IDLingua, "str" + CStr(1862))) ' elimina senza indirizzo casa ?
                If Risposta = MsgBoxResult.No Then
                    Return Costanti.Check.Errore
                Else
                    RemoveDevice(Dispositivo)
                    res = Costanti.Check.Modified
                End If
            End If
        Next
        For Each Dispositivo In mTelecomandi
            If Dispositivo.Definito AndAlso
                Dispositivo.HouseAddress(0) = nullAddr(0) And
                Dispositivo.HouseAddress(1) = nullAddr(1) And
                Dispositivo.HouseAddress(2) = nullAddr(2) And
                Dispositivo.HouseAddress(3) = nullAddr(3) Then
                msg = GetLocaleString(IDLingua, "str" + CStr(9249)) & Dispositivo.Numero.ToString & "(" & Trim(Dispositivo.Nome) & ") " & GetLocaleString(IDLingua, "str" + CStr(9250)) & " " & vbCrLf & GetLocaleString(IDLingua, "str" + CStr(9251))

                Risposta = MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, GetLocaleString(IDLingua, "str" + CStr(1862))) ' elimina senza indirizzo casa ?
                If Risposta = MsgBoxResult.No Then
                    Return Costanti.Check.Errore
                Else
                    RemoveDevice(Dispositivo)
                    res = Costanti.Check.Modified
                End If
            End If
        Next
        For Each Dispositivo In mTastiere
            If Dispositivo.Definito AndAlso
                Dispositivo.HouseAddress(0) = nullAddr(0) And
                Dispositivo.HouseAddress(1) = nullAddr(1) And
                Dispositivo.HouseAddress(2) = nullAddr(2) And
                Dispositivo.HouseAddress(3) = nullAddr(3) Then
                msg = GetLocaleString(IDLingua, "str" + CStr(9249)) & Dispositivo.Numero.ToString & "(" & Trim(Dispositivo.Nome) & ") " & GetLocaleString(IDLingua, "str" + CStr(9250)) & " " & vbCrLf & GetLocaleString(IDLingua, "str" + CStr(9251))

                Risposta = MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, GetLocaleString(IDLingua, "str" + CStr(1862))) ' elimina senza indirizzo casa ?
                If Risposta = MsgBoxResult.No Then
                    Return Costanti.Check.Errore
                Else
                    RemoveDevice(Dispositivo)
                    res = Costanti.Check.Modified
                End If
            End If
        Next

        Return res
    End Function

End Class
