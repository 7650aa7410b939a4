' Keeps one record in memory and moves it between a 215-byte record in a random-access file, XML,
' an INI-style profile file, a TreeView node and a report DataTable row. The in-memory copy is an
' rkPartizioneVO held in mPartizione, and it becomes the packed rkPartizione only inside Salva and
' Carica. When a property setter changes a value, it sets ToBeSend and, through mParent when
' editing is enabled, clears CRC slots or marks area records for sending. The slots it clears
' depend on the panel family. Esporta and Importa use strSezione as the section name, and only the
' Numero getter and setter build it, so Numero must be read or set before either is called.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils

Friend Class CPartizione

#Region " Private to the class "
    ''' <summary>
    ''' Byte layout written by FilePut and read by FileGet. With Pack 1 there is no padding, so the
    ''' size is 1 + 2 + 25 + 50 + 5×2 + 1 + 126 = 215 bytes, which is the size
    ''' Class_Initialize_Renamed checks.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential, Pack:=1)> Private Structure rkPartizione
        <VBFixedArray(0), MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        Public Numero As Short
        <VBFixedArray(24), MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte
        <VBFixedArray(49), MarshalAs(UnmanagedType.ByValArray, SizeConst:=50)> Public Descrizione() As Byte
        Public Area As Short
        Public Assegnata As Short
        Public Tipo As Short
        Public Ordine As Short
        Public ToBeSend As Short
        Public OptPart As Byte
        <VBFixedArray(125), MarshalAs(UnmanagedType.ByValArray, SizeConst:=126)> Public Void() As Byte
        ''' <summary>
        ''' Converts the in-memory form into the packed record. Strings become byte arrays and
        ''' Booleans become Short flags through imported helpers, and the other fields are copied
        ''' directly.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkPartizioneVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            Numero = valueObject.Numero
            Area = valueObject.Area
            Tipo = valueObject.Tipo
            Ordine = valueObject.Ordine
            OptPart = valueObject.OptPart
            Assegnata = BooleanToUInt16(valueObject.Assegnata)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
        End Sub
    End Structure
    ''' <summary>
    ''' Working form of the record, with Strings and Booleans in place of the fixed byte arrays and
    ''' Short flags. The class keeps one of these in mPartizione and edits only this copy.
    ''' </summary>
    Private Structure rkPartizioneVO
        Public IDChar As String
        Public Numero As Short
        Public Nome As String
        Public Descrizione As String
        Public Area As Short
        Public Assegnata As Boolean
        Public Tipo As Short
        Public Ordine As Short
        Public ToBeSend As Boolean
        Public OptPart As Byte
        ''' <summary>
        ''' Inverse of rkPartizione.init, used by Carica after FileGet fills the packed record.
        ''' </summary>
        Public Sub init(ByVal [record] As rkPartizione)
            IDChar = BytesArrayToString([record].IDChar)
            Nome = BytesArrayToString([record].Nome)
            Descrizione = BytesArrayToString([record].Descrizione)
            Numero = [record].Numero
            Area = [record].Area
            Tipo = [record].Tipo
            Ordine = [record].Ordine
            OptPart = [record].OptPart
            Assegnata = UInt16ToBoolean([record].Assegnata)
            ToBeSend = UInt16ToBoolean([record].ToBeSend)
        End Sub
        ''' <summary>
        ''' Appends a PARTIZIONE element under xpart, with one text child for each field except
        ''' ToBeSend. LoadFromXml has no case for ToBeSend either, so a load leaves that flag as it
        ''' was.
        ''' </summary>
        Public Sub SaveXml(ByVal xpart As Xml.XmlNode)
            ' A Nothing parent writes nothing and raises no error.
            If xpart Is Nothing Then
                'no action
            Else
                With xpart
                    Dim root As Xml.XmlNode
                    ' Nodes are created through OwnerDocument, so xpart must be a node inside a
                    ' document. An XmlDocument passed directly has no OwnerDocument, and this call
                    ' would then fail.
                    root = .OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "PARTIZIONE", "")
                    xpart.AppendChild(root)
                    Dim child As Xml.XmlNode
                    child = root.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
                    child.InnerText = IDChar.ToString
                    root.AppendChild(child)
                    child = root.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
                    child.InnerText = Nome.ToString
                    root.AppendChild(child)
                    child = root.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Descrizione", "")
                    child.InnerText = Descrizione.ToString
                    root.AppendChild(child)
                    child = root.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
                    child.InnerText = Numero.ToString
                    root.AppendChild(child)
                    child = root.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Area", "")
                    child.InnerText = Area.ToString
                    root.AppendChild(child)
                    child = root.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Tipo", "")
                    child.InnerText = Tipo.ToString
                    root.AppendChild(child)
                    child = root.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Ordine", "")
                    child.InnerText = Ordine.ToString
                    root.AppendChild(child)
                    child = root.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "OptPart", "")
                    child.InnerText = OptPart.ToString
                    root.AppendChild(child)
                    child = root.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Assegnata", "")
                    ' Boolean.ToString writes "True" or "False", which Convert.ToBoolean in
                    ' LoadFromXml reads back.
                    child.InnerText = Assegnata.ToString
                    root.AppendChild(child)
                End With
            End If
        End Sub
        ''' <summary>
        ''' Matches only on the exact, case-sensitive element name; the children are not checked. A
        ''' Nothing node throws.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            If node.Name = "PARTIZIONE" Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Walks the children of root and assigns each known element name to its field. Unknown
        ''' names are skipped, and missing names leave the field's earlier value. The first
        ''' conversion error ends the loop and the function returns False, but the fields assigned
        ''' before that error keep their new values. errorString is only kept locally.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim errorString As String = String.Empty
            Dim bOk As Boolean = False
            With root
                Try
                    Dim child As Xml.XmlNode
                    For Each child In .ChildNodes
                        errorString = child.Name
                        Select Case child.Name
                            Case "IDChar"
                                IDChar = child.InnerText
                            Case "Numero"
                                ' Convert.ToInt32 result is narrowed to Short on assignment. Text
                                ' such as "40000" overflows, and the Catch below turns that into a
                                ' False result.
                                Numero = Convert.ToInt32(child.InnerText)
                            Case "Nome"
                                Nome = child.InnerText
                            Case "Descrizione"
                                Descrizione = child.InnerText
                            Case "Area"
                                Area = Convert.ToInt32(child.InnerText)
                            Case "Assegnata"
                                ' Accepts "True" or "False" in any letter case. Text such as "1"
                                ' throws FormatException and makes the load return False.
                                Assegnata = Convert.ToBoolean(child.InnerText)
                            Case "Tipo"
                                Tipo = Convert.ToInt32(child.InnerText)
                            Case "Ordine"
                                Ordine = Convert.ToInt32(child.InnerText)
                            Case "OptPart"
                                OptPart = Convert.ToByte(child.InnerText)
                        End Select
                    Next
                    bOk = True
                Catch ex As Exception
                    errorString = ex.Message
                End Try

            End With
            Return bOk
        End Function

    End Structure

#End Region

#Region " Public to the class "

    ''' <summary>
    ''' Salva has a parameter with the same name that hides this field, so Salva writes XML to the
    ''' node it is given, not to XNode.
    ''' </summary>
    Private xmlParentNode As Xml.XmlNode
    Public Property XNode() As Xml.XmlNode
        Get
            XNode = xmlParentNode
        End Get
        Set(ByVal Value As Xml.XmlNode)
            xmlParentNode = Value
        End Set
    End Property

    ''' <summary>
    ''' May be Nothing. The setters check it before touching flags or CRCs, but Esporta and Importa
    ''' call mParent.ModelloCentrale without a check.
    ''' </summary>
    Private mParent As CCentrale
    ''' <summary>
    ''' Section name for the profile file, in the form "&lt;localized text&gt; &lt;Numero&gt;". It
    ''' is set only in the Numero getter and setter.
    ''' </summary>
    Private strSezione As String
    Private mPartizione As rkPartizioneVO

    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mPartizione.IDChar
        End Get
    End Property

    Public Property Descrizione() As String
        Get
            ' The getter trims, but the setter stores the value untrimmed. Esporta and
            ' CreaDBReport also trim when they write.
            Descrizione = Trim(mPartizione.Descrizione)
        End Get
        Set(ByVal Value As String)
            mPartizione.Descrizione = Value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Nome = Trim(mPartizione.Nome)
        End Get
        Set(ByVal Value As String)
            ' Compares trimmed values, so a change that only adds or removes spaces clears
            ' nothing. Unlike the other setters, this one does not set ToBeSend; it flags
            ' ToBeSent_Nomi(2) on the parent instead.
            If StrComp(Trim(mPartizione.Nome), Trim(Value)) <> 0 Then
                If Not (mParent Is Nothing) AndAlso (mParent.EditEnabled) Then
                    mParent.ToBeSent_Nomi(2) = True
                    Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                        Case PanelFamily.CE64
                            mParent.AzzeraCRC(63)
                        Case PanelFamily.DEFENDER
                            mParent.AzzeraCRC(47)
                    End Select
                End If
            End If
            mPartizione.Nome = Value
        End Set
    End Property

    ''' <summary>
    ''' Clears the CRC slot that holds this record for the panel's family. It does nothing without a
    ''' parent, when editing is disabled, or for any other family.
    ''' </summary>
    Private Sub AzzeraCRCPart()
        If ((Not mParent Is Nothing) AndAlso (mParent.EditEnabled)) Then
            Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                Case PanelFamily.CE64
                    mParent.AzzeraCRC(23)
                Case PanelFamily.DEFENDER
                    mParent.AzzeraCRC(5)
            End Select
        End If
    End Sub

    Public Property Numero() As Short
        Get
            Numero = mPartizione.Numero
            ' The getter has a side effect: it rebuilds strSezione. For Numero 3 the section is
            ' the localized text for 1052, then a space and 3.
            strSezione = "str" & (1052)
            strSezione = GetLocaleString(IDLingua, strSezione) & " " & mPartizione.Numero
        End Get
        Set(ByVal value As Short)
            ' A changed number marks the record for sending and clears its CRC before the new
            ' value is stored. Assigning the same value only rebuilds strSezione.
            If mPartizione.Numero <> value Then
                mPartizione.ToBeSend = True
                AzzeraCRCPart()
            End If
            mPartizione.Numero = value
            strSezione = "str" & (1052)
            strSezione = GetLocaleString(IDLingua, strSezione) & " " & mPartizione.Numero
        End Set
    End Property

    Public Property Ordine() As Short
        Get
            Ordine = mPartizione.Ordine
        End Get
        Set(ByVal value As Short)
            ' A change here does not set this record's ToBeSend. It clears the family's CRC slot
            ' and marks the record's current area as ToBeSend.
            If mPartizione.Ordine <> value Then
                If Not (mParent Is Nothing) AndAlso (mParent.EditEnabled) Then
                    Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                        Case PanelFamily.CE64
                            mParent.AzzeraCRC(23)
                            ' The Short area is tested as a Boolean, so any nonzero area counts.
                            ' Area 3 selects the key "A03" through Format(3, "00").
                            If mPartizione.Area Then
                                With mParent.Aree("A" & Format(mPartizione.Area, "00"))
                                    .ToBeSend = True
                                End With
                            End If
                        Case PanelFamily.DEFENDER
                            mParent.AzzeraCRC(5)
                            If mPartizione.Area Then
                                With mParent.Aree("A" & Format(mPartizione.Area, "00"))
                                    .ToBeSend = True
                                End With
                            End If
                    End Select
                End If
            End If
            mPartizione.Ordine = value
        End Set
    End Property

    Public Property Tipo() As Short
        Get
            Tipo = mPartizione.Tipo
        End Get
        Set(ByVal value As Short)
            If mPartizione.Tipo <> value Then
                mPartizione.ToBeSend = True
                AzzeraCRCPart()
            End If
            mPartizione.Tipo = value
        End Set
    End Property

    Public Property Assegnata() As Boolean
        Get
            Assegnata = mPartizione.Assegnata
        End Get
        Set(ByVal Value As Boolean)
            If mPartizione.Assegnata <> Value Then
                mPartizione.ToBeSend = True
                If Not (mParent Is Nothing) AndAlso (mParent.EditEnabled) Then
                    Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                        Case PanelFamily.CE64
                            mParent.AzzeraCRC(23)
                            ' On CE64 each area has its own CRC slot at 2 × Area − 1, so area 3
                            ' clears slot 5. Area 0 has no slot.
                            If mPartizione.Area > 0 Then mParent.AzzeraCRC(2 * mPartizione.Area - 1)
                        Case PanelFamily.DEFENDER
                            mParent.AzzeraCRC(5)
                            mParent.AzzeraCRC(3)
                    End Select
                End If
            End If
            mPartizione.Assegnata = Value
        End Set
    End Property

    Public Property Area() As Byte
        Get
            Area = mPartizione.Area
        End Get
        Set(ByVal Value As Byte)
            ' The old value in mPartizione.Area must still be in place here: both the old and the
            ' new area get their CRC cleared and are marked for sending. It is only overwritten at
            ' the end. The partition's own record carries its area, so the partition is marked too.
            If mPartizione.Area <> Value Then
                mPartizione.ToBeSend = True
                If Not (mParent Is Nothing) AndAlso (mParent.EditEnabled) Then
                    Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                        Case PanelFamily.CE64
                            ' Example on CE64 when the area moves from 2 to 4: the new area clears
                            ' slot 7 and the old area clears slot 3. Below, both "A02" and "A04"
                            ' are then marked for sending. An area of 0 on either side is skipped.
                            If Value > 0 Then
                                mParent.AzzeraCRC(2 * Value - 1)
                            End If
                            If mPartizione.Area > 0 Then
                                mParent.AzzeraCRC(2 * mPartizione.Area - 1)
                            End If
                        Case PanelFamily.DEFENDER
                            mParent.AzzeraCRC(3)
                    End Select
                    If mPartizione.Area Then
                        With mParent.Aree("A" & Format(mPartizione.Area, "00"))
                            .ToBeSend = True
                        End With
                    End If
                    If Value Then
                        With mParent.Aree("A" & Format(Value, "00"))
                            .ToBeSend = True
                        End With
                    End If
                End If
            End If
            mPartizione.Area = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain flag with no CRC side effects. Callers can use it to clear the flag after sending.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            ToBeSend = mPartizione.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mPartizione.ToBeSend = Value
        End Set
    End Property

    'opzione partizione indipendente da disinserimento
    Public Property OptPart() As Byte
        Get
            OptPart = mPartizione.OptPart
        End Get
        Set(ByVal Value As Byte)
            ' Clears slot 5 whenever editing is enabled, whatever the panel family.
            If mPartizione.OptPart <> Value Then
                mPartizione.ToBeSend = True
                If Not (mParent Is Nothing) AndAlso (mParent.EditEnabled) Then
                    mParent.AzzeraCRC(5)
                End If
            End If
            mPartizione.OptPart = Value
        End Set
    End Property

    ''' <summary>
    ''' Len gives the marshalled size of the structure. A mismatch with 215 only shows a message
    ''' box, and construction continues. Numero, Tipo and Ordine stay 0, and strSezione stays
    ''' Nothing until Numero is used.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim recPartizione As rkPartizione
        mParent = parent
        If Len(recPartizione) <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & Len(recPartizione))
        End If
        mPartizione.Nome = ""
        mPartizione.Descrizione = ""
        mPartizione.IDChar = "P"
        mPartizione.Area = 1
        mPartizione.Assegnata = False
        mPartizione.ToBeSend = False
        mPartizione.OptPart = 0
    End Sub

#End Region

#Region " Constructor "
    Public Sub New(ByVal parent As CCentrale)
        MyBase.New()
        Class_Initialize_Renamed(parent)
    End Sub
    ''' <summary>
    ''' Tells AggiungiNodo where to put the new node relative to Radice.
    ''' </summary>
    Public Enum Relationship
        Child = 0
        Previous = 1
        Following = 2
        Last = 3
    End Enum
#End Region

#Region " Public to the class CE64 methods"

    ''' <summary>
    ''' Packs the current values, writes them with FilePut at record number pos, appends the XML
    ''' copy under the given node, and returns the record length (215). The file must already be
    ''' open for random access on FileNr.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer
        Dim recPartizione As rkPartizione
        recPartizione.init(mPartizione)

        FilePut(FileNr, recPartizione, pos)
        mPartizione.SaveXml(xmlParentNode)
        Salva = Len(recPartizione)
    End Function
    ''' <summary>
    ''' Reads record RkNr into the packed form and replaces every field of mPartizione. It returns
    ''' the record length, and no XML is involved.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim recPartizione As rkPartizione
        FileGet(FileNr, recPartizione, RkNr)
        mPartizione.init(recPartizione)
        Carica = Len(recPartizione)
    End Function

#End Region

#Region " Friend to the class CE64 methods"

    ''' <summary>
    ''' Adds a node only for an assigned record. The key is "P" plus the two-digit number, for
    ''' example "P07", the text is "P07: &lt;Nome&gt;", and image index 2 is used. Child adds the
    ''' node under Radice. The other choices insert it into Radice's parent collection relative to
    ''' Radice's index, so Radice must have a parent.
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode, ByRef Relazione As Relationship)
        Dim N As System.Windows.Forms.TreeNode
        Rem aggiunta TREEVIEW
        If mPartizione.Assegnata Then
            If (Relazione = Relationship.Child) Then
                N = Radice.Nodes.Add("P" & VB6.Format(mPartizione.Numero, "00"), "P" & VB6.Format(mPartizione.Numero, "00") & ": " & Trim(mPartizione.Nome), 2, 2)
            Else
                Dim num As Integer = Radice.Index
                If Relazione = Relationship.Previous Then
                    num -= 1
                ElseIf Relazione = Relationship.Following Then
                    num += 1
                ElseIf Relazione = Relationship.Last Then
                    num = Radice.Parent.Nodes.Count
                Else
                    num = 0
                End If
                ' An index outside 0 to Count falls back to appending at the end. For example,
                ' Previous with Radice at index 0 gives −1, and the node goes last.
                If num < 0 Or num > Radice.Parent.Nodes.Count Then
                    num = Radice.Parent.Nodes.Count
                End If
                N = Radice.Parent.Nodes.Insert(num, "P" & VB6.Format(mPartizione.Numero, "00"), "P" & VB6.Format(mPartizione.Numero, "00") & ": " & Trim(mPartizione.Nome), 2, 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The selection is cleared before removal when it is the
    ''' node being removed. Unassigned partitions leave the tree unchanged.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then tvwCorr.SelectedNode = Nothing

        Dim Rad As System.Windows.Forms.TreeNode
        Dim MaskNuc As Integer
        Dim MaskArea As Long
        Dim TmpLet As CLinea
        Dim TmpAre As CArea

        Rem eliminazione TREEVIEW
        If mPartizione.Assegnata Then
            ' Bit for this record in the parents' masks: Numero 3 gives 2^2 = 4. The loop clears
            ' that bit in the Partizione mask of each child "L" node's line and in the PartAreaCom
            ' mask of each child "A" node's area, looked up by the last two characters of the node
            ' name.
            MaskArea = CLng(2 ^ (mPartizione.Numero - 1))
            If Not (mParent Is Nothing) Then
                For Each Rad In Radice.Nodes
                    If Left(Rad.Name, 1) = "L" Then
                        TmpLet = mParent.Linee("L" & VB6.Format(Right(Rad.Name, 2), "00"))
                        MaskNuc = TmpLet.Partizione And Not MaskArea
                        TmpLet.Partizione = MaskNuc
                    End If
                    If Left(Rad.Name, 1) = "A" Then
                        TmpAre = mParent.Aree("A" & VB6.Format(Right(Rad.Name, 2), "00"))
                        MaskNuc = TmpAre.PartAreaCom And Not MaskArea
                        TmpAre.PartAreaCom = MaskNuc
                    End If
                Next Rad
            End If
            ' The node is removed even when mParent is Nothing and no masks were updated.
            Radice.Remove()
        End If
    End Sub

    ''' <summary>
    ''' Key names come from the current UI language, so a file exported in one language is not read
    ''' by Importa running in another. mParent must not be Nothing. OptPart is exported only for
    ''' DEFENDER panels.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        ' Booleans are written as "True" or "False", and Tipo and Ordine as two digits, for
        ' example 5 becomes "05".
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (1067)), CStr(mPartizione.Numero), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (1068)), CStr(mPartizione.Assegnata), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (1144)), Trim(mPartizione.Nome), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (1145)), Trim(mPartizione.Descrizione), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (1146)), Trim(CStr(mPartizione.Area)), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (1147)), Format(mPartizione.Tipo, "00"), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (1834)), Format(mPartizione.Ordine, "00"), NomeProFile)
        If GetFamigliaCentrale(mParent.ModelloCentrale) = PanelFamily.DEFENDER Then
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (5270)), CStr(mPartizione.OptPart), NomeProFile)
        End If
    End Sub

    Public Sub Importa(ByRef NomeProFile As String)
        Dim vNum As New VB6.FixedLengthString(5)
        Dim vAssegnata As New VB6.FixedLengthString(5)

        ' Missing numeric keys default to 1, and OptPart to 0. OptPart is read only for DEFENDER
        ' panels, so it keeps its old value otherwise. Importa assigns fields directly, so no
        ' ToBeSend or CRC side effects occur, and strSezione is not rebuilt.
        mPartizione.Numero = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & (1067)), 1, NomeProFile))
        Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (1068)), "", vAssegnata.Value, Len(vAssegnata.Value) + 1, NomeProFile)
        ' Only text equal to Falso.Value gives False. Any other text, including a missing key,
        ' gives True. The five-character buffer holds words up to that length.
        mPartizione.Assegnata = IIf(Trim(vAssegnata.Value) = Falso.Value, False, True)
        Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (1144)), "", mPartizione.Nome, Len(mPartizione.Nome) + 1, NomeProFile)
        Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & (1145)), "", mPartizione.Descrizione, Len(mPartizione.Descrizione), NomeProFile)
        mPartizione.Area = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & (1146)), 1, NomeProFile))
        mPartizione.Tipo = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & (1147)), 1, NomeProFile))
        mPartizione.Ordine = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & (1834)), 1, NomeProFile))
        If GetFamigliaCentrale(mParent.ModelloCentrale) = PanelFamily.DEFENDER Then
            mPartizione.OptPart = CByte(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & (5270)), 0, NomeProFile))
        End If
    End Sub
#End Region

#Region " used in 'create dblReport' method"

    ''' <summary>
    ''' Inserts or updates the row in rkPartizioni.Table keyed by Numero. The primary key is set on
    ''' each call because Rows.Find needs it. OptPart and ToBeSend are not written to the row.
    ''' UpdateData then saves the table.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim IsNew As Boolean = False
        Dim row As DataRow
        Dim table As DataTable = rkPartizioni.Table
        table.PrimaryKey = New DataColumn() {table.Columns("Numero")}
        If table.Rows.Count = 0 Then
            row = table.NewRow()
            IsNew = True
        Else
            row = table.Rows.Find(mPartizione.Numero)
            If row Is Nothing Then
                row = table.NewRow()
                IsNew = True
            End If
        End If
        row("IDChar") = "P"
        row("Numero") = mPartizione.Numero
        row("Nome") = Trim(mPartizione.Nome)
        row("Descrizione") = Trim(mPartizione.Descrizione)
        row("Assegnata") = mPartizione.Assegnata
        row("Tipo") = mPartizione.Tipo
        row("Area") = mPartizione.Area
        row("Ordine") = mPartizione.Ordine
        If IsNew Then
            table.Rows.Add(row)
        End If

        Call rkPartizioni.UpdateData()

        table = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Writes the fields directly instead of through the setters, so no ToBeSend flag, CRC clearing
    ''' or area marking happens.
    ''' </summary>
    Public Sub SganciaAreaComune()
        mPartizione.Ordine = 255
        mPartizione.Area = 0
        mPartizione.Assegnata = False
    End Sub

    ''' <summary>
    ''' Delegates to the value object, with the same partial-update behaviour on error.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        Return mPartizione.LoadFromXml(root)
    End Function

    Public Shared Function IsValidNode(ByVal root As Xml.XmlNode) As Boolean
        Return rkPartizioneVO.IsValidNode(root)
    End Function

End Class
