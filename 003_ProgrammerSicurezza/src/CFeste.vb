' Represents one holiday entry of a CCentrale panel and moves it between memory, a packed 215-byte
' binary record, XML, a profile (INI) file and a report DataTable. The live values sit in an
' rkFestaVO, rkFesta is the on-disk layout, and the two init methods copy the fields from one to
' the other. The property setters compare with the stored value and call AzzeraCRCFeste only on a
' real change, which flags the parent panel. The profile section name strSezione is built only
' inside Numero, so Numero must be read or set before Esporta or Importa run.
Imports System.Runtime.InteropServices
Imports Pelromex.Utils

Friend Class CFeste


    ''' <summary>
    ''' Node under which SaveXml appends this holiday's FESTA element; it is filled through XNode
    ''' and is Nothing until then.
    ''' </summary>
    Private xmlParentNode As Xml.XmlNode

	Private mParent As CCentrale
    ''' <summary>
    ''' Profile section name made of the localized label, a space and the holiday number, for
    ''' example the label plus " 3" for holiday 3; it stays Nothing until Numero is accessed.
    ''' </summary>
    Private strSezione As String
    Private mFesta As rkFestaVO
#Region "Xml"
    Public Property XNode() As Xml.XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(ByVal Value As Xml.XmlNode)
            xmlParentNode = Value
        End Set
    End Property
    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mFesta.IDChar
        End Get
    End Property

#End Region

#Region "Proprieta"
    ''' <summary>
    ''' Runs only when a parent exists and editing is enabled: it marks holidays as needing to be
    ''' sent and clears the CRC slot that fits the panel family; other families only get the flag.
    ''' </summary>
    Private Sub AzzeraCRCFeste()
        If mParent IsNot Nothing AndAlso mParent.EditEnabled Then
            mParent.ToBeSent_Festivita = True
            Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                Case PanelFamily.CE64
                    mParent.AzzeraCRC(CRC_FEST_STRUCT)

                Case PanelFamily.DEFENDER
                    mParent.AzzeraCRC(CRC_FEST_STRUCT_B)
            End Select
        End If
    End Sub

    Public Property Numero() As Byte
        Get
            Numero = mFesta.Numero
            ' Reading Numero also refreshes strSezione, so this getter has a side effect that
            ' Esporta and Importa depend on.
            strSezione = GetLocaleString(IDLingua, "str" & CStr(1344)) & " " & mFesta.Numero
        End Get

        Set(ByVal Value As Byte)
            ' The comparison keeps a write of an unchanged value from flagging the panel and
            ' clearing its CRC.
            If mFesta.Numero <> Value Then
                AzzeraCRCFeste()
            End If

            mFesta.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str" & CStr(1344)) & " " & mFesta.Numero

        End Set
    End Property

    Public Property Giorno() As Byte
        Get
            Giorno = mFesta.Giorno
        End Get
        Set(ByVal Value As Byte)
            If mFesta.Giorno <> Value Then
                AzzeraCRCFeste()
            End If
            mFesta.Giorno = Value
        End Set
    End Property

    Public Property Mese() As Byte
        Get
            Mese = mFesta.Mese
        End Get
        Set(ByVal Value As Byte)
            If mFesta.Mese <> Value Then
                AzzeraCRCFeste()
            End If

            mFesta.Mese = Value
        End Set
    End Property

    Public Property Anno() As Short
        Get
            Anno = mFesta.Anno
        End Get
        Set(ByVal Value As Short)
            If mFesta.Anno <> Value Then
                AzzeraCRCFeste()
            End If
            mFesta.Anno = Value
        End Set
    End Property

    Public Property Presente() As Byte
        Get
            Presente = mFesta.Presente
        End Get
        Set(ByVal Value As Byte)
            If mFesta.Presente <> Value Then
                AzzeraCRCFeste()
            End If
            mFesta.Presente = Value
        End Set
    End Property
#End Region

#Region "Metodi"   '= = = = = = = = =
    ''' <summary>
    ''' Pack 1 with sequential layout gives 1+1+1+1+2+1+208 = 215 bytes, the size checked in
    ''' Class_Initialize_Renamed; the field order here is the byte order in the file.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure rkFesta
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> Dim IDChar() As Byte '1
        Dim Numero As Byte          '2
        Dim Giorno As Byte         '3
        Dim Mese As Byte   '4
        Dim Anno As Short    '5
        Dim Presente As Byte         '6
        ''' <summary>
        ''' Padding that brings the record to its fixed length; init never fills it.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=208), VBFixedArray(207)> Dim Void() As Byte  '7
        Public Sub init(ByVal valueObject As rkFestaVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Numero = valueObject.Numero
            Giorno = valueObject.Giorno
            Mese = valueObject.Mese
            Anno = valueObject.Anno
            Presente = valueObject.Presente
        End Sub
    End Structure
    Private Structure rkFestaVO
        Public IDChar As String '1
        Public Numero As Byte          '2
        Public Giorno As Byte         '3
        Public Mese As Byte   '4
        Public Anno As Short    '5
        Public Presente As Byte         '6
        ''' <summary>
        ''' Copies a record read from disk into the value object, turning the one-byte IDChar back
        ''' into a string.
        ''' </summary>
        Public Sub init(ByVal record As rkFesta)
            IDChar = BytesArrayToString(record.IDChar)
            Numero = record.Numero
            Giorno = record.Giorno
            Mese = record.Mese
            Anno = record.Anno
            Presente = record.Presente
        End Sub
        ''' <summary>
        ''' Adds a new FESTA child on each call, so saving twice under the same parent gives two
        ''' FESTA elements; a Nothing parent writes nothing.
        ''' </summary>
        Public Sub SaveXml(ByVal xmic As Xml.XmlNode)
            If xmic Is Nothing Then
                Exit Sub
            End If

            Dim node As Xml.XmlNode
            Dim myNode As Xml.XmlNode

            node = xmic.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "FESTA", "")
            xmic.AppendChild(node)

            myNode = node.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            myNode.InnerText = IDChar.ToString
            node.AppendChild(myNode)

            myNode = node.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            myNode.InnerText = Numero.ToString
            node.AppendChild(myNode)

            myNode = node.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Giorno", "")
            myNode.InnerText = Giorno.ToString
            node.AppendChild(myNode)

            myNode = node.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Mese", "")
            myNode.InnerText = Mese.ToString
            node.AppendChild(myNode)

            myNode = node.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Anno", "")
            myNode.InnerText = Anno.ToString
            node.AppendChild(myNode)


            myNode = node.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Presente", "")
            myNode.InnerText = Presente.ToString
            node.AppendChild(myNode)

        End Sub
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            If node.Name = "FESTA" Then
                Return True
            Else
                Return False
            End If
        End Function


        ''' <summary>
        ''' Unknown child names are skipped and missing ones keep their earlier values; the first
        ''' text that fails to convert stops the loop and leaves the fields read before it already
        ''' changed.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim strProp As String = String.Empty
            Dim node As Xml.XmlNode
            LoadFromXml = False
            Try
                For Each node In root.ChildNodes
                    strProp = node.Name
                    Select Case node.Name
                        Case "IDChar"
                            IDChar = node.InnerText
                        Case "Numero"
                            Numero = Convert.ToByte(node.InnerText)
                        Case "Giorno"
                            Giorno = Convert.ToByte(node.InnerText)
                        Case "Mese"
                            Mese = Convert.ToByte(node.InnerText)
                        Case "Anno"
                            Anno = Convert.ToInt16(node.InnerText)
                        Case "Presente"
                            Presente = Convert.ToByte(node.InnerText)
                    End Select
                Next
                LoadFromXml = True
            Catch ex As Exception
                ' On any failure the result stays False; the message goes only into a local
                ' variable.
                strProp = ex.Message
            End Try


        End Function

    End Structure
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
		Dim mRkF As rkFesta

        mParent = parent
        ' Len on the structure gives its record length; a mismatch with 215 only shows a message
        ' and the object is still built.
        If Len(mRkF) <> 215 Then
            MessageBox.Show(Me.ToString() & " record size invalid " & Len(mRkF))
        End If
        ' Every holiday record starts with record type "F", the same marker CreaDBReport writes
        ' into ID_CHAR.
        mFesta.IDChar = "F"
    End Sub
    Public Sub New(ByVal parent As CCentrale)
        MyBase.New()
        Class_Initialize_Renamed(parent)
    End Sub
    ''' <summary>
    ''' Writes the 215-byte record at position pos of the open file FileNr and returns its length,
    ''' which lets the caller step to the next position; the XML copy goes under XNode.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer

        Dim r_d As rkFesta
        r_d.init(mFesta)
        FilePut(FileNr, r_d, pos)
        mFesta.SaveXml(XNode)

        Salva = Len(r_d)
    End Function

    ''' <summary>
    ''' Reads record RkNr straight into mFesta, so unlike the setters it does not flag the parent or
    ''' clear any CRC.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim r_d As rkFesta
        FileGet(FileNr, r_d, RkNr)
        mFesta.init(r_d)

        Carica = Len(r_d)
    End Function
    ''' <summary>
    ''' Keys are localized labels, and all but the number key end with ":"; Importa builds the same
    ''' keys, so the two must stay in step for a round trip.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)

        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), Trim(CStr(mFesta.Numero)), NomeProFile)
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & CStr(1354)) & ":", Trim(CStr(mFesta.Giorno)), NomeProFile)
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & CStr(1355)) & ":", Trim(CStr(mFesta.Mese)), NomeProFile)
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & CStr(1356)) & ":", Trim(CStr(mFesta.Anno)), NomeProFile)

        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & CStr(1069)) & ":", Trim(CStr(mFesta.Presente)), NomeProFile)

    End Sub

    Public Sub Importa(ByRef NomeProFile As String)

        Dim dummy As New Compatibility.VB6.FixedLengthString(5)

        ' The number falls back to its current value when the key is missing, while the other
        ' fields fall back to 0; the writes bypass the setters, so the CRC is not cleared.
        mFesta.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), mFesta.Numero, NomeProFile)
        mFesta.Giorno = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1354)) & ":", 0, NomeProFile)
        mFesta.Mese = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1355)) & ":", 0, NomeProFile)
        mFesta.Anno = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1356)) & ":", 0, NomeProFile)

        mFesta.Presente = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1069)) & ":", 0, NomeProFile)

    End Sub

    ''' <summary>
    ''' Upserts one row keyed by Numero: the row with this holiday's number is updated, or a new row
    ''' is added when none exists, and then the table is saved.
    ''' </summary>
    Public Sub CreaDBReport()
        'DATA FESTA	Numero	Giorno	Mese	Anno	Presente
        Dim isnew As Boolean = False
        Dim outRow As DataRow
        Dim rkFestivita As DataTable
        rkFestivita = rkFestività.Table
        ' The primary key has to be set before Rows.Find, which searches only on the primary key.
        rkFestivita.PrimaryKey = New DataColumn() {rkFestivita.Columns("Numero")}
        If rkFestivita.Rows.Count = 0 Then
            '##########################
            ' Nuovo record
            '##########################
            outRow = rkFestivita.NewRow
            isnew = True
        Else
            outRow = rkFestivita.Rows.Find(Me.mFesta.Numero)
            If outRow Is Nothing Then
                outRow = rkFestivita.NewRow
                isnew = True
            End If
        End If

        'Formato e Contenuto record
        outRow("ID_CHAR") = "F"
        outRow("ID_CENTRALE") = "Y"

        outRow("Numero") = Me.mFesta.Numero
        outRow("Giorno") = Me.mFesta.Giorno
        outRow("Mese") = Me.mFesta.Mese
        ' Anno 9999 shows a localized text instead of a year; otherwise the year comes from
        ' DataFesta, so 25/12/2024 gives "2024" and an invalid date gives "2000".
        outRow("Anno") = IIf(Me.mFesta.Anno = 9999, GetLocaleString(IDLingua, "str" & CStr(1755)), Compatibility.VB6.Format(DataFesta(), "YYYY"))

        outRow("DataFesta") = DataFesta()
        outRow("Presente") = Me.mFesta.Presente
        If isnew Then rkFestivita.Rows.Add(outRow)

        rkFestività.UpdateData()
        rkFestivita = Nothing
    End Sub

    ''' <summary>
    ''' Builds the date from Anno, Mese and Giorno; an impossible combination such as day 31 of
    ''' month 2, or month 0, throws and falls back to 1 January 2000.
    ''' </summary>
    Public Function DataFesta() As Date
        Dim d As Date
        Try
            d = New Date(Me.mFesta.Anno, Me.mFesta.Mese, Me.mFesta.Giorno)

        Catch ex As Exception
            d = New Date(2000, 1, 1)
        End Try
        Return d
    End Function

    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean

        Return mFesta.LoadFromXml(root)

    End Function

    ''' <summary>
    ''' A node counts as a holiday only when its name is exactly FESTA; the children are not
    ''' checked.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal root As Xml.XmlNode) As Boolean
        Return rkFestaVO.IsValidNode(root)
    End Function
#End Region
End Class
