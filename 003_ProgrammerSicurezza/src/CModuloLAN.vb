' Keeps the network settings of one LAN module of a CCentrale: the IP address, mask, gateway, DNS,
' DHCP flag and application port. The working copy lives in the value structure mModProLAN. Salva
' turns it into the packed 215-byte record rkModProLAN for FilePut and also writes it as XML, and
' Carica reads it back with FileGet. The public byte arrays mirror the working copy through
' updateIP and loadIP. The rest of the code fills a report DataTable row, adds a tree node, and
' maps event codes to localized text.
Option Explicit On

Imports System.Xml
Imports Microsoft.VisualBasic.Compatibility

Friend Class CModuloLAN
    Inherits CModuloEsterno

#Region " XML Tags definitions "
    Const XML_TAG_MODULO_LAN As String = "MODULO_LAN"
#End Region

#Region "Eventi possibili"
    ''' <summary>
    ''' Values 0 to 4 are the same event codes that StringaEvento switches on. RT_WR_EVENT_NUM_OF =
    ''' 5 is their count.
    ''' </summary>
    Enum EvModLan
        RT_WR_EVENT_FALSE_CODE = 0
        RT_WR_EVENT_FALSE_SID = 1
        RT_WR_EVENT_SW_UPGRADE = 2
        RT_WR_EVENT_SW_UPGRADE_OK = 3
        RT_WR_EVENT_SW_UPGRADE_ERROR = 4
        RT_WR_EVENT_NUM_OF = 5
    End Enum
#End Region

#Region " Proprieta' pubbliche "
    ''' <summary>
    ''' Default addresses. Class_Initialize_Renamed assigns these same array objects to mModProLAN,
    ''' so element writes reach the working copy until updateIP repoints it or Carica replaces it.
    ''' </summary>
    Public IPaddress As Byte() = New Byte() {10, 1, 247, 119}
    Public netMask As Byte() = New Byte() {255, 255, 0, 0}
    Public gateWay As Byte() = New Byte() {10, 1, 255, 1}
    Public dns As Byte() = New Byte() {10, 1, 244, 2}
#End Region

#Region " Record associated Data "
    ''' <summary>
    ''' Pack:=1 removes padding, so the size is 1+1+2+4*4+2+193 = 215 bytes.
    ''' Class_Initialize_Renamed checks for this size and Carica returns it. Changing any field size
    ''' shifts every record after this one in the file.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkModProLAN
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> _
        Public IDChar() As Byte
        Public MPE_Nr As Byte
        Public DHCPen As Short
        <VBFixedArray(3), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> _
        Public IPaddress() As Byte
        <VBFixedArray(3), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> _
        Public netMask() As Byte
        <VBFixedArray(3), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> _
        Public gateWay() As Byte
        <VBFixedArray(3), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=4)> _
        Public dns() As Byte
        <VBFixedArray(1), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=2)> _
        Public appP() As Byte

        <VBFixedArray(192), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=193)> _
        Public Void() As Byte

        ''' <summary>
        ''' Builds the on-disk form from the value object. The address arrays are assigned by
        ''' reference, not copied. Void is not assigned here.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkModProVOLAN)
            Me.IDChar = modMain.StringToBytesArray(valueObject.IDChar)
            Me.MPE_Nr = valueObject.MPE_Nr
            Me.DHCPen = modMain.BooleanToUInt16(valueObject.DHCPenabled)
            Me.IPaddress = valueObject.IPaddress
            Me.netMask = valueObject.netMask
            Me.gateWay = valueObject.gateWay
            Me.dns = valueObject.dns
            ' Splits the port little-endian. For 50080 (&HC3A0), appP(0)=160 (&HA0) and
            ' appP(1)=195 (&HC3).
            Me.appP = New Byte() {
                CType(&HFFS And valueObject.appPort, Byte), _
                CType((&HFF00 And valueObject.appPort) >> 8, Byte)}
        End Sub
    End Structure

    Private Structure rkModProVOLAN
        Public IDChar As String
        Public MPE_Nr As Byte
        Public DHCPenabled As Boolean
        Public IPaddress() As Byte
        Public netMask() As Byte
        Public gateWay() As Byte
        Public dns() As Byte
        Public appPort As UInt16

        ''' <summary>
        ''' Inverse of rkModProLAN.init. The port is rebuilt as high byte shifted left 8, OR low
        ''' byte: (195&lt;&lt;8) Or 160 = 49920 Or 160 = 50080.
        ''' </summary>
        Public Sub init(ByVal record As rkModProLAN)
            Me.IDChar = modMain.BytesArrayToString(record.IDChar)
            Me.DHCPenabled = modMain.UInt16ToBoolean(record.DHCPen)
            Me.MPE_Nr = record.MPE_Nr
            Me.IPaddress = record.IPaddress
            Me.netMask = record.netMask
            Me.gateWay = record.gateWay
            Me.dns = record.dns
            Me.appPort = record.appP(1)
            Me.appPort <<= 8
            Me.appPort = CType(Me.appPort Or record.appP(0), UInt16)
        End Sub

#Region "XML save"

        ''' <summary>
        ''' Writes nothing when PrepareXmlHeader returns Nothing for a missing parent node.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodules As System.Xml.XmlNode)
            Dim xmlBaseNode As System.Xml.XmlNode
            xmlBaseNode = Me.PrepareXmlHeader(xmodules)
            If (xmlBaseNode Is Nothing) Then
                Exit Sub
            End If
            Me.SaveBaseXml(xmodules, xmlBaseNode)
        End Sub


        ''' <summary>
        ''' Appends a new MODULO_LAN element to xmodules and returns it, so the detail elements go
        ''' under it. Returns Nothing when xmodules is Nothing.
        ''' </summary>
        Public Function PrepareXmlHeader(ByVal xmodules As System.Xml.XmlNode) As System.Xml.XmlNode
            Dim xmlBaseNode As System.Xml.XmlNode
            If (xmodules Is Nothing) Then
                Return Nothing
            End If
            xmlBaseNode = xmodules.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, XML_TAG_MODULO_LAN, "")
            xmodules.AppendChild(xmlBaseNode)
            Return xmlBaseNode
        End Function


        Public Sub SaveBaseXml(ByVal xmodules As System.Xml.XmlNode, _
                                    ByVal parent As System.Xml.XmlNode)
            Dim xmlCentraleNode As System.Xml.XmlNode
            Dim tstr As String
            Dim k As Integer

            xmlCentraleNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            xmlCentraleNode.InnerText = Me.IDChar.ToString
            parent.AppendChild(xmlCentraleNode)

            xmlCentraleNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "DHCPenabled", "")
            xmlCentraleNode.InnerText = Me.DHCPenabled.ToString
            parent.AppendChild(xmlCentraleNode)

            xmlCentraleNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IPaddress", "")
            tstr = ""
            For k = 0 To 3
                tstr &= Me.IPaddress(k).ToString
                If (k <> 3) Then
                    tstr &= "."
                End If
            Next
            xmlCentraleNode.InnerText = tstr
            parent.AppendChild(xmlCentraleNode)

            xmlCentraleNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "netMask", "")
            tstr = ""
            For k = 0 To 3
                tstr &= Me.netMask(k).ToString
                If (k <> 3) Then
                    tstr &= "."
                End If
            Next
            xmlCentraleNode.InnerText = tstr
            parent.AppendChild(xmlCentraleNode)

            xmlCentraleNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "gateWay", "")
            tstr = ""
            For k = 0 To 3
                tstr &= Me.gateWay(k).ToString
                If (k <> 3) Then
                    tstr &= "."
                End If
            Next
            xmlCentraleNode.InnerText = tstr
            parent.AppendChild(xmlCentraleNode)

            xmlCentraleNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "dns", "")
            tstr = ""
            For k = 0 To 3
                tstr &= Me.dns(k).ToString
                If (k <> 3) Then
                    tstr &= "."
                End If
            Next
            xmlCentraleNode.InnerText = tstr
            parent.AppendChild(xmlCentraleNode)

            xmlCentraleNode = parent.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "appPort", "")
            xmlCentraleNode.InnerText = Me.appPort.ToString
            parent.AppendChild(xmlCentraleNode)
        End Sub
#End Region

#Region " XML Load "
        ''' <summary>
        ''' Matches on the element name only. A Nothing node raises an exception here.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean

            Return (node.Name = XML_TAG_MODULO_LAN)

        End Function

        ''' <summary>
        ''' Returns True when enumerating the children of root completes. It returns False when any
        ''' exception is caught, for example when root is Nothing. On failure, filedName holds the
        ''' exception message.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean

            Dim node As XmlNode
            Dim filedName As String
            Dim retValue As Boolean

            filedName = String.Empty
            retValue = False

            Try
                For Each node In root.ChildNodes

                    filedName = node.Name

                Next

                retValue = True
            Catch Ex As Exception
                filedName = Ex.Message
            End Try

            Return retValue

        End Function

#End Region

    End Structure
#End Region

#Region " Metodi e proprieta' della classe "

    Private strSezione As String

    ''' <summary>
    ''' Copy constructor. LAN defaults are applied only when the source module is not already of
    ''' type 3. The record number always comes from the source module's Numero.
    ''' </summary>
    Public Sub New(ByVal m As CModuloEsterno, ByVal parent As CCentrale)
        MyBase.New(m, parent)
        Me.Tipo = 3
        If m.Tipo <> 3 Then Class_Initialize_Renamed()
        Me.mModProLAN.MPE_Nr = m.Numero
    End Sub
    ''' <summary>
    ''' New module: type 3 with all default LAN settings.
    ''' </summary>
    Public Sub New(ByVal parent As CCentrale)
        MyBase.New(parent)
        Me.Tipo = 3
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' The size check guards the file layout. A mismatch only shows a message box; construction
    ''' continues. The defaults set here are IDChar "l", DHCP on, port 50080 and the shared public
    ''' address arrays. MPE_Nr is left for the callers to set.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Dim rkTest As rkModProLAN
        rkTest = New rkModProLAN
        If Len(rkTest) <> 215 Then
            System.Windows.Forms.MessageBox.Show(Me.ToString & " record size invalid " & Len(rkTest))
        End If
        Me.mModProLAN.IDChar = "l"
        Me.mModProLAN.IPaddress = Me.IPaddress
        Me.mModProLAN.netMask = Me.netMask
        Me.mModProLAN.gateWay = Me.gateWay
        Me.mModProLAN.dns = Me.dns
        Me.mModProLAN.appPort = 50080
        Me.mModProLAN.DHCPenabled = True
    End Sub
    ''' <summary>
    ''' Fixed name padded with trailing spaces, presumably to a fixed display width.
    ''' </summary>
    Public Overrides Function GetDafaultModuleName() As String
        Const cDefaultName As String = "MOD-LAN      "
        Return cDefaultName
    End Function

    ''' <summary>
    ''' Repoints the working copy at the public arrays, so later element edits of those arrays are
    ''' saved by Salva.
    ''' </summary>
    Public Sub updateIP()
        Me.mModProLAN.IPaddress = Me.IPaddress
        Me.mModProLAN.netMask = Me.netMask
        Me.mModProLAN.gateWay = Me.gateWay
        Me.mModProLAN.dns = Me.dns
    End Sub

    ''' <summary>
    ''' Copies element by element into the existing public arrays, keeping their identity. Use this
    ''' after Carica, whose record arrays are separate objects. Missing arrays are skipped, and each
    ''' present array must hold 4 bytes.
    ''' </summary>
    Public Sub loadIP()
        If Not (Me.mModProLAN.IPaddress Is Nothing) Then
            Me.IPaddress(0) = Me.mModProLAN.IPaddress(0)
            Me.IPaddress(1) = Me.mModProLAN.IPaddress(1)
            Me.IPaddress(2) = Me.mModProLAN.IPaddress(2)
            Me.IPaddress(3) = Me.mModProLAN.IPaddress(3)
        End If

        If Not (Me.mModProLAN.netMask Is Nothing) Then
            Me.netMask(0) = Me.mModProLAN.netMask(0)
            Me.netMask(1) = Me.mModProLAN.netMask(1)
            Me.netMask(2) = Me.mModProLAN.netMask(2)
            Me.netMask(3) = Me.mModProLAN.netMask(3)
        End If

        If Not (Me.mModProLAN.gateWay Is Nothing) Then
            Me.gateWay(0) = Me.mModProLAN.gateWay(0)
            Me.gateWay(1) = Me.mModProLAN.gateWay(1)
            Me.gateWay(2) = Me.mModProLAN.gateWay(2)
            Me.gateWay(3) = Me.mModProLAN.gateWay(3)
        End If

        If Not (Me.mModProLAN.dns Is Nothing) Then
            Me.dns(0) = Me.mModProLAN.dns(0)
            Me.dns(1) = Me.mModProLAN.dns(1)
            Me.dns(2) = Me.mModProLAN.dns(2)
            Me.dns(3) = Me.mModProLAN.dns(3)
        End If
    End Sub


    ''' <summary>
    ''' Setting the value marks the module ToBeSent, as the other setters here do.
    ''' </summary>
    Public Property DHCPEnabled() As Boolean
        Get
            Return Me.mModProLAN.DHCPenabled
        End Get
        Set(ByVal Value As Boolean)
            Me.mModProLAN.DHCPenabled = Value
            Me.ToBeSent = True
        End Set
    End Property


    Public Property appPort() As UInt16
        Get
            Return Me.mModProLAN.appPort
        End Get
        Set(ByVal Value As UInt16)
            Me.mModProLAN.appPort = Value
            Me.ToBeSent = True
        End Set
    End Property

    ''' <summary>
    ''' Keeps the base number and the record's MPE_Nr in step, so a renumbered module is saved and
    ''' sent with its new number.
    ''' </summary>
    Public Overloads Overrides Property Numero() As Byte
        Get
            Return MyBase.Numero
        End Get
        Set(ByVal Value As Byte)
            MyBase.Numero = Value
            Me.mModProLAN.MPE_Nr = Value
            Me.ToBeSent = True
        End Set
    End Property
    Public Overrides ReadOnly Property ImgIndex() As Integer
        Get
            Return Me.mImgIndex
        End Get
    End Property
    ''' <summary>
    ''' Working copy of the LAN settings that all saving, loading, reporting and event code here
    ''' reads.
    ''' </summary>
    Private mModProLAN As rkModProVOLAN
    ''' <summary>
    ''' Image index used for this module's tree node and returned by ImgIndex.
    ''' </summary>
    Private mImgIndex As Integer = 30

#Region "Modulo Lan-Serial"
    ''' <summary>
    ''' Writes the base data at pos and then this 215-byte record right after it. It returns the
    ''' total bytes written. With pos=1000 and a base size of 40, the record goes at 1040 and the
    ''' method returns 1255-1000 = 255. The MODULO_LAN element is created before the base save runs
    ''' and is filled only afterwards. xmlBaseNode is cleared to Nothing at the end, so a later save
    ''' cannot reuse it.
    ''' </summary>
    Public Overloads Overrides Function Salva(ByVal FileNr As Short, _
                                          ByVal pos As Integer, _
                                          ByVal xmlParentNode As XmlNode) As Integer
        Dim parentPos, retVal As Integer
        Dim mRk As rkModProLAN

        mRk = New rkModProLAN
        mRk.init(Me.mModProLAN)
        'salvataggio su xml
        Me.xmlBaseNode = Me.mModProLAN.PrepareXmlHeader(xmlParentNode)

        parentPos = pos + MyBase.Salva(FileNr, pos, xmlParentNode)
        FilePut(FileNr, mRk, parentPos)

        parentPos += Len(mRk)
        If Not (Me.xmlBaseNode Is Nothing) Then
            Me.mModProLAN.SaveBaseXml(xmlParentNode, Me.xmlBaseNode)
        End If
        Me.xmlBaseNode = Nothing
        retVal = parentPos - pos

        Return retVal
    End Function
    ''' <summary>
    ''' Reads one record at RkNr and converts it into mModProLAN. The number is set through MyBase,
    ''' which bypasses this class's Numero setter and so does not raise ToBeSent for a plain load.
    ''' The public arrays stay unchanged until loadIP is called. Returns 215 so the caller can
    ''' advance.
    ''' </summary>
    Public Overloads Overrides Function Carica(ByVal FileNr As Short, _
                                               ByVal RkNr As Integer) As Integer

        Dim tmpRk As rkModProLAN

        tmpRk = New rkModProLAN
        FileGet(FileNr, tmpRk, RkNr)
        Me.mModProLAN.init(tmpRk)
        MyBase.Numero = Me.mModProLAN.MPE_Nr

        Return Len(tmpRk)
    End Function

    Public Overrides Sub Esporta(ByRef NomeProFile As String)

    End Sub

    Public Overrides Sub Importa(ByRef NomeProFile As String)

    End Sub

    ''' <summary>
    ''' The primary key on Numero lets Rows.Find locate this module's existing row. Without a match,
    ''' or in an empty table, a new row is filled and added only once. Reusing the row keeps a
    ''' repeated report from duplicating the module. Addresses are stored as dotted strings, as in
    ''' SaveBaseXml.
    ''' </summary>
    Public Overrides Sub CreaDBReport()

        Dim r As DataRow
        Dim tb As DataTable
        Dim IsNewRecord As Boolean = False

        MyBase.CreaDBReport()

        tb = modADOReport.rkModLan.Table
        With tb
            .PrimaryKey = New DataColumn() {.Columns("Numero")}

            If .Rows.Count = 0 Then
                r = .NewRow
                IsNewRecord = True
            Else
                r = .Rows.Find(Me.Numero)
                If r Is Nothing Then
                    r = .NewRow
                    IsNewRecord = True
                End If
            End If

            r("IDChar") = "l"
            r("Numero") = Me.Numero
            r("Nome") = Me.Nome
            r("Area") = 1
            r("IP1") = Me.mModProLAN.IPaddress(0) & "." & Me.mModProLAN.IPaddress(1) & "." & Me.mModProLAN.IPaddress(2) & "." & Me.mModProLAN.IPaddress(3)
            r("IP2") = Me.mModProLAN.netMask(0) & "." & Me.mModProLAN.netMask(1) & "." & Me.mModProLAN.netMask(2) & "." & Me.mModProLAN.netMask(3)
            r("IP3") = Me.mModProLAN.gateWay(0) & "." & Me.mModProLAN.gateWay(1) & "." & Me.mModProLAN.gateWay(2) & "." & Me.mModProLAN.gateWay(3)
            r("IP4") = Me.mModProLAN.dns(0) & "." & Me.mModProLAN.dns(1) & "." & Me.mModProLAN.dns(2) & "." & Me.mModProLAN.dns(3)
            r("DHCP") = Me.mModProLAN.DHCPenabled
            r("Port1") = Me.mModProLAN.appPort

            If IsNewRecord Then
                .Rows.Add(r)
            End If

        End With
        ' Writes the table changes through the report module after the row is filled.
        modADOReport.rkModLan.UpdateData()
        tb = Nothing
    End Sub

    ''' <summary>
    ''' Delegates to the structure's loader and returns its success flag.
    ''' </summary>
    Public Overrides Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
        Return mModProLAN.LoadFromXml(root)
    End Function

#End Region

#Region " Standard Module Interface Visualization "
    ''' <summary>
    ''' Modules that are not present get no node. The key is "W" plus a two-digit number, so Numero
    ''' 5 gives "W05". The text gets the "W05: " prefix only when Numero is below NMAX_MPE;
    ''' otherwise it is the trimmed name alone.
    ''' </summary>
    Public Overrides Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        Dim key As String
        Dim tempNodes As System.Windows.Forms.TreeNode
        Dim newNode As System.Windows.Forms.TreeNode
        Dim Testo As String
        If Not Me.Presente Then Exit Sub

        key = "W" & Me.Numero.ToString("00")
        Testo = Trim(Me.Nome)
        If Me.Numero < Costanti.NMAX_MPE Then
            Testo = "W" & Me.Numero.ToString("00") & ": " & Testo
        End If

        tempNodes = Radice
        newNode = tempNodes.Nodes.Add(key, Testo, Me.mImgIndex)
    End Sub
#End Region

    'STRINGA EVENTO 
    Public Overrides Function StringaEvento(ByVal Evento As frmEventi.MEM_EV_Struct) As String
        ' Both constructors set Tipo to 3, so the outer Case Else is reached only if Tipo is
        ' changed elsewhere. Inside, Evento.Tipo(0) values 0 to 4 select their localized strings,
        ' and any other code falls back to the generic malfunction text.
        Dim Stringa As String = ""

        Select Case Me.Tipo
            Case 3
                Select Case Evento.Tipo(0)
                    Case 0
                        Stringa &= GetLocaleString(modMain.IDLingua, "str" & CStr(5266)) 'FALSE CODICE
                    Case 1
                        Stringa &= GetLocaleString(modMain.IDLingua, "str" & CStr(8117)) 'FALSE USER
                    Case 2
                        Stringa &= GetLocaleString(modMain.IDLingua, "str" & CStr(8124)) 'Verifica aggiornamento
                    Case 3
                        Stringa &= GetLocaleString(modMain.IDLingua, "str" & CStr(8125)) 'Aggiornamento firmware in corso
                    Case 4
                        Stringa &= GetLocaleString(modMain.IDLingua, "str" & CStr(8126)) 'Aggiornamento firmware terminato con errore
                    Case Else
                        Stringa &= GetLocaleString(modMain.IDLingua, "str" & CStr(8097)) 'ERRORE DI FUNZIONAMENTO
                End Select
            Case Else
                Stringa &= GetLocaleString(modMain.IDLingua, "str" & CStr(8097)) 'ERRORE DI FUNZIONAMENTO
        End Select
        Return Stringa
    End Function

#End Region
End Class
