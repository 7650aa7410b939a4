' Holds one programmed action of a panel in a private rkAzioneVO and moves it between several
' forms: a packed 215-byte binary record (rkAzione) written and read with FilePut and FileGet, an
' AZIONE XML element, a section of an INI-style profile file, a tree view node and a row of the
' report table. The property setters are the editing path: when a value really changes they set
' ToBeSend and ask the parent CCentrale to clear the CRC for the action's area. Carica, Importa,
' LoadFromXml and CreaDBReport write mAzione directly and touch neither. The profile section name
' strSezione is computed only by the Numero and Area accessors, so one of them must run before
' Esporta or Importa.
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' One action belonging to a CCentrale; the parent is passed to the constructor and is needed by
''' the Nome setter, AzzeraCRCAzione and CreaDBReport.
''' </summary>
Friend Class CAzione

    ''' <summary>
    ''' XML parent element that Salva hands to SaveXml; it is set only through the XNode property,
    ''' and while it is Nothing Salva writes the binary record but no XML.
    ''' </summary>
    Private xmlParentNode As Xml.XmlNode
    ''' <summary>
    ''' Owning panel: supplies the model family, the edit-enabled flag, the CRC and name-block
    ''' flags, and the user and output collections that CreaDBReport looks up.
    ''' </summary>
    Dim mParent As CCentrale
    ''' <summary>
    ''' Profile section name for Esporta and Importa, rebuilt by the Numero and Area getters and
    ''' setters as a localized label, a space and the overall action number (Area - 1) * NMAX_AZIONI
    ''' + Numero; area 1, number 5 gives 5 whatever NMAX_AZIONI is.
    ''' </summary>
    Private strSezione As String
    '''''''''''''''''''''''''
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
    Private Structure rkAzione
        ''' <summary>
        ''' Byte layout of one action in the binary file; Pack 1 and the fixed arrays keep the
        ''' fields back to back, and the sizes add up to 215: IDChar 1, Numero 2, Nome 16, Area 2,
        ''' Definita 2, three bytes, two years of 2, seven bytes, ToBeSend 2 and Void 176.
        ''' </summary>
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim IDChar() As Byte     '1  C
        Dim Numero As Short     '2  Short
        <VBFixedArray(15), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=16)> Dim Nome() As Byte      '16 C
        Dim Area As Short    '2  Short
        ''' <summary>
        ''' Booleans take 2 bytes in the record; they go through BooleanToUint16 when saving and
        ''' UInt16ToBoolean when loading.
        ''' </summary>
        Dim Definita As Short   '2  Boolean
        Dim Tipo As Byte           '1  Byte
        Dim TipoProg As Byte        '1  Byte
        Dim Settimana As Byte  '1  Byte 
        Dim AnnoInizio As Short 'SHORT 2
        Dim AnnoFine As Short 'SHORT 2
        Dim MeseInizio As Byte   '1  Byte
        Dim MeseFine As Byte    '1  Byte
        Dim GiornoInizio As Byte   '1  bYTE
        Dim GiornoFine As Byte   '1  bYTE
        Dim OraAzione As Byte 'BYTE
        Dim MinAzione As Byte   '1  bYTE
        Dim ParAzione As Byte  '1  Byte
        Dim ToBeSend As Short    '2  Boolean
        ''' <summary>
        ''' Padding that brings the record to 215 bytes; init never assigns it.
        ''' </summary>
        <VBFixedArray(175), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeConst:=176)> Dim Void() As Byte  'C0-1-2-C

        ''' <summary>
        ''' Copies the working values into record form, turning strings into byte arrays and
        ''' booleans into Short; Salva calls it just before FilePut.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkAzioneVO)
            IDChar = StringToBytesArray(valueObject.IDChar) 'C
            Nome = StringToBytesArray(valueObject.Nome) 'C
            ToBeSend = BooleanToUint16(valueObject.ToBeSend)
            Definita = BooleanToUint16(valueObject.Definita)
            Numero = valueObject.Numero
            Area = valueObject.Area
            Tipo = valueObject.Tipo
            TipoProg = valueObject.TipoProg
            Settimana = valueObject.Settimana
            AnnoInizio = valueObject.AnnoInizio
            AnnoFine = valueObject.AnnoFine
            MeseInizio = valueObject.MeseInizio
            MeseFine = valueObject.MeseFine
            GiornoInizio = valueObject.GiornoInizio
            GiornoFine = valueObject.GiornoFine
            OraAzione = valueObject.OraAzione
            MinAzione = valueObject.MinAzione
            ParAzione = valueObject.ParAzione
        End Sub
    End Structure

    ''' <summary>
    ''' In-memory working form of an action, with .NET strings and booleans, that every property,
    ''' export and report step reads and writes.
    ''' </summary>
    Private Structure rkAzioneVO
        Dim IDChar As String   '1  C
        Dim Numero As Short     '2  Short
        Dim Nome As String     '16 C
        Dim Area As Short    '2  Short
        Dim Definita As Boolean   '2  Boolean
        Dim Tipo As Byte           '1  Byte
        Dim TipoProg As Byte        '1  Byte
        Dim Settimana As Byte  '1  Byte 
        Dim AnnoInizio As Short 'SHORT 2
        Dim AnnoFine As Short 'SHORT 2
        Dim MeseInizio As Byte   '1  Byte
        Dim MeseFine As Byte    '1  Byte
        Dim GiornoInizio As Byte   '1  bYTE
        Dim GiornoFine As Byte   '1  bYTE
        Dim OraAzione As Byte 'BYTE
        Dim MinAzione As Byte   '1  bYTE
        Dim ParAzione As Byte  '1  Byte
        Dim ToBeSend As Boolean    '2  Boolean

        ''' <summary>
        ''' Reverse of rkAzione.init; Carica calls it right after FileGet, so ToBeSend and Definita
        ''' come back exactly as they were stored.
        ''' </summary>
        Public Sub init(ByVal [record] As rkAzione)
            IDChar = BytesArrayToString([record].IDChar)
            Nome = BytesArrayToString([record].Nome)
            ToBeSend = UInt16ToBoolean([record].ToBeSend)
            Definita = UInt16ToBoolean([record].Definita)
            Area = [record].Area
            Numero = [record].Numero
            Tipo = [record].Tipo
            TipoProg = [record].TipoProg
            Settimana = [record].Settimana
            AnnoInizio = [record].AnnoInizio
            AnnoFine = [record].AnnoFine
            MeseInizio = [record].MeseInizio
            MeseFine = [record].MeseFine
            GiornoInizio = [record].GiornoInizio
            GiornoFine = [record].GiornoFine
            OraAzione = [record].OraAzione
            MinAzione = [record].MinAzione
            ParAzione = [record].ParAzione
        End Sub

        ''' <summary>
        ''' Appends an AZIONE element with one child element per field, each holding the field's
        ''' ToString text, so booleans appear as True or False; ToBeSend is not written. A Nothing
        ''' parent leaves the XML untouched.
        ''' </summary>
        Public Sub SaveXml(ByVal xarea As Xml.XmlNode)

            If (xarea Is Nothing) Then Return

            Dim xe As Xml.XmlNode
            Dim xc As Xml.XmlNode

            xe = xarea.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AZIONE", "")
            xarea.AppendChild(xe)
            ' 
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            xc.InnerText = IDChar.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            xc.InnerText = Nome.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Definita", "")
            xc.InnerText = Definita.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Area", "")
            xc.InnerText = Area.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            xc.InnerText = Numero.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Tipo", "")
            xc.InnerText = Tipo.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TipoProg", "")
            xc.InnerText = TipoProg.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Settimana", "")
            xc.InnerText = Settimana.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AnnoInizio", "")
            xc.InnerText = AnnoInizio.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AnnoFine", "")
            xc.InnerText = AnnoFine.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MeseInizio", "")
            xc.InnerText = MeseInizio.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MeseFine", "")
            xc.InnerText = MeseFine.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "GiornoInizio", "")
            xc.InnerText = GiornoInizio.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "GiornoFine", "")
            xc.InnerText = GiornoFine.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "OraAzione", "")
            xc.InnerText = OraAzione.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MinAzione", "")
            xc.InnerText = MinAzione.ToString
            xe.AppendChild(xc)
            '
            xc = xe.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "ParAzione", "")
            xc.InnerText = ParAzione.ToString
            xe.AppendChild(xc)
        End Sub

        ''' <summary>
        ''' Matches the element name that SaveXml creates, so callers can pick out AZIONE nodes
        ''' before passing them to LoadFromXml.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            If node.Name = "AZIONE" Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Reads the child elements of an AZIONE node by name, in any order; unknown names are
        ''' ignored and fields whose element is absent keep their previous value.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim NodeName As String = String.Empty
            Dim result As Boolean = False
            Try
                For Each NODE As Xml.XmlNode In root.ChildNodes
                    NodeName = NODE.Name
                    Select Case NODE.Name
                        ' Values go straight into the fields, so ToBeSend and the CRC are left as
                        ' they were.
                        Case "IDChar" : IDChar = NODE.InnerText
                        Case "Numero" : Numero = Convert.ToInt32(NODE.InnerText)
                        Case "Nome" : Nome = NODE.InnerText
                        ' Convert.ToBoolean accepts the True or False text that SaveXml wrote.
                        Case "Definita" : Definita = Convert.ToBoolean(NODE.InnerText)
                        Case "Area" : Area = Convert.ToInt16(NODE.InnerText)
                        Case "Numero" : Numero = Convert.ToInt16(NODE.InnerText)
                        Case "Tipo" : Tipo = Convert.ToByte(NODE.InnerText)
                        Case "TipoProg" : TipoProg = Convert.ToByte(NODE.InnerText)
                        Case "Settimana" : Settimana = Convert.ToByte(NODE.InnerText)
                        Case "AnnoInizio" : AnnoInizio = Convert.ToInt16(NODE.InnerText)
                        Case "AnnoFine" : AnnoFine = Convert.ToInt16(NODE.InnerText)
                        Case "MeseInizio" : MeseInizio = Convert.ToByte(NODE.InnerText)
                        Case "MeseFine" : MeseFine = Convert.ToByte(NODE.InnerText)
                        Case "GiornoInizio" : GiornoInizio = Convert.ToByte(NODE.InnerText)
                        Case "GiornoFine" : GiornoFine = Convert.ToByte(NODE.InnerText)
                        Case "OraAzione" : OraAzione = Convert.ToByte(NODE.InnerText)
                        Case "MinAzione" : MinAzione = Convert.ToByte(NODE.InnerText)
                        Case "ParAzione" : ParAzione = Convert.ToByte(NODE.InnerText)
                    End Select
                Next
                result = True
            Catch ex As Exception
                NodeName = ex.Message
            End Try
            Return result
        End Function
    End Structure


    ''' <summary>
    ''' Current values of this action, written by the setters, Carica, Importa, LoadFromXml and
    ''' CreaDBReport.
    ''' </summary>
    Private mAzione As rkAzioneVO
    '''''''''''''''''''''''''''
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        ' Len of a rkAzione gives its stored size; any value other than 215 means the structure no
        ' longer matches the file record, which only raises a message box while construction goes
        ' on.
        Dim testSize As New rkAzione()

        If Len(testSize) <> 215 Then MessageBox.Show(Me.ToString & " record size invalid " & Len(testSize))

        mParent = parent
        mAzione.Nome = ""
        mAzione.IDChar = "Z"
        mAzione.Area = 0
        ' Start and end dates both default to today; type, schedule, time and number fields stay
        ' zero.
        mAzione.GiornoInizio = Now.Day
        mAzione.MeseInizio = Now.Month
        mAzione.AnnoInizio = Now.Year
        mAzione.GiornoFine = Now.Day
        mAzione.MeseFine = Now.Month
        mAzione.AnnoFine = Now.Year
        mAzione.Definita = False
        ' Goes through the ToBeSend property, which only stores the flag and clears no CRC.
        ToBeSend = False

    End Sub

#Region "XML"
    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Only stores the node; Salva later passes it to SaveXml as the parent of the AZIONE element.
    ''' </summary>
    Property XNode() As Xml.XmlNode
        Get
            XNode = xmlParentNode
        End Get
        Set(ByVal Value As Xml.XmlNode)
            xmlParentNode = Value
        End Set
    End Property

#End Region

#Region "Proprieta'"
    ReadOnly Property IDChar() As String
        Get
            IDChar = mAzione.IDChar
        End Get
    End Property

    Property Nome() As String
        Get
            ' Trim hides leading and trailing spaces on read, while mAzione keeps the name as it
            ' was set.
            Nome = Trim(mAzione.Nome)
        End Get
        Set(ByVal Value As String)
            ' Only DEFENDER panels track name changes: a name that differs after trimming marks name
            ' block 18 to be sent and clears CRC 47. Other families just store the new name.
            If PanelFamily.DEFENDER = GetFamigliaCentrale(mParent.ModelloCentrale) Then
                If StrComp(Trim$(mAzione.Nome), Trim$(Value)) Then
                    If Not (mParent Is Nothing) Then
                        If mParent.EditEnabled Then
                            mParent.ToBeSent_Nomi(18) = True
                            mParent.AzzeraCRC(47)
                        End If
                    End If
                End If
            End If
            mAzione.Nome = Value
        End Set
    End Property

    ''' <summary>
    ''' The CE64 CRC index depends on the area: area 1 clears 35, area 2 clears 37, area 3 clears 39.
    ''' DEFENDER always clears 41. Nothing is cleared while editing is disabled or without a parent.
    ''' </summary>
    Private Sub AzzeraCRCAzione(ByVal Area As Integer)
        If Not (mParent Is Nothing) Then
            If mParent.EditEnabled Then
                Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                    Case PanelFamily.CE64
                        ' Integer arithmetic on the area gives the CRC index, two apart per area.
                        mParent.AzzeraCRC(35 + ((Area - 1) * 2))

                    Case PanelFamily.DEFENDER
                        mParent.AzzeraCRC(41)
                End Select
            End If
        End If
    End Sub


    Property Numero() As Short
        Get
            Numero = mAzione.Numero
            ' Reading Numero also refreshes strSezione, so a getter call is enough to prepare
            ' Esporta or Importa.
            strSezione = [GetLocaleString](IDLingua, "str1343") & " " & CStr((mAzione.Area - 1) * NMAX_AZIONI + mAzione.Numero)
        End Get
        Set(ByVal Value As Short)
            ' Numbers are compared as text; StrComp returns non-zero, read here as True, only when
            ' they differ, so assigning the same number marks nothing.
            If StrComp(Trim$(CStr(mAzione.Numero)), Trim$(CStr(Value)), CompareMethod.Binary) Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.Numero = Value
            strSezione = [GetLocaleString](IDLingua, "str1343") & " " & CStr((mAzione.Area - 1) * NMAX_AZIONI + mAzione.Numero)
        End Set
    End Property
    Property Definita() As Boolean
        Get
            Definita = mAzione.Definita
        End Get
        Set(ByVal Value As Boolean)
            ' Same pattern as the setters that follow: only a real change sets ToBeSend and clears
            ' the area's CRC, and the value is stored either way.
            If mAzione.Definita <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.Definita = Value
        End Set
    End Property
    Property Area() As Short
        Get
            Area = mAzione.Area
            strSezione = [GetLocaleString](IDLingua, "str1343") & " " & CStr((mAzione.Area - 1) * NMAX_AZIONI + mAzione.Numero)
        End Get
        Set(ByVal Value As Short)
            If mAzione.Area <> Value Then
                mAzione.ToBeSend = True
                ' The CRC cleared belongs to the old area, because mAzione.Area is still unchanged
                ' here; on a CE64 panel moving from area 1 to area 2 clears 35, not 37.
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.Area = Value
            ' Rebuilt after the new area is stored, so the section name reflects the new overall
            ' number.
            strSezione = [GetLocaleString](IDLingua, "str1343") & " " & CStr((mAzione.Area - 1) * NMAX_AZIONI + mAzione.Numero)
        End Set
    End Property
    Property Tipo() As Byte
        Get
            Tipo = mAzione.Tipo
        End Get
        Set(ByVal Value As Byte)
            If mAzione.Tipo <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.Tipo = Value
        End Set
    End Property

    Property TipoProg() As Byte
        Get
            TipoProg = mAzione.TipoProg
        End Get
        Set(ByVal Value As Byte)
            If mAzione.TipoProg <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.TipoProg = Value
        End Set
    End Property
    Property Settimana() As Byte
        Get
            Settimana = mAzione.Settimana
        End Get
        Set(ByVal Value As Byte)
            If mAzione.Settimana <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.Settimana = Value
        End Set
    End Property


    Property AnnoInizio() As Short
        Get
            AnnoInizio = mAzione.AnnoInizio
        End Get
        Set(ByVal Value As Short)
            If mAzione.AnnoInizio <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.AnnoInizio = Value
        End Set
    End Property
    Property AnnoFine() As Short
        Get
            AnnoFine = mAzione.AnnoFine
        End Get
        Set(ByVal Value As Short)
            If mAzione.AnnoFine <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.AnnoFine = Value
        End Set
    End Property
    Property MeseInizio() As Byte
        Get
            MeseInizio = mAzione.MeseInizio
        End Get
        Set(ByVal Value As Byte)
            If mAzione.MeseInizio <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.MeseInizio = Value
        End Set
    End Property
    Property MeseFine() As Byte
        Get
            MeseFine = mAzione.MeseFine
        End Get
        Set(ByVal Value As Byte)
            If mAzione.MeseFine <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.MeseFine = Value
        End Set
    End Property
    Property GiornoInizio() As Byte
        Get
            GiornoInizio = mAzione.GiornoInizio
        End Get
        Set(ByVal Value As Byte)
            If mAzione.GiornoInizio <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.GiornoInizio = Value
        End Set
    End Property
    Property GiornoFine() As Byte
        Get
            GiornoFine = mAzione.GiornoFine
        End Get
        Set(ByVal Value As Byte)
            If mAzione.GiornoFine <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.GiornoFine = Value
        End Set
    End Property
    Property OraAzione() As Byte
        Get
            OraAzione = mAzione.OraAzione
        End Get
        Set(ByVal Value As Byte)
            If mAzione.OraAzione <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.OraAzione = Value
        End Set
    End Property

    Property MinAzione() As Byte
        Get
            MinAzione = mAzione.MinAzione
        End Get
        Set(ByVal Value As Byte)
            If mAzione.MinAzione <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.MinAzione = Value
        End Set
    End Property
    Property ParAzione() As Byte
        Get
            ParAzione = mAzione.ParAzione
        End Get
        Set(ByVal Value As Byte)
            If mAzione.ParAzione <> Value Then
                mAzione.ToBeSend = True
                AzzeraCRCAzione(mAzione.Area)
            End If
            mAzione.ParAzione = Value
        End Set
    End Property
    ''' <summary>
    ''' Plain flag with no side effects, so it can be reset after sending without touching any CRC.
    ''' </summary>
    Property ToBeSend() As Boolean
        Get
            ToBeSend = mAzione.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mAzione.ToBeSend = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Converts mAzione to the binary record, writes it at record position pos of the open file
    ''' FileNr, then mirrors it as XML under XNode, and returns the record length of 215 bytes.
    ''' </summary>
    Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer
        Dim mAzioneR As New rkAzione()

        mAzioneR.init(mAzione)

        FilePut(FileNr, mAzioneR, pos)
        mAzione.SaveXml(XNode)

        Salva = Len(mAzioneR)

    End Function

    ''' <summary>
    ''' Reads record RkNr of the open file FileNr into mAzione without the setters, so ToBeSend
    ''' keeps its stored value and no CRC is cleared; returns the record length of 215 bytes.
    ''' </summary>
    Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim mAzioneR As New rkAzione()
        FileGet(FileNr, mAzioneR, RkNr)
        mAzione.init(mAzioneR)
        Carica = Len(mAzioneR)
    End Function

    ''' <summary>
    ''' Adds a node only for the tree named trvwCentrale, only for a defined action, and only under
    ''' a root whose name starts with G, since only then is the key set. The key is IDChar, the area
    ''' as one digit and the number as two, so Z, area 1, number 3 gives Z103 and the label is Z103:
    ''' followed by the trimmed name; 23 is the image index.
    ''' </summary>
    Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        Dim NodeVoceAzione As String = Nothing
        Dim NodeVoceAzioneLabel As String = Nothing
        Dim NodeAzione As TreeNode
        Dim blndefinita As Boolean
        If tvwCorr.Name = "trvwCentrale" Then
            blndefinita = mAzione.Definita

            If Left$(Radice.Name, 1) = "G" Then
                NodeVoceAzione = mAzione.IDChar & VB6.Format(mAzione.Area, "0") & VB6.Format(mAzione.Numero, "00")
            End If
            NodeVoceAzioneLabel = mAzione.IDChar & VB6.Format(mAzione.Area, "0") & VB6.Format(mAzione.Numero, "00") & ": " & Trim(mAzione.Nome)

            If blndefinita = True And Not IsNothing(NodeVoceAzione) And Not IsNothing(NodeVoceAzioneLabel) Then
                NodeAzione = Radice.Nodes.Add(NodeVoceAzione, NodeVoceAzioneLabel, 23)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the selection first when the selected node has the same name as Radice, then removes
    ''' Radice itself, but only when the action is defined.
    ''' </summary>
    Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then tvwCorr.SelectedNode = Nothing
        If mAzione.Definita = True Then Radice.Remove()
    End Sub

    ''' <summary>
    ''' Writes each field as a key in section strSezione of profile NomeProFile; key names come from
    ''' GetLocaleString with IDLingua, so Importa finds them only when it resolves the same names.
    ''' The 00 format pads small numbers, so 7 becomes 07, while years keep all their digits;
    ''' Definita is written with CStr.
    ''' </summary>
    Sub Esporta(ByRef NomeProFile As String)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1067"), VB6.Format(mAzione.Numero, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1357"), Trim(mAzione.Nome), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1057"), CStr(mAzione.Definita), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1051"), VB6.Format(mAzione.Area, "00"), NomeProFile)

        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1358"), VB6.Format(mAzione.Tipo, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1359"), VB6.Format(mAzione.TipoProg, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1360"), VB6.Format(mAzione.Settimana, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1361"), VB6.Format(mAzione.AnnoInizio, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1362"), VB6.Format(mAzione.MeseInizio, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1363"), VB6.Format(mAzione.GiornoInizio, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1364"), VB6.Format(mAzione.AnnoFine, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1365"), VB6.Format(mAzione.MeseFine, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1366"), VB6.Format(mAzione.GiornoFine, "00"), NomeProFile)

        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1367"), VB6.Format(mAzione.OraAzione, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1368"), VB6.Format(mAzione.MinAzione, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, [GetLocaleString](IDLingua, "str1369"), VB6.Format(mAzione.ParAzione, "00"), NomeProFile)


    End Sub
    ''' <summary>
    ''' Reads the same keys back into mAzione without the setters; missing numeric keys give 1 for
    ''' Numero, Area and the start and end month and day, the current year for both years, and 0 for
    ''' type, schedule and time fields.
    ''' </summary>
    Sub Importa(ByRef NomeProFile As String)
        Dim strDefinita As New VB6.FixedLengthString(5)
        'Azione
        'Numero
        mAzione.Numero = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1067"), 1, NomeProFile)
        'Definita
        [GetPrivateProfileString](strSezione, [GetLocaleString](IDLingua, "str1057"), "", strDefinita.Value, Len(strDefinita.Value) + 1, NomeProFile)
        ' Definita becomes False only when the text read equals Falso.Value; any other text gives
        ' True.
        mAzione.Definita = IIf(strDefinita.Value = Falso.Value, False, True)
        'Nome
        [GetPrivateProfileString](strSezione, [GetLocaleString](IDLingua, "str1357"), "", mAzione.Nome, Len(mAzione.Nome) + 1, NomeProFile)
        'Area
        mAzione.Area = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1051"), 1, NomeProFile)
        'Tipo
        mAzione.Tipo = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1358"), 0, NomeProFile)
        'TipoProg
        mAzione.TipoProg = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1359"), 0, NomeProFile)
        'Settimana
        mAzione.Settimana = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1360"), 0, NomeProFile)
        'AnnoInizio
        mAzione.AnnoInizio = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1361"), Now.Year, NomeProFile)
        'MeseInizio
        mAzione.MeseInizio = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1362"), 1, NomeProFile)
        'GiornoInizio
        mAzione.GiornoInizio = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1363"), 1, NomeProFile)
        'AnnoFine
        mAzione.AnnoFine = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1364"), Now.Year, NomeProFile)
        'MeseFine
        mAzione.MeseFine = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1365"), 1, NomeProFile)
        'GiornoFine
        mAzione.GiornoFine = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1366"), 1, NomeProFile)
        'Ora
        mAzione.OraAzione = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1367"), 0, NomeProFile)
        'Min
        mAzione.MinAzione = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1368"), 0, NomeProFile)
        'Par
        mAzione.ParAzione = GetPrivateProfileInt(strSezione, [GetLocaleString](IDLingua, "str1369"), 0, NomeProFile)
    End Sub

    ''' <summary>
    ''' Puts the action into the report table rkAzioni keyed by IdAzione = Area * 100 + Numero, so
    ''' area 2, number 7 gives 207; an existing row is updated in place, otherwise a new row is
    ''' filled and then added, and UpdateData runs in both cases.
    ''' </summary>
    Public Sub CreaDBReport()

        Dim mUtente As CUtente = Nothing
        Dim mUscita As CUscita = Nothing
        Dim RecordLinea As Boolean = False

        Dim DbRow As DataRow
        With modADOReport.rkAzioni.Table

            ' The primary key must be set before Rows.Find can look up by IdAzione.
            .PrimaryKey = New DataColumn() {.Columns("IdAzione")}
            If .Rows.Count = 0 Then
                DbRow = .NewRow
                RecordLinea = True
            Else
                DbRow = .Rows.Find(mAzione.Area * 100 + mAzione.Numero)
                If DbRow Is Nothing Then
                    DbRow = .NewRow
                    RecordLinea = True
                End If
            End If

            DbRow.Item("IDChar") = "Z"
            DbRow.Item("IDAzione") = CInt(mAzione.Area * 100 + mAzione.Numero)
            DbRow.Item("Area") = mAzione.Area
            DbRow.Item("Numero") = mAzione.Numero
            DbRow.Item("Nome") = Trim(mAzione.Nome)
            DbRow.Item("Definita") = mAzione.Definita
            ' Starts empty and is filled only when the user or output named by ParAzione is found.
            DbRow.Item("ParAzione") = ""

            ' Tipo 0 has no parameter; 1 and 2 name a user, 3 and 4 an output; any other value
            ' leaves the Tipo column unset.
            Select Case mAzione.Tipo
                Case 0
                    DbRow.Item("Tipo") = [GetLocaleString](IDLingua, "str1249")
                Case 1

                    DbRow.Item("Tipo") = [GetLocaleString](IDLingua, "str1254")
                    If Not mParent Is Nothing Then
                        ' Users up to NMAX_UTENTI use XU plus two digits, so 5 gives XU05, and 0
                        ' looks nothing up; higher values use XM plus ParAzione - NMAX_UTENTI, so
                        ' NMAX_UTENTI + 3 gives XM3.
                        If mAzione.ParAzione <= NMAX_UTENTI Then
                            If mAzione.ParAzione > 0 Then
                                mUtente = mParent.Utenti("XU" & VB6.Format(mAzione.ParAzione, "00"))
                            End If
                        Else
                            mUtente = mParent.Utenti("XM" & VB6.Format(CShort(mAzione.ParAzione - NMAX_UTENTI), "0"))
                        End If
                    End If
                    If Not mUtente Is Nothing Then
                        DbRow.Item("ParAzione") = mUtente.Nome
                    End If

                Case 2
                    DbRow.Item("Tipo") = [GetLocaleString](IDLingua, "str1255")
                    If Not mParent Is Nothing Then
                        If mAzione.ParAzione <= NMAX_UTENTI Then
                            If mAzione.ParAzione > 0 Then
                                mUtente = mParent.Utenti("XU" & VB6.Format(mAzione.ParAzione, "00"))
                            End If
                        Else
                            mUtente = mParent.Utenti("XM" & VB6.Format(CShort(mAzione.ParAzione - NMAX_UTENTI), "0"))
                        End If
                    End If
                    If Not mUtente Is Nothing Then
                        DbRow.Item("ParAzione") = mUtente.Nome
                    End If
                Case 3
                    DbRow.Item("Tipo") = [GetLocaleString](IDLingua, "str1250")
                    If Not mParent Is Nothing Then
                        ' Output key is U plus two digits, so ParAzione 7 gives U07.
                        mUscita = mParent.Uscite("U" & VB6.Format(mAzione.ParAzione, "00"))
                    End If
                    If Not mUscita Is Nothing Then
                        DbRow.Item("ParAzione") = mUscita.Nome
                    End If
                Case 4
                    DbRow.Item("Tipo") = [GetLocaleString](IDLingua, "str1251")
                    If Not mParent Is Nothing Then
                        mUscita = mParent.Uscite("U" & VB6.Format(mAzione.ParAzione, "00"))
                    End If
                    If Not mUscita Is Nothing Then
                        DbRow.Item("ParAzione") = mUscita.Nome
                    End If
            End Select

            ' Families other than CE64 and DEFENDER leave the day, date and time columns unset.
            Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                Case PanelFamily.CE64
                    ' TipoProg 0 is reported as weekly with day marks; any other value as daily
                    ' with all day columns empty.
                    If mAzione.TipoProg = 0 Then
                        DbRow.Item("Settimanale") = "x"
                        DbRow.Item("Giornaliero") = ""
                        Dim j As Short
                        For j = 0 To 7
                            Select Case j
                                Case 0
                                    ' Bit j of Settimana marks one day, bit 0 Monday through bit 6
                                    ' Sunday and bit 7 holidays; Settimana 5 sets bits 0 and 2 and
                                    ' marks Lunedì and Mercoledì.
                                    DbRow.Item("Lunedì") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                                Case 1
                                    DbRow.Item("Martedì") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                                Case 2
                                    DbRow.Item("Mercoledì") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                                Case 3
                                    DbRow.Item("Giovedì") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                                Case 4
                                    DbRow.Item("Venerdì") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                                Case 5
                                    DbRow.Item("Sabato") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                                Case 6
                                    DbRow.Item("Domenica") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                                Case 7
                                    DbRow.Item("Festivi") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                            End Select
                        Next

                        ' On CE64 weekly actions the dates are forced to 1/1/2004 in mAzione
                        ' itself, not only in the report. These writes skip the property setters,
                        ' so ToBeSend and the CRC are not touched.
                        mAzione.GiornoInizio = 1
                        mAzione.MeseInizio = 1
                        mAzione.AnnoInizio = 2004

                        mAzione.GiornoFine = 1
                        mAzione.MeseFine = 1
                        mAzione.AnnoFine = 2004

                    Else
                        DbRow.Item("Settimanale") = ""
                        DbRow.Item("Giornaliero") = "x"

                        DbRow.Item("Lunedì") = ""
                        DbRow.Item("Martedì") = ""
                        DbRow.Item("Mercoledì") = ""
                        DbRow.Item("Giovedì") = ""
                        DbRow.Item("Venerdì") = ""
                        DbRow.Item("Sabato") = ""
                        DbRow.Item("Domenica") = ""
                        DbRow.Item("Festivi") = ""

                    End If

                    ' The dates and time come from DataInizio, DataFine and ActionTime, which
                    ' throw for impossible values, so a record holding month 0 stops the report
                    ' here.
                    DbRow.Item("DataInizio") = DataInizio()
                    DbRow.Item("DataFine") = DataFine()
                    DbRow.Item("OraAzione") = ActionTime()

                Case PanelFamily.DEFENDER
                    ' DEFENDER marks the days from Settimana but leaves both schedule columns
                    ' empty and keeps its stored dates.
                    DbRow.Item("Settimanale") = ""
                    DbRow.Item("Giornaliero") = ""
                    Dim j As Short
                    For j = 0 To 7
                        Select Case j
                            Case 0
                                DbRow.Item("Lunedì") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                            Case 1
                                DbRow.Item("Martedì") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                            Case 2
                                DbRow.Item("Mercoledì") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                            Case 3
                                DbRow.Item("Giovedì") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                            Case 4
                                DbRow.Item("Venerdì") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                            Case 5
                                DbRow.Item("Sabato") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                            Case 6
                                DbRow.Item("Domenica") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                            Case 7
                                DbRow.Item("Festivi") = IIf((mAzione.Settimana And 2 ^ j) = 2 ^ j, "x", "")
                        End Select
                    Next

                    DbRow.Item("DataInizio") = DataInizio()
                    DbRow.Item("DataFine") = DataFine()
                    DbRow.Item("OraAzione") = ActionTime()

            End Select

            ' Only a new row is added; a found row has already been changed in place.
            If RecordLinea = True Then .Rows.Add(DbRow)
            modADOReport.rkAzioni.UpdateData()
        End With

    End Sub

    ''' <summary>
    ''' New Date throws ArgumentOutOfRangeException for an impossible combination, such as month 0
    ''' or 31 April.
    ''' </summary>
    Public Function DataInizio() As Date
        Dim dataOut As Date
        dataOut = New Date(mAzione.AnnoInizio, mAzione.MeseInizio, mAzione.GiornoInizio)
        DataInizio = dataOut
    End Function

    Public Function DataFine() As Date
        Dim dataOut As Date
        dataOut = New Date(mAzione.AnnoFine, mAzione.MeseFine, mAzione.GiornoFine)
        DataFine = dataOut
    End Function

    ''' <summary>
    ''' Time of day on 1 January of year 1; an hour above 23 or a minute above 59 throws.
    ''' </summary>
    Public Function ActionTime() As Date
        Dim Timeout As Date
        Timeout = New Date(1, 1, 1, mAzione.OraAzione, mAzione.MinAzione, 0)
        ActionTime = Timeout
    End Function

    ''' <summary>
    ''' Delegates to the working structure; returns False when a conversion failed, with the fields
    ''' read before it already changed.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        Dim result As Boolean
        result = mAzione.LoadFromXml(root)
        Return result
    End Function

    ''' <summary>
    ''' Shared, so callers can test a node before creating a CAzione.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal root As Xml.XmlNode) As Boolean
        Dim result As Boolean
        result = rkAzioneVO.IsValidNode(root)
        Return result
    End Function

End Class
