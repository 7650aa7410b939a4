' Holds the panel's clock-programming record (three date-times, an options byte and a sync flag)
' and moves it between a fixed-size binary file record, an XML node, an INI-style profile file and
' a report data table. The class keeps a value-object copy in mProgOr. Carica fills that copy from
' the packed rkProgOr layout, and Salva writes it back and then appends its XML under XNode.
' Importa, Esporta and LoadFromXml work on mProgOr directly. Property setters flag the record for
' sending and notify the parent CCentrale through SetToBeSent, but every load path bypasses the
' setters, so loading never flags a send. XNode must be assigned before Salva, or no XML is
' written.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils

Friend Class CProgOrario
    ''' <summary>
    ''' Binary layout for FilePut/FileGet: with Pack 1 there is no padding, giving 1 + 3*8 + 2 + 1 +
    ''' 2 + 185 = 215 bytes, the size checked in Class_Initialize_Renamed. Fields must stay in this
    ''' order, and the Void filler must shrink by as many bytes as any new field adds.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure rkProgOr
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=1), VBFixedArray(0)> Dim IDChar() As Byte
        Dim DataOraLegale As Date
        Dim DataOraSolare As Date
        Dim DataOraCentrale As Date
        Dim ToBeSend As Short
        Dim Opzioni As Byte

        Dim SincronizzaOra As Short     'EV20

        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=185), VBFixedArray(184)> Dim [Void]() As Byte

        ''' <summary>
        ''' Copies the value object into the packed form, turning the string into a byte array and
        ''' the Booleans into Short values through the shared helpers.
        ''' </summary>
        Sub init(ByVal valueObject As rkProgOrVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            DataOraLegale = valueObject.DataOraLegale
            DataOraSolare = valueObject.DataOraSolare
            DataOraCentrale = valueObject.DataOraCentrale

            Opzioni = valueObject.Opzioni
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)

            SincronizzaOra = BooleanToUInt16(valueObject.SincronizzaOra)    'EV20
        End Sub
    End Structure

    ''' <summary>
    ''' In-memory form used by the class, with a String and Booleans in place of the packed byte
    ''' array and Short fields.
    ''' </summary>
    Private Structure rkProgOrVO
        Dim IDChar As String
        Dim DataOraLegale As Date
        Dim DataOraSolare As Date
        Dim DataOraCentrale As Date
        Dim ToBeSend As Boolean
        Dim Opzioni As Byte

        Dim SincronizzaOra As Boolean   'EV20

        ''' <summary>
        ''' Mirror of rkProgOr.init, converting the packed bytes and Shorts back to a String and
        ''' Booleans.
        ''' </summary>
        Sub init(ByVal record As rkProgOr)
            IDChar = BytesArrayToString(record.IDChar)
            DataOraLegale = record.DataOraLegale
            DataOraSolare = record.DataOraSolare
            DataOraCentrale = record.DataOraCentrale

            Opzioni = record.Opzioni
            ToBeSend = UInt16ToBoolean(record.ToBeSend)

            SincronizzaOra = UInt16ToBoolean(record.SincronizzaOra) 'EV20
        End Sub

        ''' <summary>
        ''' Appends a PROGORARIO element under xmic with one child element per field. ToBeSend is
        ''' not written, so LoadFromXml never restores it. Dates use the invariant culture so that
        ''' LoadFromXml can parse them back under any locale.
        ''' </summary>
        Sub SaveXml(ByVal xmic As System.Xml.XmlNode)
            ' A Nothing target skips XML output without any error, which is what happens in Salva
            ' when XNode was never set.
            If xmic Is Nothing Then Exit Sub

            Dim xmlTemp As System.Xml.XmlNode
            Dim xmlNode As System.Xml.XmlNode
            xmlTemp = xmic.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "PROGORARIO", "")
            xmic.AppendChild(xmlTemp)

            xmlNode = xmlTemp.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IDChar", "")
            xmlNode.InnerText = IDChar.ToString
            xmlTemp.AppendChild(xmlNode)

            xmlNode = xmlTemp.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "DataOraLegale", "")
            xmlNode.InnerText = DataOraLegale.ToString(System.Globalization.CultureInfo.InvariantCulture)
            xmlTemp.AppendChild(xmlNode)

            xmlNode = xmlTemp.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "DataOraSolare", "")
            xmlNode.InnerText = DataOraSolare.ToString(System.Globalization.CultureInfo.InvariantCulture)
            xmlTemp.AppendChild(xmlNode)

            xmlNode = xmlTemp.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "DataOraCentrale", "")
            xmlNode.InnerText = DataOraCentrale.ToString(System.Globalization.CultureInfo.InvariantCulture)
            xmlTemp.AppendChild(xmlNode)

            xmlNode = xmlTemp.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Opzioni", "")
            xmlNode.InnerText = Opzioni.ToString
            xmlTemp.AppendChild(xmlNode)

            xmlNode = xmlTemp.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "SincronizzaOra", "")    'EV20
            xmlNode.InnerText = SincronizzaOra.ToString()
            xmlTemp.AppendChild(xmlNode)
        End Sub

        ''' <summary>
        ''' Matches only the exact, case-sensitive element name that SaveXml creates.
        ''' </summary>
        Public Shared Function IsValidNode(node As System.Xml.XmlNode) As Boolean
            If (node.Name = "PROGORARIO") Then
                Return True
            End If
            Return False
        End Function


        ''' <summary>
        ''' Expects root to be the PROGORARIO element itself. Its children are matched by name,
        ''' unknown tags are skipped, and fields whose tags are missing keep their current values.
        ''' </summary>
        Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
            Dim xmlNode As Xml.XmlNode
            Dim currentTag As String = String.Empty
            Dim esito As Boolean = False
            Try
                For Each xmlNode In root.ChildNodes
                    currentTag = xmlNode.Name
                    Select Case xmlNode.Name
                        Case "IDChar"
                            IDChar = xmlNode.InnerText
                        Case "DataOraLegale"
                            DataOraLegale = Convert.ToDateTime(xmlNode.InnerText, System.Globalization.CultureInfo.InvariantCulture)
                        Case "DataOraSolare"
                            DataOraSolare = Convert.ToDateTime(xmlNode.InnerText, System.Globalization.CultureInfo.InvariantCulture)
                        Case "DataOraCentrale"
                            DataOraCentrale = Convert.ToDateTime(xmlNode.InnerText, System.Globalization.CultureInfo.InvariantCulture)
                        Case "Opzioni"
                            Opzioni = Convert.ToByte(xmlNode.InnerText)
                        Case "SincronizzaOra"
                            ' CBool accepts the "True"/"False" text that Boolean.ToString produces
                            ' in SaveXml.
                            SincronizzaOra = CBool(xmlNode.InnerText)
                    End Select
                Next
                esito = True
            Catch ex As Exception
                currentTag = ex.Message
            End Try
            Return esito
        End Function

    End Structure

    ''' <summary>
    ''' Parent node for the XML output in Salva; it stays Nothing until a caller sets XNode.
    ''' </summary>
    Private xmlParentNode As System.Xml.XmlNode
    Public Property XNode As System.Xml.XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(value As System.Xml.XmlNode)
            xmlParentNode = value
        End Set
    End Property

    Private mParent As CCentrale

    ''' <summary>
    ''' Localized section name for the profile file, shared by Esporta and Importa so both read and
    ''' write the same section.
    ''' </summary>
    Private strSezione As String

    Private mProgOr As rkProgOrVO

    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mProgOr.IDChar
        End Get
    End Property

    Public Property DataOraLegale() As Date
        Get
            DataOraLegale = mProgOr.DataOraLegale
        End Get
        Set(ByVal Value As Date)
            ' Comparing first means that writing back an unchanged date does not mark the record
            ' dirty; the other compared setters follow the same rule.
            If mProgOr.DataOraLegale <> Value Then SetToBeSent()
            mProgOr.DataOraLegale = Value
        End Set
    End Property

    Public Property DataOraSolare() As Date
        Get
            DataOraSolare = mProgOr.DataOraSolare
        End Get
        Set(ByVal Value As Date)
            If mProgOr.DataOraSolare <> Value Then SetToBeSent()
            mProgOr.DataOraSolare = Value
        End Set
    End Property

    Public Property DataOraCentrale() As Date
        Get
            DataOraCentrale = mProgOr.DataOraCentrale
        End Get
        Set(ByVal Value As Date)
            If mProgOr.DataOraCentrale <> Value Then SetToBeSent()
            mProgOr.DataOraCentrale = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain setter: setting or clearing the flag here does not notify the parent.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            ToBeSend = mProgOr.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mProgOr.ToBeSend = Value
        End Set
    End Property

    Public Property Opzioni() As Byte
        Get
            Opzioni = mProgOr.Opzioni
        End Get
        Set(ByVal Value As Byte)
            If mProgOr.Opzioni <> Value Then SetToBeSent()
            mProgOr.Opzioni = Value
        End Set
    End Property

    Public Property SincronizzaOra() As Boolean
        Get
            SincronizzaOra = mProgOr.SincronizzaOra
        End Get
        Set(ByVal Value As Boolean)
            ' Only a True value marks the record, and it does so even if the field was already
            ' True. Setting False changes the field without flagging a send.
            If (Value) Then
                SetToBeSent()
            End If
            mProgOr.SincronizzaOra = Value
        End Set
    End Property

    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim prova As New rkProgOr
        ' Guards the 215-byte layout that file record positions depend on. A mismatch only shows a
        ' message, and construction goes on.
        If Len(prova) <> 215 Then
            MessageBox.Show(ToString & " record size invalid " & Len(prova))
        End If
        mParent = parent

        ' Default identifier, which matches the ID_CHAR value written by CreaDBReport.
        mProgOr.IDChar = "G"

        strSezione = GetLocaleString(IDLingua, "str" & 1342)

        mProgOr.ToBeSend = False
    End Sub

    ''' <summary>
    ''' Marks the record for sending and, as the plant's other elements do, tells the plant of the
    ''' edit (CRC_PROG_ORARIO), which then counts as modified.
    ''' </summary>
    Private Sub SetToBeSent()
        mProgOr.ToBeSend = True
        If mParent IsNot Nothing Then mParent.AzzeraCRC(CRC_PROG_ORARIO)
    End Sub

    Public Sub New(ByVal parent As CCentrale)
        MyBase.New()
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Writes the packed record at position pos of an already open file, then the XML copy under
    ''' XNode. Returns the byte count (215) so the caller can advance its position.
    ''' </summary>
    Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim prova As New rkProgOr
        prova.init(mProgOr)
        ' scrive ogni campo del record

        FilePut(FileNr, prova, pos)

        'ora salviamo xml
        mProgOr.SaveXml(XNode)

        Salva = Len(prova)
    End Function

    ''' <summary>
    ''' Reads record RkNr of an already open file into the value object, bypassing the setters so
    ''' nothing is flagged for sending. Returns the record length.
    ''' </summary>
    Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim prova As New rkProgOr

        FileGet(FileNr, prova, RkNr)

        mProgOr.init(prova)

        Carica = Len(prova)
    End Function

    Public Sub Esporta(ByRef NomeProFile As String)
        ' Each date is stored under a localized key ending in a colon, and Importa must rebuild
        ' exactly the same key to find it.
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1347) & ":", VB6.Format(mProgOr.DataOraLegale, "DD/MM/YY hh:mm:ss"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1348) & ":", VB6.Format(mProgOr.DataOraSolare, "DD/MM/YY hh:mm:ss"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1349) & ":", VB6.Format(mProgOr.DataOraCentrale, "DD/MM/YY hh:mm:ss"), NomeProFile)

        'EV20
        If GetFamigliaCentrale(mParent.ModelloCentrale) = PanelFamily.CTE64 Then
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5609), mProgOr.Opzioni, NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5097) & " :", mProgOr.SincronizzaOra, NomeProFile)
        End If

    End Sub

    Public Sub Importa(ByRef NomeProFile As String)
        Dim strSincronizza As New VB6.FixedLengthString(5)
        ' Fixed-length buffers are padded with spaces, which is why the parses below allow white
        ' space.
        Dim strDataOra As New VB6.FixedLengthString(20)

        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1347) & ":", "", strDataOra.Value, Len(mProgOr.DataOraLegale) + 1, NomeProFile)
        ' ParseExact with the invariant culture requires day/month/two-digit year and 24-hour
        ' time. Text in any other shape throws, which stops the import and leaves the later fields
        ' unchanged.
        mProgOr.DataOraLegale = Date.ParseExact(strDataOra.Value, "dd/MM/yy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.AllowWhiteSpaces)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1348) & ":", "", strDataOra.Value, Len(mProgOr.DataOraSolare) + 1, NomeProFile)
        mProgOr.DataOraSolare = Date.ParseExact(strDataOra.Value, "dd/MM/yy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.AllowWhiteSpaces)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1349) & ":", "", strDataOra.Value, Len(mProgOr.DataOraCentrale) + 1, NomeProFile)
        mProgOr.DataOraCentrale = Date.ParseExact(strDataOra.Value, "dd/MM/yy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.AllowWhiteSpaces)

        'EV20
        If GetFamigliaCentrale(mParent.ModelloCentrale) = PanelFamily.CTE64 Then
            ' Falls back to 1 when the key is missing.
            mProgOr.Opzioni = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5609), 1, NomeProFile)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5097) & " :", "", strSincronizza.Value, Len(strSincronizza.Value) + 1, NomeProFile)
            ' Any trimmed text other than the Falso value reads as True.
            mProgOr.SincronizzaOra = IIf(modCE64.Falso.Value = Trim(strSincronizza.Value), False, True)
        End If

    End Sub

    ''' <summary>
    ''' Keeps a one-row report table: row 0 is updated if present, otherwise a new row is built and
    ''' added, then UpdateData persists the change. The options and sync flag are not stored in this
    ''' table.
    ''' </summary>
    Sub CreaDBReport()
        Dim insert As Boolean = False

        Dim row As DataRow
        Dim table As DataTable

        table = rkProgOrario.Table
        If (table.Rows.Count = 0) Then
            'add
            row = table.NewRow
            insert = True
        Else
            'update
            row = table.Rows(0)
        End If

        ' These identifiers are fixed constants, not values taken from mProgOr.
        row("ID_CHAR") = "G"
        row("ID_CENTRALE") = "Y"
        row("DataOraLegale") = mProgOr.DataOraLegale
        row("DataOraSolare") = mProgOr.DataOraSolare
        row("DataOraCentrale") = mProgOr.DataOraCentrale

        If insert Then
            table.Rows.Add(row)
        End If

        rkProgOrario.UpdateData()
        table = Nothing
    End Sub
    ''' <summary>
    ''' Delegates to the value object, so its rules apply: partial loads are kept, and a parse error
    ''' returns False.
    ''' </summary>
    Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
        Return mProgOr.LoadFromXml(root)
    End Function

    ''' <summary>
    ''' Lets callers check a node's name before they call LoadFromXml.
    ''' </summary>
    Public Shared Function IsValidNode(root As System.Xml.XmlNode) As Boolean
        Return rkProgOrVO.IsValidNode(root)
    End Function
End Class
