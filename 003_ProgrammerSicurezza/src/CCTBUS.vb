' Models a CT-BUS communicator module inside a CCentrale configuration: it owns a CDialler, a
' keyed collection of channels (CCanale) and a keyed collection of receivers (CConnessione), and
' how many of each exist depends on Tipo. Class_Initialize_Renamed fills all three with defaults
' and reads Tipo, so every constructor sets Tipo before calling it. Salva writes the base record,
' then the dialler, then the present channels and the defined receivers, advancing one shared
' position and nesting XML under a MODULO_CTBUS node. ToBeSent gathers the send flag from all
' owned parts and pushes a new value down to them. StringaEvento turns raw event bytes into
' localized text, looking objects up by the same N/R keys the collections are built with.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Friend Class CCTBUS
    Inherits CModuloEsterno

    'add here new type of Combiantore Module (Only 1 or 2 Dialer Centrale For each Consol xte Clone Dialer MPE)
    Shared Function isTypeCombinatore(ByVal Tipo As modCE64.MPEType) As Boolean
        ' Returns True for the three CT_BUS variants (plain, GSM and GSM-only) and False for any
        ' other module type.
        Select Case Tipo
            Case modCE64.MPEType.CT_BUS, modCE64.MPEType.CT_BUS_GSM, modCE64.MPEType.CT_BUS_GSM_ONLY
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Const XML_TAG_CTBUS As String = "MODULO_CTBUS"
    Public Const XML_TAG_DIALLER_MPE As String = "DIALLER_MPE"
    Public Const XML_TAG_CANALI As String = "CANALI"
    Public Const XML_TAG_CONNESSIONI As String = "CONNESSIONI"

    ''' <summary>
    ''' Packed to byte alignment so its marshalled size is exactly the 215-byte array, the size
    ''' Class_Initialize_Renamed checks.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> Private Structure rkModProCT
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=215), VBFixedArray(214)> Dim Void() As Byte
        Public Sub init(ByVal valueObject As rkModProVOCT)
        End Sub
    End Structure

    Private Structure rkModProVOCT
        Public ToBeSend As Boolean
        Public Sub init(ByVal record As CModuloEsterno.rkModPro)
        End Sub
        ''' <summary>
        ''' Creates the MODULO_CTBUS element and then appends its IDChar child; with a Nothing
        ''' parent it writes nothing.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodules As System.Xml.XmlNode)
            Dim ThisNode As System.Xml.XmlNode = PrepareXmlHeader(xmodules)
            If ThisNode Is Nothing Then
                Exit Sub
            End If

            SaveBaseXml(xmodules, ThisNode)
        End Sub
        Public Function PrepareXmlHeader(ByVal xmodules As System.Xml.XmlNode) As System.Xml.XmlNode
            If (xmodules Is Nothing) Then Return Nothing
            Dim parentNode As System.Xml.XmlNode = xmodules.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, CCTBUS.XML_TAG_CTBUS, "")
            xmodules.AppendChild(parentNode)
            Return parentNode
        End Function

        Public Sub SaveBaseXml(ByVal xmodules As System.Xml.XmlNode, ByVal parent As System.Xml.XmlNode)
            Dim child As System.Xml.XmlNode = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IDChar", "")

            child.InnerText = "d"

            parent.AppendChild(child)
        End Sub
        ''' <summary>
        ''' Identifies a module node only by its element name.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
            If (node.Name = CCTBUS.XML_TAG_CTBUS) Then
                Return True
            Else
                Return False
            End If
        End Function
    End Structure

    ''' <summary>
    ''' Channels keyed "N01", "N02", ..., built by Class_Initialize_Renamed and looked up by
    ''' StringaEvento.
    ''' </summary>
    Private mCanali As New Collection
    ''' <summary>
    ''' Receivers keyed "R01", "R02", ..., built by Class_Initialize_Renamed and looked up by
    ''' StringaEvento.
    ''' </summary>
    Private mConnessioni As New Collection
    Private mNMAX_CANALI As Integer
    Private mNMAX_CONN As Integer
    Private strSezione As String
    Private mModProCT As rkModProVOCT
    ''' <summary>
    ''' Field initializers run after the base constructor returns, so this dialler gets whatever
    ''' mParent holds at that moment.
    ''' </summary>
    Private mDialler As New CDialler(mParent)
    Private mImgIndex As Integer = 20
    Public TobeSent_Nomi() As Boolean

    'con Tipo=0 CT_BUS semplice
    'con Tipo=1 CT_BUS_GSM
    Public Sub New(ByVal m As CModuloEsterno, ByVal parent As CCentrale)
        MyBase.New(m, parent)
        ' Tipo must be set before Class_Initialize_Renamed runs, because the channel and receiver
        ' limits are chosen from it.
        MyBase.Tipo = 0
        ' Defaults are rebuilt only when the source module's type differs; when the types match,
        ' the collections stay empty here.
        If m.Tipo <> Tipo Then
            Class_Initialize_Renamed()
        End If

        mDialler.Numero = m.Numero

    End Sub
    ''' <summary>
    ''' Same as the first constructor, except that the caller picks the module type.
    ''' </summary>
    Public Sub New(ByVal m As CModuloEsterno, ByVal parent As CCentrale, ByVal tipoModulo As Byte)
        MyBase.New(m, parent)
        MyBase.Tipo = tipoModulo
        If m.Tipo <> Tipo Then
            Class_Initialize_Renamed()
        End If

        mDialler.Numero = m.Numero

    End Sub

    Public Sub New(ByVal parent As CCentrale)
        MyBase.New(parent)
        MyBase.Tipo = 0
        Class_Initialize_Renamed()
    End Sub

    Friend Sub Class_Initialize_Renamed()
        Dim i As Integer
        Dim cnl As CCanale
        Dim Conn As CConnessione
        Dim Dat As New rkModProCT

        ' Warns when the marshalled record is not the 215 bytes the structure declares.
        If Len(Dat) <> 215 Then
            MessageBox.Show(ToString() & " record size invalid " & Len(Dat))
        End If
        MyBase.ToBeSent = False

        'impostazione dei limiti
        Select Case Tipo
            Case 0 'CT_BUS
                mNMAX_CANALI = 32
                mNMAX_CONN = 64
            ' Any Tipo other than 0, 1 or 4 leaves both limits at 0, so the loops below build no
            ' channels and no receivers.
            Case 1, 4
                mNMAX_CANALI = 40
                mNMAX_CONN = 64
            Case Else

        End Select

        ' Gives 19 flags, indexes 0 to 18, all starting cleared.
        ReDim TobeSent_Nomi(18)
        For i = 0 To 18
            TobeSent_Nomi(i) = False
        Next i

        With mDialler
            .Prefisso = 32
            .IndCentrale = 1
            .NumeroSicurezza = Chr(255)
            ' All eight bitmap bytes set to 255 mark all 64 receivers as defined; the receiver
            ' loop below reads these bits, so this block must run first.
            .Connessioni(1) = 255
            .Connessioni(2) = 255
            .Connessioni(3) = 255
            .Connessioni(4) = 255
            .Connessioni(5) = 255
            .Connessioni(6) = 255
            .Connessioni(7) = 255
            .Connessioni(8) = 255
            If Tipo = 4 Then
                .AbbonatoSMS(1) = 134
                ' Masking with 231 clears bits 3 and 4, and OR 24 then sets them, so on the GSM
                ' type both bits end up on and the other bits are kept.
                .OpzioniArea = (.OpzioniArea And 231) Or 24
            Else
                .AbbonatoSMS(1) = 135
            End If

            .AbbonatoSMS(2) = 16
            .AbbonatoSMS(3) = 159
            .Numero = MyBase.Numero
        End With

        'alloca canali
        For i = 1 To mNMAX_CANALI
            cnl = New CCanale(mParent)

            With cnl
                .Numero = i
                .Area = 1
                .ModuloEsterno = MyBase.Numero
                ' Each channel gets area 1, this module's number and option value 84.
                .Opzioni = 84


                ' The name is a localized label followed by a two-digit index, for example label +
                ' " 05" for channel 5.
                .Nome = GetLocaleString(IDLingua, "str" & 1346) & " " & i.ToString("00")
                ' Clears all 84 character slots of the channel.
                For j As Integer = 1 To 84
                    .Carattere(j) = 0
                Next
            End With
            ' The key uses the same two-digit form as the name, so channel 5 is stored as "N05".
            mCanali.Add(cnl, "N" & i.ToString("00"), Nothing, Nothing)


            cnl = Nothing
        Next


        'alloca Riceventi
        Dim mask As Byte
        Dim bitPos As Byte
        For i = 1 To mNMAX_CONN

            ' Receiver i maps to bitmap byte (i-1)\8+1 and to bit (i-1) Mod 8; for i=10 that is
            ' byte 2, bit 1, tested with 2^1=2.
            bitPos = (i - 1) \ 8 + 1
            mask = (i - 1) Mod 8

            Conn = New CConnessione(mParent)
            With Conn
                .Area = 0
                .Numero = i
                .ModuloEsterno = MyBase.Numero
                .Nome = GetLocaleString(IDLingua, "str" & 1345) & " " & i.ToString("00")

                ' Reads the dialler bitmap set above, so every receiver starts defined.
                .Definita = CBool(mDialler.Connessioni(bitPos) And (2 ^ mask))

                Conn(1) = 0
                Conn(2) = 0
                Conn(3) = 0
                Conn(4) = 0
                ' Fills the phone number with 30 spaces, its fixed width.
                .NumeroTelefonico = Space(30)
            End With

            ' Keys run "R01" to "R64" for the 64 receivers.
            mConnessioni.Add(Conn, "R" & i.ToString("00"), Nothing, Nothing)
            Conn = Nothing
        Next


    End Sub
    Public ReadOnly Property Canali() As Collection
        Get
            Canali = mCanali
        End Get
    End Property

    Public ReadOnly Property Connessioni() As Collection
        Get
            Connessioni = mConnessioni
        End Get
    End Property


    ''' <summary>
    ''' Set copies the given dialler's values into the owned instance through init, so the object
    ''' reference never changes.
    ''' </summary>
    Public Property Dialler() As CDialler
        Set(ByVal Value As CDialler)
            mDialler.init(Value)
        End Set
        Get
            Dialler = mDialler
        End Get
    End Property


    Public ReadOnly Property NMAX_CANALI() As Integer
        Get
            NMAX_CANALI = mNMAX_CANALI
        End Get
    End Property

    Public ReadOnly Property NMAX_CONN() As Integer
        Get
            NMAX_CONN = mNMAX_CONN
        End Get
    End Property

    ''' <summary>
    ''' Get returns True if the base flag, any channel, any receiver or the dialler is flagged; with
    ''' empty collections only the base flag and the dialler count.
    ''' </summary>
    Public Overrides Property ToBeSent() As Boolean
        Get
            Dim Canale As CCanale
            Dim CNT As CConnessione
            Dim ret As Boolean
            ret = MyBase.ToBeSent

            For Each Canale In mCanali
                If Canale.ToBeSend = True Then
                    ret = True
                End If
            Next

            For Each CNT In mConnessioni
                If CNT.ToBeSend = True Then
                    ret = True
                End If
            Next

            If mDialler.ToBeSend = True Then
                ret = True
            End If

            ToBeSent = ret
        End Get
        Set(ByVal Value As Boolean)
            Dim Canale As CCanale
            Dim CNT As CConnessione

            MyBase.ToBeSent = Value

            For Each Canale In mCanali
                Canale.ToBeSend = Value
            Next

            For Each CNT In mConnessioni
                CNT.ToBeSend = Value
            Next

            mDialler.ToBeSend = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the first channel in collection order whose Presente is 0, or Nothing if all are
    ''' present or there are none.
    ''' </summary>
    Public ReadOnly Property PrimoCanaleNonAttivo() As CCanale
        Get
            Dim Canale As CCanale, retCanale As CCanale = Nothing
            For Each Canale In mCanali
                If Canale.Presente = 0 Then
                    retCanale = Canale
                    Exit For
                End If
            Next
            PrimoCanaleNonAttivo = retCanale
        End Get
    End Property


    Public Overrides Property Numero() As Byte
        Get
            Numero = MyBase.Numero
        End Get
        Set(ByVal Value As Byte)
            mModPro.Numero = Value
            mDialler.Numero = Value
        End Set
    End Property


    Public Overrides ReadOnly Property ImgIndex() As Integer
        Get
            ImgIndex = mImgIndex
        End Get
    End Property

    ''' <summary>
    ''' Both names are padded to 13 characters, a fixed width.
    ''' </summary>
    Public Overrides Function GetDafaultModuleName() As String
        Select Case CByte(Tipo)
            Case 4
                GetDafaultModuleName = "CT-BUS GSM   "
            Case Else
                GetDafaultModuleName = "CT-BUS       "
        End Select

    End Function
    ''' <summary>
    ''' Marks present every channel whose Numero is within the limit for types 0, 1 and 4; channels
    ''' added later with a higher number, and all channels of any other type, become absent.
    ''' </summary>
    Public Sub ImpostaCanali()
        Dim Canale As CCanale
        For Each Canale In mCanali
            Select Case Tipo
                Case 0, 1, 4
                    If Canale.Numero <= mNMAX_CANALI Then
                        Canale.Presente = 1
                    Else
                        Canale.Presente = 0
                    End If
                Case Else
                    Canale.Presente = 0
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Marks every channel absent and every receiver undefined, so Salva writes none of them.
    ''' With an empty collection, nothing changes.
    ''' </summary>
    Public Sub CancellaCanaliEConnessioni()

        Dim Canale As CCanale
        Dim Conn As CConnessione
        For Each Canale In mCanali
            Canale.Presente = 0
        Next

        For Each Conn In mConnessioni
            Conn.Definita = False
            Conn.Area = 0
        Next

    End Sub

    ''' <summary>
    ''' For types 0, 1 and 4, every receiver becomes defined in area 1; for any other type, every
    ''' receiver is cleared.
    ''' </summary>
    Public Sub ImpostaConnessioni()
        Dim CNT As CConnessione

        For Each CNT In mConnessioni
            Select Case Tipo
                Case 0, 1, 4
                    CNT.Definita = True
                    CNT.Area = 1
                Case Else
                    CNT.Definita = False
                    CNT.Area = 0
            End Select

        Next
    End Sub


    ''' <summary>
    ''' An existing entry with the same key is removed first; Collection.Add then appends the new
    ''' one at the end, which changes the order Salva writes in.
    ''' </summary>
    Public Sub AddCanale(ByVal LclCanale As CCanale, ByVal Key As String)
        If mCanali.Contains(Key) Then
            mCanali.Remove(Key)
        End If

        mCanali.Add(LclCanale, Key, Nothing, Nothing)
    End Sub

    Public Sub AddConnessione(ByVal Lclobj As CConnessione, ByVal Key As String)
        If (mConnessioni.Contains(Key)) Then
            mConnessioni.Remove(Key)
        End If

        mConnessioni.Add(Lclobj, Key, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Creates an element named by stringa under xmodules; returns Nothing when xmodules is
    ''' Nothing.
    ''' </summary>
    Private Function XmlHeader(ByVal xmodules As System.Xml.XmlNode, ByVal stringa As String) As System.Xml.XmlNode
        If (xmodules Is Nothing) Then
            Return Nothing
        End If
        Dim parentNode As System.Xml.XmlNode = xmodules.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, stringa, "")
        xmodules.AppendChild(parentNode)
        Return parentNode
    End Function

    ''' <summary>
    ''' The ordinals from 0 upward match the event code that StringaEvento reads from
    ''' Evento.Tipo(0).
    ''' </summary>
    Public Enum EvCTBus
        RT_WR_EVENT_CALL_RESULT
        RT_WR_EVENT_CHANNEL_IN_ALARM
        RT_WR_EVENT_CHANNEL_IN_TEST
        RT_WR_EVENT_REMOTE_TLG_DTMF
        RT_WR_EVENT_FALSE_CODE
        RT_WR_EVENT_RX_SMS
        RT_WR_EVENT_SMS_OUT
        RT_WR_EVENT_TLCM_CH_ACTIVE
        RT_WR_EVENT_PSTN_LINE_LOST
        RT_WR_EVENT_PSTN_LINE_OK
        RT_WR_EVENT_GSM_LINE_LOST
        RT_WR_EVENT_GSM_LINE_OK
        RT_WR_EVENT_NUM_OF
    End Enum
    Public Overrides Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean

    End Function

    ''' <summary>
    ''' Each Salva call's return value is counted as positions advanced: for example, with pos=100
    ''' and the base returning 10, the dialler writes at 110, and the final result is the total
    ''' added after pos.
    ''' </summary>
    Public Overrides Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim retPos As Integer
        Dim Canale As CCanale, CNT As CConnessione

        'tipo='d'
        xmlBaseNode = mModProCT.PrepareXmlHeader(xmlParentNode)

        retPos = pos + MyBase.Salva(FileNr, pos, xmlParentNode)

        ' The IDChar child is added only after the base record has been saved into the new header
        ' node.
        mModProCT.SaveBaseXml(xmlParentNode, xmlBaseNode)



        Dim tmpNode As System.Xml.XmlNode

        ' The dialler, the channels and the receivers each get their own container element under
        ' the module node, set through XNode before their Salva runs.
        tmpNode = XmlHeader(xmlBaseNode, XML_TAG_DIALLER_MPE)
        mDialler.XNode = tmpNode
        retPos += mDialler.Salva(FileNr, retPos, xmlParentNode)

        tmpNode = XmlHeader(xmlBaseNode, XML_TAG_CANALI)
        For Each Canale In mCanali
            ' Presente is numeric, so any nonzero value counts as present and 0 skips the channel.
            If Canale.Presente Then

                Canale.XNode = tmpNode

                retPos += Canale.Salva(FileNr, retPos, xmlParentNode)

            End If
        Next

        tmpNode = XmlHeader(xmlBaseNode, XML_TAG_CONNESSIONI)
        For Each CNT In mConnessioni
            ' Only receivers marked Definita are written; CancellaCanaliEConnessioni clears this
            ' flag for all of them.
            If CNT.Definita Then
                CNT.XNode = tmpNode
                retPos += CNT.Salva(FileNr, retPos, xmlParentNode)

            End If
        Next



        Salva = retPos - pos


    End Function

    Public Overrides Sub Esporta(ByRef NomeProFile As String)

    End Sub

    Public Overrides Sub Importa(ByRef NomeProFile As String)

    End Sub

    ''' <summary>
    ''' Adds a tree node only when the module is present, keyed "W" plus its two-digit number; the
    ''' "Wnn: " prefix is shown only when Numero is below Costanti.NMAX_MPE.
    ''' </summary>
    Public Overrides Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        Dim LclNonNode As System.Windows.Forms.TreeNode
        Dim Key As String, txt As String


        If Presente = True Then
            'aggiunge il nodo
            Key = "W" & Numero.ToString("00")
            txt = Trim(Nome)
            If Numero < Costanti.NMAX_MPE Then
                txt = "W" & Numero.ToString("00") & ": " & txt
            End If

            LclNonNode = Radice.Nodes.Add(Key, txt, mImgIndex)
        End If

    End Sub
    Public Overrides Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        MyBase.EliminaNodo(tvwCorr, Radice)

        ' Channels and receivers are cleared only if Presente is still true after the base call.
        If Presente Then
            CancellaCanaliEConnessioni()
        End If

    End Sub

    ''' <summary>
    ''' Builds the report for the module, then the dialler, then each channel and each receiver, in
    ''' collection order.
    ''' </summary>
    Public Overrides Sub CreaDBReport()
        Dim Canale As CCanale, Conn As CConnessione

        MyBase.CreaDBReport()

        mDialler.CreaDBReport()
        For Each Canale In mCanali
            Canale.CreaDBReport()
        Next

        For Each Conn In mConnessioni
            Conn.CreaDBReport()
        Next

    End Sub
    Public Overrides Function StringaEvento(ByVal Evento As frmEventi.MEM_EV_Struct) As String
        Dim rStr As String
        Dim Canale As CCanale, Conn As CConnessione


        rStr = ""
        Conn = Nothing
        Canale = Nothing
        Select Case Tipo
            Case 1, 0, 4 'CT_BUS,CT_BUS_GSM

                ' Tipo(0) gives the event kind, and Tipo(1) is a 0-based index, so 4 looks up key
                ' "N05" or "R05"; a missing key throws, which is caught, and the name is left out.
                Select Case Evento.Tipo(0)
                    Case EvCTBus.RT_WR_EVENT_CALL_RESULT
                        rStr = rStr & GetLocaleString(IDLingua, "str" & 8089)
                        Try
                            Conn = CType(mConnessioni("R" & (Evento.Tipo(1) + 1).ToString("00")), CConnessione)
                        Catch excpt As Exception
                            Conn = Nothing
                        End Try
                        If Conn IsNot Nothing Then rStr = rStr & " - " & Conn.Nome.Replace(Chr(0), "") & " "
                        rStr = rStr & " "
                        ' Each bit 0 to 6 of Tipo(2) appends one letter in fixed order; for
                        ' example, 5 (bits 0 and 2) gives "TC".
                        If (Evento.Tipo(2) And 1) = 1 Then rStr = rStr & "T"
                        If (Evento.Tipo(2) And 2) = 2 Then rStr = rStr & "A"
                        If (Evento.Tipo(2) And 4) = 4 Then rStr = rStr & "C"
                        If (Evento.Tipo(2) And 8) = 8 Then rStr = rStr & "O"
                        If (Evento.Tipo(2) And 16) = 16 Then rStr = rStr & "P"
                        If (Evento.Tipo(2) And 32) = 32 Then rStr = rStr & "G"
                        If (Evento.Tipo(2) And 64) = 64 Then rStr = rStr & "D"

                    Case EvCTBus.RT_WR_EVENT_CHANNEL_IN_ALARM
                        rStr = rStr & GetLocaleString(IDLingua, "str" & 5028) ' "MPE Canale "
                        Try
                            Canale = CType(mCanali("N" & (Evento.Tipo(1) + 1).ToString("00")), CCanale)
                        Catch excpt As Exception
                            Canale = Nothing
                        End Try
                        If Canale IsNot Nothing Then rStr = rStr & " - " & Canale.Nome.Replace(Chr(0), "")

                    Case EvCTBus.RT_WR_EVENT_CHANNEL_IN_TEST
                        rStr = rStr & GetLocaleString(IDLingua, "str" & 5029) ' "MPE Canale in Test "
                        Try
                            Canale = CType(mCanali("N" & (Evento.Tipo(1) + 1).ToString("00")), CCanale)
                        Catch excpt As Exception
                            Canale = Nothing
                        End Try
                        If Canale IsNot Nothing Then rStr = rStr & " - " & Canale.Nome.Replace(Chr(0), "")

                    Case EvCTBus.RT_WR_EVENT_REMOTE_TLG_DTMF
                        rStr = rStr & GetLocaleString(IDLingua, "str" & 5027)
                        ' Only subcodes 2, 3 and 5 add a detail; any other value leaves just the
                        ' base text.
                        Select Case Evento.Tipo(1)
                            Case 2
                                rStr = rStr & " - " & GetLocaleString(IDLingua, "str" & 1289) & " " & GetLocaleString(IDLingua, "str" & 1312)
                            Case 3
                                rStr = rStr & " - " & GetLocaleString(IDLingua, "str" & 1307)
                            Case 5
                                rStr = rStr & " - " & GetLocaleString(IDLingua, "str" & 1305)

                        End Select

                    Case EvCTBus.RT_WR_EVENT_FALSE_CODE
                        rStr = rStr & GetLocaleString(IDLingua, "str" & 5266)

                    Case EvCTBus.RT_WR_EVENT_RX_SMS
                        rStr = rStr & "SMS In"

                    Case EvCTBus.RT_WR_EVENT_SMS_OUT
                        rStr = rStr & "SMS Out"
                        Try
                            Conn = CType(mConnessioni("R" & (Evento.Tipo(1) + 1).ToString("00")), CConnessione)
                        Catch excpt As Exception
                            Conn = Nothing
                        End Try
                        If Conn IsNot Nothing Then rStr = rStr & " - " & Conn.Nome.Replace(Chr(0), "")

                    Case EvCTBus.RT_WR_EVENT_TLCM_CH_ACTIVE
                        rStr = rStr & GetLocaleString(IDLingua, "str" & 1346) & " " & GetLocaleString(IDLingua, "str" & 8090)

                        Try
                            Canale = CType(mCanali("N" & (Evento.Tipo(1) + 1).ToString("00")), CCanale)
                        Catch excpt As Exception
                            Canale = Nothing
                        End Try
                        If Canale IsNot Nothing Then rStr = rStr & " - " & Canale.Nome.Replace(Chr(0), "")

                    Case EvCTBus.RT_WR_EVENT_PSTN_LINE_LOST
                        rStr = rStr & GetLocaleString(IDLingua, "str" & 8091) & " " & GetLocaleString(IDLingua, "str" & 1053) & " PSTN"

                    Case EvCTBus.RT_WR_EVENT_PSTN_LINE_OK
                        rStr = rStr & GetLocaleString(IDLingua, "str" & 1528) & " " & GetLocaleString(IDLingua, "str" & 1053) & " PSTN"

                    Case EvCTBus.RT_WR_EVENT_GSM_LINE_LOST
                        rStr = rStr & GetLocaleString(IDLingua, "str" & 7079)

                    Case EvCTBus.RT_WR_EVENT_GSM_LINE_OK
                        rStr = rStr & GetLocaleString(IDLingua, "str" & 7078)

                End Select

            ' A Tipo other than 0, 1 or 4 gets one generic text, whatever the event.
            Case Else
                rStr = rStr & GetLocaleString(IDLingua, "str" & 8097)
        End Select

        StringaEvento = rStr
    End Function
End Class
