' Holds one external module's configuration and moves it between a packed 215-byte binary record
' read and written with FileGet/FilePut, a MODULOESTERNO XML element, an INI section and a report
' table row, and can also show it as a tree node. rkModPro is the on-disk layout and rkModProVO
' the in-memory copy kept in mModPro; Carica and Salva convert between them through the two init
' methods. Setters for number, presence, exclusion and name flag a real change on the parent panel
' only while that panel is editable. A local bit set, cleared by ClearCRCModificato, records which
' CRC positions were touched. Esporta and Importa use a section name that only the Numero property
' builds, so Numero must be read or set before them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Friend Class CModuloEsterno
    ' MODULI ESTERNI
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Protected Structure rkModPro
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SIzeConst:=1)> Dim IDChar() As Byte
        Dim Numero As Short
        <VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SIzeConst:=25)> Dim Nome() As Byte
        Dim Presente As Short
        Dim Escluso As Short
        <VBFixedArray(49), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SIzeConst:=50)> Dim Descrizione() As Byte
        Dim Tipo As Byte
        Dim ToBeSent As Short
        Dim Versione As Byte
        <VBFixedArray(3)> Dim Serial() As Byte
        ''' <summary>
        ''' Padding that brings the record to its fixed length; init does not assign it.
        ''' </summary>
        <VBFixedArray(124), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SIzeConst:=125)> Dim Void() As Byte

        ''' <summary>
        ''' Fills the record from the value object: strings become byte arrays and the three flags
        ''' become 16-bit numbers. Serial takes the same array reference, not a copy.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkModProVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            Numero = valueObject.Numero
            Tipo = valueObject.Tipo
            Versione = valueObject.Versione
            Presente = BooleanToUInt16(valueObject.Presente)
            Escluso = BooleanToUInt16(valueObject.Escluso)
            ToBeSent = BooleanToUInt16(valueObject.ToBeSent)

            Serial = valueObject.Serial
        End Sub
    End Structure

    Public Const CLASS_XML_TAG As String = "MODULOESTERNO"

    ''' <summary>
    ''' In-memory form of the record, with text as strings and flags as Booleans. It also carries
    ''' CodiceCRC, which the binary record has no field for.
    ''' </summary>
    Protected Structure rkModProVO
        Public IDChar As String
        Public Numero As Short
        Public Nome As String
        Public Presente As Boolean
        Public Escluso As Boolean
        Public Descrizione As String
        Public Tipo As Byte
        Public ToBeSent As Boolean
        Public Versione As Byte
        Public Serial As Byte()
        Public CodiceCRC As Byte()

        ''' <summary>
        ''' Reverse of rkModPro.init. CodiceCRC is rebuilt as 106 zero bytes (indices 0 to 105), the
        ''' same count as the change-flag bit set, so every load discards earlier CRC content.
        ''' </summary>
        Public Sub init(ByVal record As rkModPro)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            Numero = record.Numero
            Tipo = record.Tipo
            Presente = UInt16ToBoolean(record.Presente)
            Escluso = UInt16ToBoolean(record.Escluso)
            ToBeSent = UInt16ToBoolean(record.ToBeSent)
            Versione = record.Versione
            ReDim CodiceCRC(105)
            Array.Clear(CodiceCRC, 0, CodiceCRC.Length)
            Serial = record.Serial
        End Sub

        ''' <summary>
        ''' Appends a new MODULOESTERNO element under xmodules, writes IDChar as its first child and
        ''' then the shared fields. A Nothing parent makes the call do nothing.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodules As System.Xml.XmlNode)
            Dim xBase As System.Xml.XmlNode
            Dim xmod As System.Xml.XmlNode
            If xmodules Is Nothing Then
                Exit Sub
            End If

            xmod = xmodules.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, CLASS_XML_TAG, "")
            xmodules.AppendChild(xmod)

            xBase = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IDChar", "")
            xBase.InnerText = IDChar.ToString()
            xmod.AppendChild(xBase)

            SaveBaseXml(xmodules, xmod)
        End Sub

        ''' <summary>
        ''' Writes Nome, Numero, Descrizione, Tipo, Presente, Escluso and Versione as children of
        ''' parent, which must not be Nothing. Booleans come out as True or False, the text
        ''' Convert.ToBoolean reads back in LoadFromXml.
        ''' </summary>
        Public Sub SaveBaseXml(ByVal xmodules As System.Xml.XmlNode, ByVal parent As System.Xml.XmlNode)
            Dim xBase As System.Xml.XmlNode

            xBase = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Nome", "")
            xBase.InnerText = Nome
            parent.AppendChild(xBase)

            xBase = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Numero", "")
            xBase.InnerText = Numero.ToString
            parent.AppendChild(xBase)

            xBase = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Descrizione", "")
            xBase.InnerText = Descrizione
            parent.AppendChild(xBase)

            xBase = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Tipo", "")
            xBase.InnerText = Tipo.ToString()
            parent.AppendChild(xBase)

            xBase = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Presente", "")
            xBase.InnerText = Presente.ToString()
            parent.AppendChild(xBase)

            xBase = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Escluso", "")
            xBase.InnerText = Escluso.ToString()
            parent.AppendChild(xBase)

            xBase = parent.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Versione", "")
            xBase.InnerText = Versione.ToString()
            parent.AppendChild(xBase)
        End Sub

        ''' <summary>
        ''' Matches by element name alone against CLASS_XML_TAG; node must not be Nothing, or
        ''' reading its Name throws.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
            If node.Name = CLASS_XML_TAG Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Picks each child by element name and ignores names it does not know, so order does not
        ''' matter and a missing element leaves its field unchanged. A conversion error, such as
        ''' Numero "abc" or Tipo "300" (beyond the Byte range), ends the loop and returns False, and
        ''' fields already read stay applied. LogStr ends up holding the last element name or the
        ''' error message.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
            Dim LogStr As String = String.Empty
            Dim Success As Boolean = False
            Try
                Dim xCfg As System.Xml.XmlNode
                For Each xCfg In root.ChildNodes
                    LogStr = xCfg.Name
                    Select Case xCfg.Name
                        Case "IDChar"
                            IDChar = xCfg.InnerText
                        Case "Nome"
                            Nome = xCfg.InnerText
                        Case "Numero"
                            ' The Int32 is narrowed to Short implicitly under Option Strict Off; a
                            ' value outside -32768..32767 throws and is caught below.
                            Numero = Convert.ToInt32(xCfg.InnerText)
                        Case "Descrizione"
                            Descrizione = xCfg.InnerText
                        Case "Tipo"
                            Tipo = Convert.ToByte(xCfg.InnerText)
                        Case "Presente"
                            Presente = Convert.ToBoolean(xCfg.InnerText)
                        Case "Escluso"
                            Escluso = Convert.ToBoolean(xCfg.InnerText)
                    End Select
                Next
                Success = True
            Catch ex As Exception
                LogStr = ex.Message
            End Try
            Return Success
        End Function
    End Structure

    ''' <summary>
    ''' When Nothing, Salva creates a fresh XML element; when set, Salva writes the base fields into
    ''' this existing node instead.
    ''' </summary>
    Public xmlBaseNode As System.Xml.XmlNode
    Protected mParent As CCentrale
    Private bHasBeenRead As Boolean
    ''' <summary>
    ''' False unless a derived class changes it; CreaDBReport copies it into the InternalModule
    ''' column.
    ''' </summary>
    Protected bInternalModule As Boolean

    Public Overridable Function GetDafaultModuleName() As String
        GetDafaultModuleName = "MOD-AUX"
    End Function

    Public Overridable ReadOnly Property IDChar() As String
        Get
            IDChar = mModPro.IDChar
        End Get
    End Property
    Public Overridable Property HasBeenRead() As Boolean
        Get
            HasBeenRead = bHasBeenRead
        End Get
        Set(ByVal Value As Boolean)
            bHasBeenRead = Value
        End Set
    End Property
    Public Property Serial() As Byte()
        Get
            ' Returns the internal array itself, so a caller writing into it changes this module
            ' directly.
            Serial = mModPro.Serial
        End Get
        Set(ByVal Value As Byte())
            ' Copies four bytes into the existing array rather than replacing it. Value needs at
            ' least four elements, or the indexing throws.
            mModPro.Serial(0) = Value(0)
            mModPro.Serial(1) = Value(1)
            mModPro.Serial(2) = Value(2)
            mModPro.Serial(3) = Value(3)
        End Set
    End Property
    Public ReadOnly Property SerialString() As String
        Get
            Dim i As Integer
            Dim str As String = ""
            ' Walks bytes 3 down to 0 and writes two uppercase hex digits for each: Serial {&H01,
            ' &H02, &H0A, &HFF} gives "FF0A0201".
            For i = 3 To 0 Step -1
                str = str & mModPro.Serial(i).ToString("X2")
            Next i

            Return str
        End Get
    End Property
    Public Overridable Property Numero() As Byte
        Get
            Numero = mModPro.Numero
            ' Reading Numero also rebuilds strSezione, the INI section used by Esporta and
            ' Importa, from a localized label plus the number.
            strSezione = GetLocaleString(IDLingua, ("str" & 1767)) & " " & mModPro.Numero
        End Get
        Set(ByVal Value As Byte)
            ' Tracking fires only for a real change while the parent is editable: this module is
            ' marked ToBeSent and the parent's CRC position 37 is flagged. The value is stored
            ' either way, and the Byte property limits it to 0..255.
            If mModPro.Numero <> Value Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mModPro.ToBeSent = True
                        mParent.AzzeraCRC(37)
                    End If
                End If
            End If
            mModPro.Numero = Value
            strSezione = GetLocaleString(IDLingua, ("str" & 1767)) & " " & mModPro.Numero
        End Set
    End Property
    Public Property Presente() As Boolean
        Get
            Presente = mModPro.Presente
        End Get
        Set(ByVal Value As Boolean)
            ' A change marks module block 10 on the parent and flags parent CRC position 35;
            ' Escluso uses the same slot. Unlike Numero, this setter does not set this module's
            ' own ToBeSent.
            If mModPro.Presente <> Value Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Modules(10) = True
                        mParent.AzzeraCRC(35)
                    End If
                End If
            End If
            mModPro.Presente = Value
        End Set
    End Property
    Public Property Escluso() As Boolean
        Get
            Escluso = mModPro.Escluso
        End Get
        Set(ByVal Value As Boolean)
            If (mModPro.Escluso <> Value) Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Modules(10) = True
                        mParent.AzzeraCRC(35)
                    End If
                End If
            End If
            mModPro.Escluso = Value
        End Set
    End Property
    Public Function IsCombinatore() As Boolean
        Select Case (mModPro.Tipo)
            ' These three types count as combinatore; every other Tipo, including the default 255,
            ' gives False unless it is one of them.
            Case MPEType.CT_BUS, MPEType.CT_BUS_GSM, MPEType.CT_BUS_GSM_ONLY
                IsCombinatore = True
            Case Else
                IsCombinatore = False
        End Select
    End Function
    Public Property Descrizione() As String
        Get
            Descrizione = Trim(mModPro.Descrizione)
        End Get
        Set(ByVal Value As String)
            mModPro.Descrizione = Value
        End Set
    End Property
    Public Property Nome() As String
        Get
            Nome = Trim(mModPro.Nome)
        End Get
        Set(ByVal Value As String)
            ' Compares trimmed values, so "Mod1 " against "Mod1" is not a change, yet the
            ' untrimmed Value is still stored. A real change marks name block 17 and parent CRC
            ' position 47.
            If StrComp(Trim(mModPro.Nome), Trim(Value)) <> 0 Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Nomi(17) = True
                        mParent.AzzeraCRC(47)
                    End If
                End If
            End If
            mModPro.Nome = Value
        End Set
    End Property
    Public Property Tipo() As Byte
        Get
            Tipo = mModPro.Tipo
        End Get
        Set(ByVal Value As Byte)
            ' A Tipo change marks ToBeSent even with no parent or with editing off, and flags no
            ' CRC position.
            If mModPro.Tipo <> Value Then
                mModPro.ToBeSent = True
            End If
            mModPro.Tipo = Value
        End Set
    End Property
    Public Property Versione() As Byte
        Get
            Versione = mModPro.Versione
        End Get
        Set(ByVal Value As Byte)
            mModPro.Versione = Value
        End Set
    End Property
    Public Overridable Property ToBeSent() As Boolean
        Get
            ToBeSent = mModPro.ToBeSent
        End Get
        Set(ByVal Value As Boolean)
            mModPro.ToBeSent = Value
        End Set
    End Property

    Public Overridable ReadOnly Property GetPanel() As CCentrale
        Get
            GetPanel = mParent
        End Get
    End Property

    ''' <summary>
    ''' All property values live here; the binary record exists only briefly inside Salva and
    ''' Carica.
    ''' </summary>
    Protected mModPro As rkModProVO ' record principale
    Private strSezione As String

    Private bEditEnabled As Boolean
    ''' <summary>
    ''' 106 bits, one per pos / 2 index. AzzeraCRC sets them and IsCRCModificato reads them.
    ''' </summary>
    Private mCRCModificato As BitVar

    ''' <summary>
    ''' Setup for the first constructor. A wrong record size only shows a message box and setup goes
    ''' on. The defaults are IDChar "W", Tipo 255, Numero 0, editing off and a zeroed four-byte
    ''' serial. strSezione stays unset until Numero is used.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim r As rkModPro
        If Len(r) <> 215 Then
            Call MessageBox.Show(Me.ToString & " record size invalid " & Len(r))
        End If
        bHasBeenRead = False
        bInternalModule = False
        mParent = parent
        mModPro.Nome = ""
        mModPro.Descrizione = ""
        mModPro.IDChar = "W"
        mModPro.Tipo = 255
        mModPro.Versione = 0
        mModPro.Presente = False
        mModPro.Escluso = False
        mModPro.ToBeSent = False
        bEditEnabled = False
        mCRCModificato = New BitVar(106) ' Numero massimo di parametri nel CRC
        xmlBaseNode = Nothing
        ReDim mModPro.Serial(3)
    End Sub
    Public Sub New(ByVal parent As CCentrale)

        Call Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Takes values through m's properties, so Nome and Descrizione arrive trimmed and Numero
    ''' passes through the Byte property. The serial array is the same instance as m's, so in-place
    ''' Serial writes on either module show in both. xmlBaseNode, bInternalModule and strSezione are
    ''' not copied here.
    ''' </summary>
    Public Sub New(ByVal m As CModuloEsterno, ByVal parent As CCentrale)

        mParent = parent
        Dim r As rkModPro
        mModPro.Nome = m.Nome
        mModPro.Descrizione = m.Descrizione
        mModPro.IDChar = m.IDChar
        mModPro.Tipo = m.Tipo
        mModPro.Versione = m.Versione
        mModPro.ToBeSent = m.ToBeSent
        mModPro.Numero = m.Numero
        mModPro.Presente = m.Presente
        mModPro.Escluso = m.Escluso
        bEditEnabled = m.bEditEnabled
        mCRCModificato = m.mCRCModificato
        mModPro.Serial = m.Serial
        bHasBeenRead = m.bHasBeenRead
    End Sub
    ''' <summary>
    ''' Writes the record at record number pos of an open random-access file, then the XML form, and
    ''' returns the record length, 215.
    ''' </summary>
    Public Overridable Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim rM As rkModPro

        rM.init(mModPro)
        FilePut(FileNr, rM, pos)

        If (xmlBaseNode Is Nothing) Then
            mModPro.SaveXml(xmlParentNode)
        Else
            mModPro.SaveBaseXml(xmlParentNode, xmlBaseNode)
        End If

        Salva = Len(rM)
    End Function

    ''' <summary>
    ''' Reads record RkNr and rebuilds mModPro from it, which also resets CodiceCRC to zeros; change
    ''' flags and HasBeenRead are left as they were.
    ''' </summary>
    Public Overridable Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rM As rkModPro

        FileGet(FileNr, rM, RkNr)
        mModPro.init(rM)

        Carica = Len(rM)
    End Function

    Public Overridable Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        Dim nodMod As System.Windows.Forms.TreeNode
        Dim k As String
        Dim nome As String

        ' An absent module adds no node. Numero 3 gives key "W03", and while 3 is below NMAX_MPE
        ' the label is "W03: " plus the trimmed name. Image 36 matches ImgIndex.
        If mModPro.Presente = False Then
        Else
            k = "W" & mModPro.Numero.ToString("00")
            nome = Trim(mModPro.Nome)
            ' il nome visualizzato nell'Albero contiene il numero del modulo
            ' solo nel caso sia un combinatore
            If mModPro.Numero < NMAX_MPE Then
                nome = "W" & mModPro.Numero.ToString("00") & ": " & nome
            End If
            nodMod = Radice.Nodes.Add(k, nome, 36)
        End If
    End Sub
    Public Overridable ReadOnly Property ImgIndex() As Integer
        Get
            Return 36
        End Get
    End Property
    Public Overridable Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)

        ' The selection is cleared first when it is the module's own node, and that node is
        ' removed only if the module is present.
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If

        If mModPro.Presente = True Then
            Radice.Remove()
        End If
    End Sub
    Public Overridable Sub Esporta(ByRef NomeProFile As String)
        ' Each value goes under strSezione with a localized key, so the file matches only the same
        ' language on Importa. The key suffixes " : " and " :" must stay identical to Importa's.
        ' Booleans are written as their text.
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, ("str" & 1067)), mModPro.Numero, NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, ("str" & 1069)), mModPro.Presente, NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, ("str" & 1772)), Trim(mModPro.Nome), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, ("str" & 5607)), Trim(mModPro.Descrizione), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, ("str" & 1241)) & " : ", Trim(mModPro.Escluso), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, ("str" & 1384)) & " :", mModPro.Tipo, NomeProFile)
    End Sub
    Public Overridable Sub Importa(ByRef NomeProFile As String)
        Dim str As New FixedLengthString(5)
        ' GetPrivateProfileInt returns the given default when the key is absent: 1 for Numero here
        ' and 0 for Tipo below.
        mModPro.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, ("str" & 1067)), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, ("str" & 1069)), "", str.Value, Len(str.Value) + 1, NomeProFile)
        ' The five-character buffer is compared with Falso.Value; an equal text means False and
        ' any other text means True.
        mModPro.Presente = IIf(str.Value = Falso.Value, False, True)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, ("str" & 1772)), "", mModPro.Nome, Len(mModPro.Nome) + 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, ("str" & 5607)), "", mModPro.Descrizione, Len(mModPro.Descrizione), NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, ("str" & 1241)) & " : ", "", str.Value, Len(str.Value) + 1, NomeProFile)
        mModPro.Escluso = IIf(str.Value = Falso.Value, False, True)
        mModPro.Tipo = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, ("str" & 1384)) & " :", 0, NomeProFile)
    End Sub
    ''' <summary>
    ''' Makes Numero the table's key, then overwrites the row with this module's number if there is
    ''' one and otherwise adds a new row. The table is saved through UpdateData.
    ''' </summary>
    Public Overridable Sub CreaDBReport()
        Dim NewRow As Boolean = False
        Dim Row As DataRow
        With rkModAux.Table
            'cerca la key "Numero" nella tabella
            .PrimaryKey = New DataColumn() {.Columns("Numero")}
            If .Rows.Count = 0 Then
                'aggiunge una nuova riga nella tabella
                Row = .NewRow
                NewRow = True
            Else
                'se la key c'è... modifica
                Row = .Rows.Find(mModPro.Numero)
                If Row Is Nothing Then
                    Row = .NewRow
                    NewRow = True
                End If
            End If
            Row("IDChar") = IDChar
            Row("Numero") = mModPro.Numero
            Row("Nome") = Trim(mModPro.Nome)
            Row("Descrizione") = Trim(mModPro.Descrizione)
            ' Only the listed MPEType values set a Tipo label; any other value leaves that column
            ' as it was, while IDTipo always gets the raw number.
            Select Case mModPro.Tipo
                Case MPEType.CT_BUS
                    Row("Tipo") = GetLocaleString(IDLingua, ("str" & 1769))
                Case MPEType.CT_BUS_GSM
                    Row("Tipo") = GetLocaleString(IDLingua, ("str" & 1770))
                Case MPEType.CT_BUS_GSM_ONLY
                    Row("Tipo") = GetLocaleString(IDLingua, ("str" & 1981))
                Case MPEType.MOD_LAN
                    Row("Tipo") = GetLocaleString(IDLingua, ("str" & 9020))
                Case MPEType.MOD_WL
                    Row("Tipo") = GetLocaleString(IDLingua, ("str" & 9122))
                Case MPEType.Unknown
                    Row("Tipo") = GetLocaleString(IDLingua, ("str" & 9021))
            End Select
            Row("IDTipo") = CStr(mModPro.Tipo)
            Row("Escluso") = mModPro.Escluso
            Row("Presente") = mModPro.Presente

            Row("IdCentrale") = "Y"
            Row("Versione") = VersioneString()
            Row("SN") = SerialString
            Row("InternalModule") = bInternalModule
            If NewRow Then
                .Rows.Add(Row)
            End If
            rkModAux.UpdateData()
        End With
    End Sub

    Public Overridable Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
        Return mModPro.LoadFromXml(root)
    End Function

    Public Shared Function IsValidNode(ByVal root As System.Xml.XmlNode) As Boolean
        Return rkModProVO.IsValidNode(root)
    End Function

    ''' <summary>
    ''' Base version gives an empty description for any event.
    ''' </summary>
    Public Overridable Function StringaEvento(ByVal Evento As frmEventi.MEM_EV_Struct) As String
        StringaEvento = ""
    End Function

    ' Tratta il flag di modifica di tutti i parametri al fine di
    ' effettuare la stampa degli stessi prima della scrittura
    ' nella centrale.
    Public Property EditEnabled() As Boolean
        Get
            Return bEditEnabled
        End Get
        Set(ByVal Value As Boolean)
            bEditEnabled = Value
        End Set
    End Property

    ''' <summary>
    ''' Records a change only while this module's own EditEnabled is on; the property setters check
    ''' the parent's flag instead. pos / 2 is a floating-point division. If SetBit takes an integer
    ''' index, halves round to even: 34 maps to bit 17, and 35, 36 and 37 all map to bit 18.
    ''' </summary>
    Public Sub AzzeraCRC(ByVal pos As Integer)
        If bEditEnabled Then
            mCRCModificato.SetBit(pos / 2)
        End If
    End Sub

    Public Function IsCRCModificato(ByVal pos As Integer) As Boolean
        ' Same pos / 2 mapping as AzzeraCRC, but it reads the bit whether or not editing is on.
        If mCRCModificato.IsBitSet(pos / 2) Then Return True
        Return False
    End Function

    Public Function IsDifferentOrModified(ByRef crc() As Byte, ByVal offset As Integer) As Boolean
        ' True when the CRC bytes at offset differ from CodiceCRC or the position was flagged; Or
        ' evaluates both checks every time.
        If Not IsSameCRC(crc, CodiceCRC, offset) Or IsCRCModificato(offset) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub ClearCRCModificato()
        ' Clears every flag, so IsDifferentOrModified then depends only on the CRC comparison.
        mCRCModificato.clear()
    End Sub

    Public Overridable Function VersioneString() As String
        ' The high nibble is the major number and the low nibble the minor: Versione &H23 (35)
        ' gives "2.3" and 255 gives "15.15".
        VersioneString = (mModPro.Versione >> 4).ToString & "." & (mModPro.Versione And 15).ToString
    End Function

    Public Overridable Function CheckSetup() As Costanti.Check
        ' Base version reports OK without checking anything.
        CheckSetup = Costanti.Check.OK
    End Function

End Class
