' Holds the settings of one keypad of a control panel in a working structure, rkKeyPadVO, and
' moves them between that structure and several stores: a 215-byte binary record, rkKeyPad,
' through FilePut and FileGet; a TASTIERA XML element; an INI section; a tree view node; and a row
' of the rkTastiere report table. Property setters compare the old and new values. On a change
' they mark the keypad ToBeSend or ask the parent CCentrale to reset a CRC and flag a send list,
' with CRC numbers chosen by panel family. Carica, Importa and LoadFromXml write the working
' structure directly, so they trigger none of that tracking. The constructor must size the arrays
' before any indexed access, and Numero must be read or set before Esporta or Importa, because
' only Numero builds the INI section name.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices

''' <summary>
''' Each instance keeps the CCentrale passed to New. AzioneTasto and UscitaTasto setters, Esporta,
''' Importa and CreaDBReport read the parent's ModelloCentrale without a null check, so those
''' members need a non-null parent. Setters that go through AzzeraCRC also work without one.
''' </summary>
Friend Class CTastiera
    'PRIVATE
    <StructLayout(LayoutKind.Sequential, Pack:=1)> Private Structure rkKeyPad

        ''' <summary>
        ''' One byte for the identifier character; VBFixedArray(0) gives a single element, matching
        ''' SizeConst 1.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> Dim IDChar() As Byte
        Dim Numero As Short

        ''' <summary>
        ''' The name takes 25 bytes; VBFixedArray(24) gives 25 elements because the attribute holds
        ''' the upper index, not the count.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=25), VBFixedArray(24)> Dim Nome() As Byte

        Dim Presente As Short
        Dim NLinee As Short

        ''' <summary>
        ''' The description takes 50 bytes, elements 0 to 49.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=50), VBFixedArray(49)> Dim Descrizione() As Byte
        Dim Escluso As Short
        Dim ModuloIngressi As Short
        ''' <summary>
        ''' Bit mask of areas. Bit n becomes report column Area(n + 1), so a value of 5 marks Area1
        ''' and Area3, and SgianciaAreaComune clears single bits.
        ''' </summary>
        Dim AreeTastiera As Byte
        Dim IlluminazioneTasti As Byte
        Dim IlluminazioneLCD As Byte
        Dim LED As Byte
        Dim Buzzer As Byte
        Dim TempoIlluminazione As Short
        Dim Contrasto As Short
        ''' <summary>
        ''' Three first-action slots for keys 1 to 3, indexes 0 to 2. The fourth key's action and
        ''' output are stored further down in AzioneTasto_3 and UscitaTasto_3, after ToBeSend, so
        ''' the layout keeps key 4 apart from these arrays.
        ''' </summary>
        <VBFixedArray(2)> Dim AzioneTasto() As Byte
        <VBFixedArray(2)> Dim UscitaTasto() As Short
        Dim ToBeSend As Short
        Dim AzioneTasto_3 As Byte
        Dim UscitaTasto_3 As Short
        ''' <summary>
        ''' Second actions and their outputs cover all four keys in one array each, elements 0 to 3,
        ''' unlike the first actions.
        ''' </summary>
        <VBFixedArray(3)> Dim SecondaAzioneTasto() As Byte
        <VBFixedArray(3)> Dim SecondaUscitaTasto() As Short
        ''' <summary>
        ''' Four Integer masks, one per key, which CreaDBReport decodes bit by bit into user lists;
        ''' together they take 16 of the 215 bytes.
        ''' </summary>
        <VBFixedArray(3)> Dim AbilitazioneSuperTasti() As Integer
        Dim ModelloTastiera As Byte
        Dim PartTotSuper As Byte
        ''' <summary>
        ''' Padding that brings the record to 215 bytes; init never assigns it.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=76), VBFixedArray(75)> Dim Void() As Byte
        ''' <summary>
        ''' Copies the working structure into this record. Text goes through StringToBytesArray and
        ''' the three flags through BooleanToUInt16; every other field is copied as it is. Salva
        ''' calls this right before FilePut.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkKeyPadVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            ' Flags are two-byte Short values in the record, which is why Escluso, Presente and
            ' ToBeSend each take two bytes of the layout.
            Escluso = BooleanToUInt16(valueObject.Escluso)
            Presente = BooleanToUInt16(valueObject.Presente)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)

            Numero = valueObject.Numero
            NLinee = valueObject.NLinee
            ModuloIngressi = valueObject.ModuloIngressi
            AreeTastiera = valueObject.AreeTastiera
            IlluminazioneTasti = valueObject.IlluminazioneTasti
            IlluminazioneLCD = valueObject.IlluminazioneLCD
            LED = valueObject.LED
            Buzzer = valueObject.Buzzer
            TempoIlluminazione = valueObject.TempoIlluminazione
            Contrasto = valueObject.Contrasto
            ' Arrays are reference types, so this copies the reference, not the elements. The
            ' record and the working structure share the same AzioneTasto, UscitaTasto,
            ' SecondaAzioneTasto, SecondaUscitaTasto and AbilitazioneSuperTasti arrays until one
            ' side is given a new array.
            AzioneTasto = valueObject.AzioneTasto
            UscitaTasto = valueObject.UscitaTasto

            AzioneTasto_3 = valueObject.AzioneTasto_3
            UscitaTasto_3 = valueObject.UscitaTasto_3
            SecondaAzioneTasto = valueObject.SecondaAzioneTasto
            SecondaUscitaTasto = valueObject.SecondaUscitaTasto
            AbilitazioneSuperTasti = valueObject.AbilitazioneSuperTasti
            ModelloTastiera = valueObject.ModelloTastiera
            PartTotSuper = valueObject.PartTotSuper

        End Sub
    End Structure

    ''' <summary>
    ''' In-memory form of a keypad that the class edits: text as String and flags as Boolean,
    ''' otherwise the same fields as rkKeyPad without Void. It also holds the XML save and load
    ''' code. Its arrays must be sized by Initialize before any indexed access.
    ''' </summary>
    Private Structure rkKeyPadVO

        Public IDChar As String
        Public Numero As Short
        Public Nome As String
        Public Presente As Boolean
        Public NLinee As Short
        Public Descrizione As String
        Public Escluso As Boolean
        Public ModuloIngressi As Short
        Public AreeTastiera As Byte
        Public IlluminazioneTasti As Byte
        Public IlluminazioneLCD As Byte
        Public LED As Byte
        Public Buzzer As Byte
        Public TempoIlluminazione As Short
        Public Contrasto As Short
        Public AzioneTasto() As Byte
        Public UscitaTasto() As Short
        Public ToBeSend As Boolean
        Public AzioneTasto_3 As Byte
        Public UscitaTasto_3 As Short
        Public SecondaAzioneTasto() As Byte
        Public SecondaUscitaTasto() As Short
        Public AbilitazioneSuperTasti() As Integer
        Public ModelloTastiera As Byte
        Public PartTotSuper As Byte
        ''' <summary>
        ''' Sizes the arrays to match rkKeyPad. Upper bound 2 gives three first-action slots; upper
        ''' bound 3 gives four second-action slots and four permission masks. ReDim without Preserve
        ''' discards earlier contents, so calling this after a load would zero those arrays.
        ''' </summary>
        Public Sub Initialize()
            ReDim AzioneTasto(2)
            ReDim UscitaTasto(2)
            ReDim SecondaAzioneTasto(3)
            ReDim SecondaUscitaTasto(3)
            ReDim AbilitazioneSuperTasti(3)
        End Sub
        ''' <summary>
        ''' Reverse of rkKeyPad.init, used by Carica after FileGet. Byte arrays become strings
        ''' through BytesArrayToString, the three Short flags become Boolean through
        ''' UInt16ToBoolean, and everything else is copied.
        ''' </summary>
        Public Sub init(ByVal record As rkKeyPad)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            Escluso = UInt16ToBoolean(record.Escluso)
            Presente = UInt16ToBoolean(record.Presente)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)

            Numero = record.Numero
            NLinee = record.NLinee
            ModuloIngressi = record.ModuloIngressi
            AreeTastiera = record.AreeTastiera
            IlluminazioneTasti = record.IlluminazioneTasti
            IlluminazioneLCD = record.IlluminazioneLCD
            LED = record.LED
            Buzzer = record.Buzzer
            TempoIlluminazione = record.TempoIlluminazione
            Contrasto = record.Contrasto
            ' As in rkKeyPad.init, the arrays are taken by reference, so after Carica this
            ' structure works on the arrays that FileGet filled in the record.
            AzioneTasto = record.AzioneTasto
            UscitaTasto = record.UscitaTasto

            AzioneTasto_3 = record.AzioneTasto_3
            UscitaTasto_3 = record.UscitaTasto_3
            SecondaAzioneTasto = record.SecondaAzioneTasto
            SecondaUscitaTasto = record.SecondaUscitaTasto
            AbilitazioneSuperTasti = record.AbilitazioneSuperTasti
            ModelloTastiera = record.ModelloTastiera
            PartTotSuper = record.PartTotSuper

        End Sub

        ''' <summary>
        ''' Appends one TASTIERA element under xmodinput, with one child element per field holding
        ''' that field's ToString text. Each array becomes a container element whose children carry
        ''' the array name plus the index, for example AzioneTasto0 to AzioneTasto2. LoadFromXml
        ''' reads this shape back, matching scalars by name and array children by position.
        ''' </summary>
        Public Sub SaveXml(ByVal xmodinput As Xml.XmlNode)
            ' Salva passes its node straight through, so a Nothing node skips the XML copy while
            ' the binary record is still written.
            If xmodinput Is Nothing Then
                Exit Sub
            End If
            Dim xNodeP As Xml.XmlNode
            Dim xnode As Xml.XmlNode
            Dim i As Integer

            ' CreateNode is called on the input node's OwnerDocument so the new element belongs to
            ' the same document and can be appended to its tree.
            xNodeP = xmodinput.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TASTIERA", "")
            xmodinput.AppendChild(xNodeP)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            ' IDChar, Nome and Descrizione must not be Nothing here, because calling ToString on a
            ' Nothing String throws. The constructor sets them to T and to empty strings.
            xnode.InnerText = IDChar.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            xnode.InnerText = Nome.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Descrizione", "")
            xnode.InnerText = Descrizione.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Escluso", "")
            ' Boolean.ToString writes True or False, which are the forms Convert.ToBoolean accepts
            ' when LoadFromXml reads them back.
            xnode.InnerText = Escluso.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Presente", "")
            xnode.InnerText = Presente.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            xnode.InnerText = Numero.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "NLinee", "")
            xnode.InnerText = NLinee.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "ModuloIngressi", "")
            xnode.InnerText = ModuloIngressi.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AreeTastiera", "")
            xnode.InnerText = AreeTastiera.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IlluminazioneTasti", "")
            xnode.InnerText = IlluminazioneTasti.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IlluminazioneLCD", "")
            xnode.InnerText = IlluminazioneLCD.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "LED", "")
            xnode.InnerText = LED.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Buzzer", "")
            xnode.InnerText = Buzzer.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TempoIlluminazione", "")
            xnode.InnerText = TempoIlluminazione.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Contrasto", "")
            xnode.InnerText = Contrasto.ToString
            xNodeP.AppendChild(xnode)

            ' Each array is written only when it exists and has elements. With the sizes from
            ' Initialize this container gets three children.
            If Not AzioneTasto Is Nothing And AzioneTasto.Length > 0 Then
                xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AzioneTasto", "")
                xNodeP.AppendChild(xnode)
                Dim child As Xml.XmlNode
                For i = 0 To AzioneTasto.Length - 1
                    child = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AzioneTasto" & i.ToString, "")
                    child.InnerText = AzioneTasto(i).ToString
                    xnode.AppendChild(child)
                Next
            End If
            If Not UscitaTasto Is Nothing And UscitaTasto.Length > 0 Then
                xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "UscitaTasto", "")
                xNodeP.AppendChild(xnode)
                Dim child As Xml.XmlNode
                For i = 0 To UscitaTasto.Length - 1
                    child = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "UscitaTasto" & i.ToString, "")
                    child.InnerText = UscitaTasto(i).ToString
                    xnode.AppendChild(child)
                Next
            End If
            ' Key 4's first action and output are plain elements rather than array children,
            ' mirroring their separate fields.
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AzioneTasto_3", "")
            xnode.InnerText = AzioneTasto_3.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "UscitaTasto_3", "")
            xnode.InnerText = UscitaTasto_3.ToString
            xNodeP.AppendChild(xnode)

            If Not SecondaAzioneTasto Is Nothing And SecondaAzioneTasto.Length > 0 Then
                xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "SecondaAzioneTasto", "")
                xNodeP.AppendChild(xnode)
                Dim child As Xml.XmlNode
                For i = 0 To SecondaAzioneTasto.Length - 1
                    child = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "SecondaAzioneTasto" & i.ToString, "")
                    child.InnerText = SecondaAzioneTasto(i).ToString
                    xnode.AppendChild(child)
                Next
            End If
            If Not UscitaTasto Is Nothing And SecondaUscitaTasto.Length > 0 Then
                xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "SecondaUscitaTasto", "")
                xNodeP.AppendChild(xnode)
                Dim child As Xml.XmlNode
                For i = 0 To SecondaUscitaTasto.Length - 1
                    child = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "SecondaUscitaTasto" & i.ToString, "")
                    child.InnerText = SecondaUscitaTasto(i).ToString
                    xnode.AppendChild(child)
                Next
            End If
            If Not AbilitazioneSuperTasti Is Nothing And AbilitazioneSuperTasti.Length > 0 Then
                xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AbilitazioneSuperTasti", "")
                xNodeP.AppendChild(xnode)
                Dim child As Xml.XmlNode
                For i = 0 To AbilitazioneSuperTasti.Length - 1
                    child = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AbilitazioneSuperTasti" & i.ToString, "")
                    child.InnerText = AbilitazioneSuperTasti(i).ToString
                    xnode.AppendChild(child)
                Next
            End If
            ' The model and PartTotSuper are written last; the order does not matter on load,
            ' which matches elements by name.
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "ModelloTastiera", "")
            xnode.InnerText = ModelloTastiera.ToString
            xNodeP.AppendChild(xnode)
            xnode = xNodeP.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "PartTotSuper", "")
            xnode.InnerText = PartTotSuper.ToString
            xNodeP.AppendChild(xnode)
        End Sub

        ''' <summary>
        ''' Compares only the element name with TASTIERA, case-sensitively; attributes and children
        ''' are not examined, and a Nothing node throws.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            If node.Name = "TASTIERA" Then
                Return True
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' Expects root to be the TASTIERA element itself and walks its direct children. Fields
        ''' without a matching element keep their current values, and unknown element names are
        ''' ignored. Returns True only if every child converted. On the first exception the loop
        ''' stops, fields already set stay set, and the result is False.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim cNode As Xml.XmlNode
            Dim sErr As String = String.Empty
            Dim lRet As Boolean = False
            Try
                Dim i As Integer
                For Each cNode In root.ChildNodes
                    ' sErr holds the name of the element being processed and later the exception
                    ' message, but neither is passed back to the caller.
                    sErr = cNode.Name
                    Select Case cNode.Name
                        Case "IDChar"
                            IDChar = cNode.InnerText
                        Case "Numero"
                            ' Convert.ToInt32 yields an Integer that is narrowed into the Short
                            ' field. A number outside the Short range raises an overflow, which
                            ' the Catch turns into a False result.
                            Numero = System.Convert.ToInt32(cNode.InnerText)
                        Case "Nome"
                            Nome = cNode.InnerText
                        Case "Presente"
                            ' Accepts True or False in any letter case, as SaveXml writes them;
                            ' any other text throws and ends the load with False.
                            Presente = System.Convert.ToBoolean(cNode.InnerText)
                        Case "NLinee"
                            NLinee = System.Convert.ToInt32(cNode.InnerText)
                        Case "Descrizione"
                            Descrizione = cNode.InnerText
                        Case "Escluso"
                            Escluso = System.Convert.ToBoolean(cNode.InnerText)
                        Case "ModuloIngressi"
                            ModuloIngressi = System.Convert.ToInt32(cNode.InnerText)
                        Case "AreeTastiera"
                            AreeTastiera = System.Convert.ToByte(cNode.InnerText)
                        Case "IlluminazioneTasti"
                            IlluminazioneTasti = System.Convert.ToByte(cNode.InnerText)
                        Case "IlluminazioneLCD"
                            IlluminazioneLCD = System.Convert.ToByte(cNode.InnerText)
                        Case "LED"
                            LED = System.Convert.ToByte(cNode.InnerText)
                        Case "Buzzer"
                            Buzzer = System.Convert.ToByte(cNode.InnerText)
                        Case "TempoIlluminazione"
                            TempoIlluminazione = System.Convert.ToInt32(cNode.InnerText)
                        Case "Contrasto"
                            Contrasto = System.Convert.ToInt32(cNode.InnerText)
                        ' Array children are matched by position, not by their indexed names, so
                        ' the first child fills slot 0 whatever it is called. The Exit For skips
                        ' children beyond the array's length. The array must already be sized, or
                        ' reading Length throws.
                        Case "AzioneTasto"
                            For i = 0 To cNode.ChildNodes.Count - 1
                                If i > AzioneTasto.Length - 1 Then Exit For
                                AzioneTasto(i) = System.Convert.ToByte(cNode.ChildNodes(i).InnerText)
                            Next
                        Case "UscitaTasto"
                            For i = 0 To cNode.ChildNodes.Count - 1
                                If i > UscitaTasto.Length - 1 Then Exit For
                                UscitaTasto(i) = System.Convert.ToInt32(cNode.ChildNodes(i).InnerText)
                            Next
                        Case "AzioneTasto_3"
                            AzioneTasto_3 = System.Convert.ToByte(cNode.InnerText)
                        Case "UscitaTasto_3"
                            UscitaTasto_3 = System.Convert.ToInt32(cNode.InnerText)
                        Case "SecondaAzioneTasto"
                            For i = 0 To cNode.ChildNodes.Count - 1
                                If i > SecondaAzioneTasto.Length - 1 Then Exit For
                                SecondaAzioneTasto(i) = System.Convert.ToByte(cNode.ChildNodes(i).InnerText)
                            Next
                        Case "SecondaUscitaTasto"
                            For i = 0 To cNode.ChildNodes.Count - 1
                                If i > SecondaUscitaTasto.Length - 1 Then Exit For
                                SecondaUscitaTasto(i) = System.Convert.ToInt32(cNode.ChildNodes(i).InnerText)
                            Next
                        Case "AbilitazioneSuperTasti"
                            For i = 0 To cNode.ChildNodes.Count - 1
                                If i > AbilitazioneSuperTasti.Length - 1 Then Exit For
                                AbilitazioneSuperTasti(i) = System.Convert.ToInt32(cNode.ChildNodes(i).InnerText)
                            Next
                        Case "ModelloTastiera"
                            ModelloTastiera = System.Convert.ToByte(cNode.InnerText)
                        Case "PartTotSuper"
                            PartTotSuper = System.Convert.ToByte(cNode.InnerText)
                    End Select
                Next
                ' Reached only when every child was handled without an exception.
                lRet = True
            Catch ex As Exception
                ' The message is kept only locally; the caller sees just the False return.
                sErr = ex.Message

            End Try
            Return lRet
        End Function

    End Structure
    ''' <summary>
    ''' Backing field of XNode. Salva's parameter has the same name and shadows this field, so Salva
    ''' writes XML under the node it is passed, not under this one.
    ''' </summary>
    Private xmlParentNode As Xml.XmlNode
    Public Property XNode() As Xml.XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(ByVal Value As Xml.XmlNode)
            xmlParentNode = Value
        End Set
    End Property
    ''' <summary>
    ''' Owning panel. Setters use its EditEnabled, ModelloCentrale, AzzeraCRC and ToBeSent lists,
    ''' and CreaDBReport looks up output, user and partition names through its Uscite, Utenti and
    ''' Partizioni collections.
    ''' </summary>
    Private mParent As CCentrale 'riferimento al padre
    ''' <summary>
    ''' Set to False by the constructor and otherwise changed only through HasBeenRead; nothing else
    ''' in this class reads it.
    ''' </summary>
    Private bHasBeenRead As Boolean
    ''' <summary>
    ''' Working copy of the keypad. Every property reads and writes it, and Salva, Carica, Esporta,
    ''' Importa and LoadFromXml move it to and from storage.
    ''' </summary>
    Private mKeyPad As rkKeyPadVO
    ''' <summary>
    ''' INI section name: the text of string 1072, a space, and the number, so keypad 3 gets that
    ''' text followed by " 3". Only Numero's getter and setter build it, so one of them must run
    ''' before Esporta or Importa, which both use it. Carica and Importa change the number without
    ''' rebuilding it.
    ''' </summary>
    Private strSezione As String
    ''' <summary>
    ''' Returns the identifier character as loaded. There is no setter; the constructor sets it to
    ''' T.
    ''' </summary>
    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mKeyPad.IDChar
        End Get
    End Property
    Property HasBeenRead() As Boolean
        Get
            HasBeenRead = bHasBeenRead
        End Get
        Set(ByVal Value As Boolean)
            bHasBeenRead = Value
        End Set
    End Property

    ''' <summary>
    ''' Every tracked change comes here. ToBeSend is set in every case, even with no parent or with
    ''' editing disabled. When the parent allows editing, it is also asked to reset a CRC whose
    ''' number depends on the panel family. Families other than CE64 and DEFENDER get only the
    ''' ToBeSend flag.
    ''' </summary>
    Private Sub AzzeraCRC()
        mKeyPad.ToBeSend = True
        If Not mParent Is Nothing Then
            If Not mParent.EditEnabled Then Exit Sub
            Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                Case Pelromex.Utils.PanelFamily.CE64 ' move tastiera with NT/T tastiere
                    Call mParent.AzzeraCRC(53)
                Case Pelromex.Utils.PanelFamily.DEFENDER
                    Call mParent.AzzeraCRC(21)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Exposes the stored Short as a Byte, so the property type limits keypad numbers to 0 to 255.
    ''' </summary>
    Public Property Numero() As Byte
        Get
            Numero = mKeyPad.Numero

            ' Reading the number also rebuilds strSezione. A plain getter call therefore has this
            ' side effect and is enough to prepare the section name for Esporta and Importa.
            strSezione = GetLocaleString(IDLingua, "str" & 1072) & " " & mKeyPad.Numero
        End Get
        Set(ByVal Value As Byte)
            ' AzzeraCRC runs only when the number actually changes; the new value and the section
            ' name are stored either way.
            If mKeyPad.Numero <> Value Then Call AzzeraCRC()
            mKeyPad.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str" & 1072) & " " & mKeyPad.Numero
        End Set
    End Property
    ''' <summary>
    ''' A change in presence flags the first entry of the parent's module list for sending and
    ''' resets a CRC that depends on the family; DEFENDER resets two. Unlike AzzeraCRC, this keypad's
    ''' ToBeSend is not set. With no parent, or with editing disabled, nothing is flagged, but the
    ''' value is still stored.
    ''' </summary>
    Public Property Presente() As Boolean
        Get
            Presente = mKeyPad.Presente
        End Get
        Set(ByVal Value As Boolean)
            If mKeyPad.Presente <> Value Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Modules(0) = True
                        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Pelromex.Utils.PanelFamily.CE64 ' move tastiera with NT/T tastiere
                                Call mParent.AzzeraCRC(79)
                            Case Pelromex.Utils.PanelFamily.DEFENDER
                                Call mParent.AzzeraCRC(21)
                                Call mParent.AzzeraCRC(19)
                        End Select
                    End If
                End If
            End If
            mKeyPad.Presente = Value
        End Set
    End Property
    Public Property Descrizione() As String
        Get
            ' The stored text is returned trimmed, so leading or trailing spaces set through the
            ' setter do not show.
            Descrizione = Trim(mKeyPad.Descrizione)
        End Get
        Set(ByVal Value As String)
            ' No change tracking runs here: editing the description neither sets ToBeSend nor
            ' resets a CRC.
            mKeyPad.Descrizione = Value
        End Set
    End Property
    Public Property Nome() As String
        Get
            Nome = Trim(mKeyPad.Nome)
        End Get
        Set(ByVal Value As String)
            ' Old and new names are compared after trimming, so a change only in surrounding
            ' spaces does not count as a change. The untrimmed value is still stored below.
            If StrComp(Trim(mKeyPad.Nome), Trim(Value)) <> 0 Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        ' Flags entry 7 of the parent's name send list instead of this keypad's
                        ' ToBeSend. It also resets CRC 61 on CE64 or CRC 47 on DEFENDER; other
                        ' families get only the flag.
                        mParent.ToBeSent_Nomi(7) = True
                        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Pelromex.Utils.PanelFamily.CE64 ' move tastiera with NT/T tastiere
                                Call mParent.AzzeraCRC(61)
                            Case Pelromex.Utils.PanelFamily.DEFENDER
                                Call mParent.AzzeraCRC(47)
                        End Select
                    End If
                End If
            End If
            mKeyPad.Nome = Value
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as the setters that follow: compare with the stored value, call AzzeraCRC only
    ''' on a change, then store.
    ''' </summary>
    Public Property NLinee() As Short
        Get
            NLinee = mKeyPad.NLinee
        End Get
        Set(ByVal Value As Short)

            If mKeyPad.NLinee <> Value Then Call AzzeraCRC()
            mKeyPad.NLinee = Value
        End Set
    End Property
    ''' <summary>
    ''' Handles a change like Presente does, except that CRC 79 is reset for every family rather
    ''' than chosen by family. This keypad's ToBeSend is not set.
    ''' </summary>
    Public Property Escluso() As Boolean
        Get
            Escluso = mKeyPad.Escluso
        End Get
        Set(ByVal Value As Boolean)
            If mKeyPad.Escluso <> Value Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Modules(0) = True
                        Call mParent.AzzeraCRC(79)
                    End If
                End If
            End If
            mKeyPad.Escluso = Value
        End Set
    End Property
    Public Property ModuloIngressi() As Short
        Get
            ModuloIngressi = mKeyPad.ModuloIngressi
        End Get
        Set(ByVal Value As Short)
            If mKeyPad.ModuloIngressi <> Value Then Call AzzeraCRC()
            mKeyPad.ModuloIngressi = Value
        End Set
    End Property
    ''' <summary>
    ''' Bit mask of areas, as described on the record field. SgianciaAreaComune edits it without
    ''' going through this setter.
    ''' </summary>
    Public Property AreeTastiera() As Byte
        Get
            AreeTastiera = mKeyPad.AreeTastiera
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.AreeTastiera <> Value Then Call AzzeraCRC()
            mKeyPad.AreeTastiera = Value
        End Set
    End Property
    Public Property IlluminazioneTasti() As Byte
        Get
            IlluminazioneTasti = mKeyPad.IlluminazioneTasti
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.IlluminazioneTasti <> Value Then Call AzzeraCRC()
            mKeyPad.IlluminazioneTasti = Value
        End Set
    End Property
    Public Property IlluminazioneLCD() As Byte
        Get
            IlluminazioneLCD = mKeyPad.IlluminazioneLCD
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.IlluminazioneLCD <> Value Then Call AzzeraCRC()
            mKeyPad.IlluminazioneLCD = Value
        End Set
    End Property
    Public Property LED() As Byte
        Get
            LED = mKeyPad.LED
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.LED <> Value Then Call AzzeraCRC()
            mKeyPad.LED = Value
        End Set
    End Property
    Public Property Buzzer() As Byte
        Get
            Buzzer = mKeyPad.Buzzer
        End Get
        Set(ByVal Value As Byte)
            If mKeyPad.Buzzer <> Value Then Call AzzeraCRC()
            mKeyPad.Buzzer = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as a raw step. CreaDBReport reports it as (value + 1) * 15, so 0 shows as 15 and 3 as
    ''' 60.
    ''' </summary>
    Public Property TempoIlluminazione() As Short
        Get
            TempoIlluminazione = mKeyPad.TempoIlluminazione
        End Get
        Set(ByVal Value As Short)
            If mKeyPad.TempoIlluminazione <> Value Then Call AzzeraCRC()
            mKeyPad.TempoIlluminazione = Value
        End Set
    End Property
    Public Property Contrasto() As Short
        Get
            Contrasto = mKeyPad.Contrasto
        End Get
        Set(ByVal Value As Short)
            If mKeyPad.Contrasto <> Value Then Call AzzeraCRC()
            mKeyPad.Contrasto = Value
        End Set
    End Property
    ''' <summary>
    ''' Default property, so an instance can be indexed directly with a key number. Keys 0 to 2 read
    ''' the array and key 3 reads AzioneTasto_3. Any other key returns 0, because the result is
    ''' never assigned.
    ''' </summary>
    Default Public Property AzioneTasto(ByVal Tasto As Byte) As Byte 'gestore all_array
        Get
            Select Case Tasto
                Case 0 To 2
                    AzioneTasto = mKeyPad.AzioneTasto(Tasto)
                Case 3
                    AzioneTasto = mKeyPad.AzioneTasto_3
            End Select
        End Get
        Set(ByVal Value As Byte)
            ' The setter reads mParent, so the keypad needs a parent. On CE64 panels only keys
            ' 0 to 2 are valid indexes. For families other than CE64 and DEFENDER the value is not
            ' stored.
            Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                Case Pelromex.Utils.PanelFamily.CE64
                    If mKeyPad.AzioneTasto(Tasto) <> Value Then Call AzzeraCRC()
                    mKeyPad.AzioneTasto(Tasto) = Value
                Case Pelromex.Utils.PanelFamily.DEFENDER
                    Select Case Tasto
                        Case 0 To 2
                            If mKeyPad.AzioneTasto(Tasto) <> Value Then Call AzzeraCRC()
                            mKeyPad.AzioneTasto(Tasto) = Value
                        Case 3
                            If mKeyPad.AzioneTasto_3 <> Value Then Call AzzeraCRC()
                            mKeyPad.AzioneTasto_3 = Value
                    End Select
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Same split as AzioneTasto. What the value means depends on the key's action: an output or
    ''' user index, or on DEFENDER a partition bit mask, as CreaDBReport decodes it.
    ''' </summary>
    Public Property UscitaTasto(ByVal Tasto As Byte) As Short
        Get
            ' Reads follow the same split as AzioneTasto and need no parent; a key above 3 returns
            ' 0.
            Select Case Tasto
                Case 0 To 2
                    UscitaTasto = mKeyPad.UscitaTasto(Tasto)
                Case 3
                    UscitaTasto = mKeyPad.UscitaTasto_3
            End Select
        End Get
        Set(ByVal Value As Short)
            ' Follows the same family rules and parent requirement as the AzioneTasto setter,
            ' comparing with the old slot before storing.
            Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                Case Pelromex.Utils.PanelFamily.CE64
                    If mKeyPad.UscitaTasto(Tasto) <> Value Then Call AzzeraCRC()
                    mKeyPad.UscitaTasto(Tasto) = Value
                Case Pelromex.Utils.PanelFamily.DEFENDER
                    Select Case Tasto
                        Case 0 To 2
                            If mKeyPad.UscitaTasto(Tasto) <> Value Then Call AzzeraCRC()
                            mKeyPad.UscitaTasto(Tasto) = Value
                        Case 3
                            If mKeyPad.UscitaTasto_3 <> Value Then Call AzzeraCRC()
                            mKeyPad.UscitaTasto_3 = Value
                    End Select
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Plain flag: setting it runs no tracking. AzzeraCRC sets it to True on every tracked change.
    ''' Within this class it is otherwise changed only by this setter, the constructor and the load
    ''' paths.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            ToBeSend = mKeyPad.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mKeyPad.ToBeSend = Value
        End Set
    End Property


    ''' <summary>
    ''' Indexes 0 to 3 go straight to the four-slot array with no family check; a larger index
    ''' throws IndexOutOfRangeException. Changes go through AzzeraCRC, which also works without a
    ''' parent.
    ''' </summary>
    Public Property SecondaAzioneTasto(ByVal Tasto As Byte) As Byte 'gestore all_array
        Get

            SecondaAzioneTasto = mKeyPad.SecondaAzioneTasto(Tasto)
        End Get
        Set(ByVal Value As Byte)
            If Value <> mKeyPad.SecondaAzioneTasto(Tasto) Then Call AzzeraCRC()
            mKeyPad.SecondaAzioneTasto(Tasto) = Value
        End Set
    End Property
    ''' <summary>
    ''' Same rules as SecondaAzioneTasto: four slots, no family check, AzzeraCRC on a change.
    ''' CreaDBReport decodes the value the same way it decodes UscitaTasto.
    ''' </summary>
    Public Property SecondaUscitaTasto(ByVal Tasto As Byte) As Short
        Get
            SecondaUscitaTasto = mKeyPad.SecondaUscitaTasto(Tasto)
        End Get
        Set(ByVal Value As Short)
            If Value <> mKeyPad.SecondaUscitaTasto(Tasto) Then Call AzzeraCRC()
            mKeyPad.SecondaUscitaTasto(Tasto) = Value
        End Set
    End Property
    ''' <summary>
    ''' Four Integer bit masks, one per key. CreaDBReport lists bit i below NMAX_UTENTI_PROTOCOLLO
    ''' as user number i + 1, and bit NMAX_UTENTI_PROTOCOLLO as the name of master XM1.
    ''' </summary>
    Public Property AbilitazioneSuperTasti(ByVal Index As Byte) As Integer
        Get
            AbilitazioneSuperTasti = mKeyPad.AbilitazioneSuperTasti(Index)
        End Get
        Set(ByVal Value As Integer)
            If Value <> mKeyPad.AbilitazioneSuperTasti(Index) Then Call AzzeraCRC()
            mKeyPad.AbilitazioneSuperTasti(Index) = Value
        End Set
    End Property
    ''' <summary>
    ''' No change tracking: setting the model neither sets ToBeSend nor resets a CRC.
    ''' </summary>
    Public Property ModelloTastiera() As Byte
        Get
            ModelloTastiera = mKeyPad.ModelloTastiera
        End Get
        Set(ByVal Value As Byte)
            mKeyPad.ModelloTastiera = Value
        End Set
    End Property

    ''' <summary>
    ''' Bit mask read by CreaDBReport. Bits 0 to 3 go with the first actions of keys 1 to 4, and
    ''' bits 4 to 7 with the second actions. For example, 5 sets bits 0 and 2, so keys 1 and 3 show
    ''' string 1974 when their action is 1 to 3.
    ''' </summary>
    Public Property PartTotSuper() As Byte
        Get
            PartTotSuper = mKeyPad.PartTotSuper
        End Get
        Set(ByVal Value As Byte)
            If Value <> mKeyPad.PartTotSuper Then AzzeraCRC()
            mKeyPad.PartTotSuper = Value
        End Set
    End Property
    ''' <summary>
    ''' Sets up a fresh keypad: checks the record layout, stores the parent and fills the working
    ''' structure with defaults. Values are written straight into mKeyPad, so no CRC reset happens
    ''' and ToBeSend ends False.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim D As rkKeyPad
        ' Len of the record follows the field types and the VBFixedArray sizes. Any result other
        ' than 215 means the layout no longer matches the binary files; a message box reports it,
        ' but construction continues.
        If Len(D) <> 215 Then MessageBox.Show(Me.ToString() & " record size invalid " & Len(D))
        mParent = parent
        bHasBeenRead = False
        With mKeyPad
            .Nome = ""
            .Descrizione = ""
            ' Must run before the array elements below are set, because the arrays are Nothing
            ' until ReDim sizes them. AbilitazioneSuperTasti keeps the zeros that ReDim gives it.
            Call .Initialize()
            .IDChar = "T"
            ' False converts to 0 for the Short field.
            .NLinee = False
            .AreeTastiera = 1
            .Contrasto = 17
            .TempoIlluminazione = 0
            .IlluminazioneTasti = 0
            .IlluminazioneLCD = 0
            .LED = 1
            ' &H1F is 31, the same fallback that Importa uses for Buzzer.
            .Buzzer = &H1F
            .Escluso = False
            .AzioneTasto(0) = 0
            .AzioneTasto(1) = 0
            .AzioneTasto(2) = 0
            .AzioneTasto_3 = 0
            .UscitaTasto(0) = 0
            .UscitaTasto(1) = 0
            .UscitaTasto(2) = 0
            .UscitaTasto_3 = 0
            .SecondaAzioneTasto(0) = 0
            .SecondaAzioneTasto(1) = 0
            .SecondaAzioneTasto(2) = 0
            .SecondaAzioneTasto(3) = 0
            .SecondaUscitaTasto(0) = 0
            .SecondaUscitaTasto(1) = 0
            .SecondaUscitaTasto(2) = 0
            .SecondaUscitaTasto(3) = 0
            .ModelloTastiera = 1
            ' Numero stays 0 and strSezione stays unset until Numero is read or written.
            .ToBeSend = False
        End With
    End Sub
    ''' <summary>
    ''' The only constructor. The parent may be Nothing for setters that go through AzzeraCRC, but
    ''' several other members need it.
    ''' </summary>
    Public Sub New(ByVal parent As CCentrale)
        MyBase.New()
        Call Class_Initialize_Renamed(parent)
    End Sub
    ''' <summary>
    ''' Writes this keypad as one binary record at position pos of file FileNr, and as a TASTIERA
    ''' element under xmlParentNode. The binary write comes first, so a Nothing node still saves the
    ''' record. Returns the record length, 215 when the size check passed.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer
        Dim Record As rkKeyPad
        ' The record shares the working structure's arrays, as described on rkKeyPad.init, and
        ' FilePut reads them through the record.
        Record.init(mKeyPad)
        ' FilePut writes the record in the VBFixedArray layout at record position pos.
        FilePut(FileNr, Record, pos)
        mKeyPad.SaveXml(xmlParentNode)
        ' Len of the structure is its fixed record size, not the length of the text it holds.
        Return Len(Record)
    End Function

    ''' <summary>
    ''' Reads record RkNr from file FileNr into a fresh record and converts it into the working
    ''' structure, then returns the record length. No change tracking runs, strSezione is not
    ''' rebuilt, and ToBeSend takes whatever value the record holds.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim Record As New rkKeyPad
        ' FileGet fills the fixed-size fields according to the VBFixedArray bounds, so the file
        ' must have been written with the same layout.
        FileGet(FileNr, Record, RkNr)
        mKeyPad.init(Record)
        Return Len(Record)

    End Function
    ''' <summary>
    ''' Adds a child node under Radice, for a present keypad only. Key and text use the number
    ''' padded to two digits: keypad 3 gives key T03 and text "T03: " followed by the trimmed name.
    ''' The last argument, 14, is the image index.
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If mKeyPad.Presente = False Then Exit Sub
        With mKeyPad
            Radice.Nodes.Add("T" & VB6.Format(.Numero, "00"), "T" & VB6.Format(.Numero, "00") & ": " & Trim(.Nome), 14)
        End With
    End Sub
    ''' <summary>
    ''' Here Radice is the keypad's own node, which is removed from its parent, whereas AggiungiNodo
    ''' receives the parent node. The selection is cleared first whenever it is this node, even for
    ''' an absent keypad.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Not tvwCorr.SelectedNode Is Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then tvwCorr.SelectedNode = Nothing

        With mKeyPad
            ' AggiungiNodo never adds a node for an absent keypad, so there is nothing to remove.
            If .Presente = False Then Exit Sub
            Radice.Remove()
        End With
    End Sub
    ''' <summary>
    ''' Writes one INI section named by strSezione. Key names come from GetLocaleString with the
    ''' current IDLingua, so Importa must run with the same language to find them. CE64 panels
    ''' export keys 1 to 3 only. DEFENDER adds key 4, the second actions, the super key permissions, the
    ''' model and PartTotSuper.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        ' i serves only as the index of the super key loop.
        Dim i As Byte
        With mKeyPad
            ' The number and the common settings come first and are written for every family, even
            ' one that matches neither case below.
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1067), CStr(.Numero), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1319), Trim(.Nome), NomeProFile)
            ' Booleans go through CStr, which writes True or False; Importa compares the text it
            ' reads with Falso.Value.
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1069), CStr(.Presente), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1320), Trim(CStr(.NLinee)), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1321), Trim(.Descrizione), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1322), Trim(CStr(.Escluso)), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1323), Trim(CStr(.ModuloIngressi)), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1324), Trim(CStr(.AreeTastiera)), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1325), Trim(CStr(.IlluminazioneTasti)), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1326), Trim(CStr(.IlluminazioneLCD)), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1327), Trim(CStr(.LED)), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1328), Trim(CStr(.Buzzer)), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1329), Trim(CStr(.TempoIlluminazione)), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1330), Trim(CStr(.Contrasto)), NomeProFile)

            ' Key 1 to 3 actions are common to both families; their outputs follow inside the
            ' family cases.
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1331), Trim(CStr(.AzioneTasto(0))), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1332), Trim(CStr(.AzioneTasto(1))), NomeProFile)
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1333), Trim(CStr(.AzioneTasto(2))), NomeProFile)
            Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                Case Pelromex.Utils.PanelFamily.CE64
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1334), Trim(CStr(.UscitaTasto(0))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1335), Trim(CStr(.UscitaTasto(1))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1336), Trim(CStr(.UscitaTasto(2))), NomeProFile)
                    'fine case 0 - old tastiere
                Case Pelromex.Utils.PanelFamily.DEFENDER
                    ' Key 4's names append " 4 :" to a base string, and the second-action names
                    ' below prefix string 5610 to the first-action names, so both sets stay
                    ' distinct within the section.
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1343) & " 4 :", Trim(CStr(.AzioneTasto_3)), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1334), Trim(CStr(.UscitaTasto(0))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1335), Trim(CStr(.UscitaTasto(1))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1336), Trim(CStr(.UscitaTasto(2))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1160) & " 4 :", Trim(CStr(.UscitaTasto_3)), NomeProFile)

                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1331), Trim(CStr(.SecondaAzioneTasto(0))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1332), Trim(CStr(.SecondaAzioneTasto(1))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1333), Trim(CStr(.SecondaAzioneTasto(2))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 4 :", Trim(CStr(.SecondaAzioneTasto(3))), NomeProFile)

                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1334), Trim(CStr(.SecondaUscitaTasto(0))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1335), Trim(CStr(.SecondaUscitaTasto(1))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1336), Trim(CStr(.SecondaUscitaTasto(2))), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 4 :", Trim(CStr(.SecondaUscitaTasto(3))), NomeProFile)

                    ' Writes one entry per super key, named by string 5611, the index and " :".
                    ' The loop runs NMAX_SUPERTASTI times and indexes the four-slot mask array.
                    For i = 0 To NMAX_SUPERTASTI - 1
                        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5611) & CStr(i) & " :", Trim(CStr(.AbilitazioneSuperTasti(i))), NomeProFile)
                    Next i
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5612), CStr(.ModelloTastiera), NomeProFile)
                    Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5613), CStr(.PartTotSuper), NomeProFile)
                    ' fine case 1 - controllori con gestore rt7
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Reads back the section that Esporta wrote, using the same key names and family split. It
    ''' writes straight into mKeyPad, so no CRC reset or ToBeSend happens. The section comes from
    ''' strSezione, and reading Numero here does not rebuild it.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim i As Byte
        ' Five-character buffer for the two Boolean entries.
        Dim vTmp As New VB6.FixedLengthString(5)
        With mKeyPad
            ' Every read has a fallback for a missing key: number 1 here, 1 for most display
            ' settings, &H1F for Buzzer and 0 for the rest. These differ from the constructor's
            ' defaults; for example Contrasto falls back to 0 here and is 17 in the constructor.
            .Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
            Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1319), "", .Nome, Len(.Nome) + 1, NomeProFile)
            Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1069), "", vTmp.Value, Len(vTmp.Value) + 1, NomeProFile)
            ' Any text that does not equal Falso.Value counts as True.
            .Presente = IIf(vTmp.Value = Falso.Value, False, True)
            .NLinee = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1320), 0, NomeProFile)
            Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1321), "", .Descrizione, Len(.Descrizione) + 1, NomeProFile)
            Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1322), "", vTmp.Value, Len(vTmp.Value) + 1, NomeProFile)
            .Escluso = IIf(vTmp.Value = Falso.Value, False, True)
            .ModuloIngressi = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1323), 1, NomeProFile)
            .AreeTastiera = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1324), 1, NomeProFile)
            .IlluminazioneTasti = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1325), 1, NomeProFile)
            .IlluminazioneLCD = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1326), 1, NomeProFile)
            .LED = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1327), 1, NomeProFile)
            .Buzzer = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1328), &H1F, NomeProFile)
            .TempoIlluminazione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1329), 0, NomeProFile)
            .Contrasto = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1330), 0, NomeProFile)

            .AzioneTasto(0) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1331), 0, NomeProFile)
            .AzioneTasto(1) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1332), 0, NomeProFile)
            .AzioneTasto(2) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1333), 0, NomeProFile)
            ' Reads the parent's model, so Importa needs a parent. Families other than CE64 and
            ' DEFENDER keep their current outputs.
            Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                Case Pelromex.Utils.PanelFamily.CE64
                    .UscitaTasto(0) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1334), 0, NomeProFile)
                    .UscitaTasto(1) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1335), 0, NomeProFile)
                    .UscitaTasto(2) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1336), 0, NomeProFile)
                Case Pelromex.Utils.PanelFamily.DEFENDER
                    ' Uses the same key names as Esporta's DEFENDER case, including the " 4 :"
                    ' suffix and the string 5610 prefix, so the two methods must change together.
                    .AzioneTasto_3 = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1343) & " 4 :", 0, NomeProFile)
                    .UscitaTasto(0) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1334), 0, NomeProFile)
                    .UscitaTasto(1) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1335), 0, NomeProFile)
                    .UscitaTasto(2) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1336), 0, NomeProFile)
                    .UscitaTasto_3 = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1160) & " 4 :", 0, NomeProFile)

                    .SecondaAzioneTasto(0) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1331), 0, NomeProFile)
                    .SecondaAzioneTasto(1) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1332), 0, NomeProFile)
                    .SecondaAzioneTasto(2) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1333), 0, NomeProFile)
                    .SecondaAzioneTasto(3) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1343) & " 4 :", 0, NomeProFile)

                    .SecondaUscitaTasto(0) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1334), 0, NomeProFile)
                    .SecondaUscitaTasto(1) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1335), 0, NomeProFile)
                    .SecondaUscitaTasto(2) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1336), 0, NomeProFile)
                    .SecondaUscitaTasto(3) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5610) & GetLocaleString(IDLingua, "str" & 1160) & " 4 :", 0, NomeProFile)

                    ' GetPrivateProfileInt returns an Integer, which is stored in the Integer mask
                    ' slots as read.
                    For i = 0 To NMAX_SUPERTASTI - 1
                        .AbilitazioneSuperTasti(i) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5611) & CStr(i) & " :", 0, NomeProFile)
                    Next i
                    .ModelloTastiera = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5612), 0, NomeProFile)
                    .PartTotSuper = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5613), 0, NomeProFile)
                    ' fine case 1 - controllori con gestore rt7
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Adds or updates the row of rkTastiere.Table for this Numero, then calls UpdateData. CE64
    ''' panels fill areas and three keys; DEFENDER panels fill four keys with second actions and user
    ''' permissions. Other families add nothing.
    ''' </summary>
    Public Sub CreaDBReport()
        ' i serves as the bit index in the mask loops.
        Dim i As Byte
        Dim bNew As Boolean = False
        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
            Case Pelromex.Utils.PanelFamily.CE64
                With rkTastiere.Table
                    ' The primary key is set on every call so that Rows.Find can look up rows by
                    ' Numero.
                    .PrimaryKey = New DataColumn() {.Columns("Numero")}
                    Dim drt As DataRow
                    ' An empty table, or a number not yet present, gives a new detached row. bNew
                    ' marks it so it is added only after all columns are filled; a row that was
                    ' found is updated in place.
                    If .Rows.Count = 0 Then
                        drt = .NewRow()
                        bNew = True
                    Else
                        drt = .Rows.Find(mKeyPad.Numero)
                        If drt Is Nothing Then
                            drt = .NewRow()
                            bNew = True
                        End If
                    End If

                    ' IDChar and IdCentrale are fixed text here rather than values taken from the
                    ' keypad.
                    drt.Item("IDChar") = "T"
                    drt.Item("Numero") = mKeyPad.Numero
                    drt.Item("IdCentrale") = "Y"
                    drt.Item("Nome") = Trim(mKeyPad.Nome)
                    drt.Item("Descrizione") = Trim(mKeyPad.Descrizione)
                    drt.Item("Presente") = mKeyPad.Presente
                    drt.Item("NLinee") = mKeyPad.NLinee
                    drt.Item("Escluso") = mKeyPad.Escluso
                    drt.Item("ModuloIngressi") = mKeyPad.ModuloIngressi
                    ' Each of the eight bits of AreeTastiera becomes an x in its own column.
                    ' AreeTastiera = 6 marks Area2 and Area3 and leaves the other columns empty.
                    drt.Item("Area1") = IIf((mKeyPad.AreeTastiera And 1) = 1, "x", "")
                    drt.Item("Area2") = IIf((mKeyPad.AreeTastiera And 2) = 2, "x", "")
                    drt.Item("Area3") = IIf((mKeyPad.AreeTastiera And 4) = 4, "x", "")
                    drt.Item("Area4") = IIf((mKeyPad.AreeTastiera And 8) = 8, "x", "")
                    drt.Item("Area5") = IIf((mKeyPad.AreeTastiera And 16) = 16, "x", "")
                    drt.Item("Area6") = IIf((mKeyPad.AreeTastiera And 32) = 32, "x", "")
                    drt.Item("Area7") = IIf((mKeyPad.AreeTastiera And 64) = 64, "x", "")
                    drt.Item("Area8") = IIf((mKeyPad.AreeTastiera And 128) = 128, "x", "")
                    drt.Item("IlluminazioneTasti") = mKeyPad.IlluminazioneTasti
                    drt.Item("IlluminazioneLCD") = mKeyPad.IlluminazioneLCD
                    drt.Item("LED") = mKeyPad.LED
                    drt.Item("Buzzer") = mKeyPad.Buzzer
                    ' Converts the stored step to the reported figure: step 0 gives 15 and step 3
                    ' gives 60.
                    drt.Item("TempoIlluminazione") = (mKeyPad.TempoIlluminazione + 1) * 15
                    drt.Item("Contrasto") = mKeyPad.Contrasto

                    ' The label id is 1249 plus the action, because + binds tighter than &: action
                    ' 2 reads str1251.
                    drt.Item("AzioneTasto1") = GetLocaleString(IDLingua, "str" & 1249 + mKeyPad.AzioneTasto(0))
                    drt.Item("AzioneTasto2") = GetLocaleString(IDLingua, "str" & 1249 + mKeyPad.AzioneTasto(1))
                    drt.Item("AzioneTasto3") = GetLocaleString(IDLingua, "str" & 1249 + mKeyPad.AzioneTasto(2))
                    'Controllo Tasto 1
                    Select Case mKeyPad.AzioneTasto(0)
                        ' Action 0 leaves the output column empty.
                        Case 0
                            drt.Item("UscitaTasto1") = ""
                        ' Actions 1 to 3 name an output. The stored value is zero-based, and the
                        ' lookup key is U plus value + 1 padded to two digits, so a value of 4
                        ' looks up U05. Without a parent the column is left as it was.
                        Case 1 To 3
                            If mKeyPad.UscitaTasto(0) > 0 Or mKeyPad.UscitaTasto(0) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto1") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.UscitaTasto(0) + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("UscitaTasto1") = ""
                            End If
                        Case 4
                            If mKeyPad.UscitaTasto(0) >= 0 Or mKeyPad.UscitaTasto(0) <= 4 Then
                                ' Action 4 shows the text of string 1495 plus the value, so a
                                ' value of 2 reads str1497.
                                drt.Item("UscitaTasto1") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.UscitaTasto(0))
                            Else
                                drt.Item("UscitaTasto1") = ""
                            End If
                        Case 5, 6
                            ' For example, a value of NMAX_UTENTI + 2 fails the first test and
                            ' reaches the second, which looks up XM3.
                            If mKeyPad.UscitaTasto(0) >= 0 And mKeyPad.UscitaTasto(0) < NMAX_UTENTI Then
                                If Not mParent Is Nothing Then
                                    ' Users are looked up by XU plus the one-based number padded
                                    ' to two digits; the next branch looks up the masters that
                                    ' follow them as XM1 to XM8.
                                    drt.Item("UscitaTasto1") = mParent.Utenti.Item("XU" & VB6.Format(mKeyPad.UscitaTasto(0) + 1, "00")).Nome
                                End If
                            ElseIf mKeyPad.UscitaTasto(0) >= NMAX_UTENTI And mKeyPad.UscitaTasto(0) < NMAX_UTENTI + 8 Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto1") = mParent.Utenti.Item("XM" & VB6.Format(mKeyPad.UscitaTasto(0) + 1 - NMAX_UTENTI, "0")).Nome
                                End If
                            Else
                                drt.Item("UscitaTasto1") = ""
                            End If
                    End Select
                    'Controllo Tasto 2
                    Select Case mKeyPad.AzioneTasto(1)
                        Case 0
                            drt.Item("UscitaTasto2") = ""
                        Case 1 To 3
                            If mKeyPad.UscitaTasto(1) > 0 Or mKeyPad.UscitaTasto(1) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto2") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.UscitaTasto(1) + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("UscitaTasto2") = ""
                            End If
                        Case 4
                            If mKeyPad.UscitaTasto(1) >= 0 Or mKeyPad.UscitaTasto(1) <= 4 Then
                                drt.Item("UscitaTasto2") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.UscitaTasto(1))
                            Else
                                drt.Item("UscitaTasto2") = ""
                            End If
                        Case 5, 6
                            If mKeyPad.UscitaTasto(1) >= 0 And mKeyPad.UscitaTasto(1) < NMAX_UTENTI Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto2") = mParent.Utenti.Item("XU" & VB6.Format(mKeyPad.UscitaTasto(1) + 1, "00")).Nome
                                End If
                            ElseIf mKeyPad.UscitaTasto(1) >= NMAX_UTENTI And mKeyPad.UscitaTasto(1) < NMAX_UTENTI + 8 Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto2") = mParent.Utenti.Item("XM" & VB6.Format(mKeyPad.UscitaTasto(1) + 1 - NMAX_UTENTI, "0")).Nome
                                End If
                            Else
                                drt.Item("UscitaTasto2") = ""
                            End If
                    End Select
                    'Controllo Tasto 3
                    Select Case mKeyPad.AzioneTasto(2)
                        Case 0
                            drt.Item("UscitaTasto3") = ""
                        Case 1 To 3
                            If mKeyPad.UscitaTasto(2) > 0 Or mKeyPad.UscitaTasto(2) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto3") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.UscitaTasto(2) + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("UscitaTasto3") = ""
                            End If
                        Case 4
                            If mKeyPad.UscitaTasto(2) >= 0 Or mKeyPad.UscitaTasto(2) <= 4 Then
                                drt.Item("UscitaTasto3") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.UscitaTasto(2))
                            Else
                                drt.Item("UscitaTasto3") = ""
                            End If
                        Case 5, 6
                            If mKeyPad.UscitaTasto(2) >= 0 And mKeyPad.UscitaTasto(2) < NMAX_UTENTI Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto3") = mParent.Utenti.Item("XU" & VB6.Format(mKeyPad.UscitaTasto(2) + 1, "00")).Nome
                                End If
                            ElseIf mKeyPad.UscitaTasto(2) >= NMAX_UTENTI And mKeyPad.UscitaTasto(2) < NMAX_UTENTI + 8 Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto3") = mParent.Utenti.Item("XM" & VB6.Format(mKeyPad.UscitaTasto(2) + 1 - NMAX_UTENTI, "0")).Nome
                                End If
                            Else
                                drt.Item("UscitaTasto3") = ""
                            End If
                    End Select
                    ' A new row joins the table only here, after every column is set. UpdateData
                    ' then runs on rkTastiere for new and updated rows alike.
                    If bNew Then .Rows.Add(drt)
                    rkTastiere.UpdateData()
                End With
            Case Pelromex.Utils.PanelFamily.DEFENDER
                bNew = False
                With rkTastiere.Table
                    ' Same row lookup as in the CE64 case; bNew was reset just above.
                    .PrimaryKey = New DataColumn() {.Columns("Numero")}
                    Dim drt As DataRow
                    If .Rows.Count = 0 Then
                        drt = .NewRow()
                        bNew = True
                    Else
                        drt = .Rows.Find(mKeyPad.Numero)
                        If drt Is Nothing Then
                            drt = .NewRow()
                            bNew = True
                        End If
                    End If

                    drt.Item("IDChar") = "T"
                    drt.Item("Numero") = mKeyPad.Numero
                    drt.Item("IdCentrale") = "Y"
                    drt.Item("Nome") = Trim(mKeyPad.Nome)
                    drt.Item("Descrizione") = Trim(mKeyPad.Descrizione)
                    drt.Item("Presente") = mKeyPad.Presente
                    drt.Item("NLinee") = mKeyPad.NLinee
                    drt.Item("Escluso") = mKeyPad.Escluso
                    drt.Item("ModuloIngressi") = mKeyPad.ModuloIngressi
                    drt.Item("IlluminazioneTasti") = mKeyPad.IlluminazioneTasti
                    drt.Item("IlluminazioneLCD") = mKeyPad.IlluminazioneLCD
                    drt.Item("LED") = mKeyPad.LED
                    drt.Item("Buzzer") = mKeyPad.Buzzer
                    drt.Item("TempoIlluminazione") = (mKeyPad.TempoIlluminazione + 1) * 15
                    drt.Item("Contrasto") = mKeyPad.Contrasto

                    ' DEFENDER action labels start at string id 1444, so action 7 reads str1451.
                    drt.Item("AzioneTasto1") = GetLocaleString(IDLingua, "str" & 1444 + mKeyPad.AzioneTasto(0))
                    ' Second actions use the same label base, with one column per key next to the
                    ' first action.
                    drt.Item("SecondaAzioneTasto1") = GetLocaleString(IDLingua, "str" & 1444 + mKeyPad.SecondaAzioneTasto(0))

                    drt.Item("AzioneTasto2") = GetLocaleString(IDLingua, "str" & 1444 + mKeyPad.AzioneTasto(1))
                    drt.Item("SecondaAzioneTasto2") = GetLocaleString(IDLingua, "str" & 1444 + mKeyPad.SecondaAzioneTasto(1))

                    drt.Item("AzioneTasto3") = GetLocaleString(IDLingua, "str" & 1444 + mKeyPad.AzioneTasto(2))
                    drt.Item("SecondaAzioneTasto3") = GetLocaleString(IDLingua, "str" & 1444 + mKeyPad.SecondaAzioneTasto(2))

                    drt.Item("AzioneTasto4") = GetLocaleString(IDLingua, "str" & 1444 + mKeyPad.AzioneTasto_3)
                    drt.Item("SecondaAzioneTasto4") = GetLocaleString(IDLingua, "str" & 1444 + mKeyPad.SecondaAzioneTasto(3))

                    'Controllo Tasto 1
                    Select Case mKeyPad.AzioneTasto(0)
                        Case 0
                            drt.Item("UscitaTasto1") = ""
                        Case 1 To 3
                            drt.Item("UscitaTasto1") = ""
                            ' Actions 1 to 3 treat the value as a partition bit mask and test bits
                            ' 0 through NMAX_PARTIZIONI. The first set bit writes the name of
                            ' partition P plus i + 1 in two digits; any further set bit replaces
                            ' it with string 8059. For example, 1 gives P01's name, and 6 gives
                            ' P02's name that is then replaced by str8059.
                            For i = 0 To NMAX_PARTIZIONI 'rt7 modifica uscita tasto1 e 2 e 3 da 1 a 4
                                If (mKeyPad.UscitaTasto(0) And CLng(2 ^ i)) = 2 ^ i Then
                                    If StrComp(drt.Item("UscitaTasto1"), "") <> 0 Then
                                        drt.Item("UscitaTasto1") = GetLocaleString(IDLingua, "str" & 8059)
                                    Else
                                        If Not mParent Is Nothing Then
                                            drt.Item("UscitaTasto1") = mParent.Partizioni.Item("P" & VB6.Format(i + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' When bit 0 of PartTotSuper is set, it overrides whatever the loop
                            ' produced with string 1974. Keys 2, 3 and 4 use bits 1, 2 and 3, and
                            ' the second actions use bits 4 to 7.
                            If (CLng(mKeyPad.PartTotSuper) And &H1&) = 1 Then
                                drt.Item("UscitaTasto1") = GetLocaleString(IDLingua, "str" & 1974)
                            End If
                        ' Actions 4 to 6 name an output the same way as CE64 actions 1 to 3: U
                        ' plus value + 1 in two digits.
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(0) > 0 Or mKeyPad.UscitaTasto(0) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto1") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.UscitaTasto(0) + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("UscitaTasto1") = ""
                            End If
                        Case 7
                            ' Action 7 maps the value to a fixed label: 0 to str1499, 1 to 3 to
                            ' str1495 plus the value, 4 to str1495, and 5 to str1452. The inner
                            ' Select has no Case Else, so a value it does not list leaves the cell
                            ' unchanged.
                            If mKeyPad.UscitaTasto(0) >= 0 Or mKeyPad.UscitaTasto(0) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(0)
                                    Case 0
                                        drt.Item("UscitaTasto1") = GetLocaleString(IDLingua, "str" & 1499)
                                    Case 1 To 3
                                        drt.Item("UscitaTasto1") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.UscitaTasto(0))
                                    Case 4
                                        drt.Item("UscitaTasto1") = GetLocaleString(IDLingua, "str" & 1495)
                                    Case 5
                                        drt.Item("UscitaTasto1") = GetLocaleString(IDLingua, "str" & 1452)
                                End Select
                            Else
                                drt.Item("UscitaTasto1") = ""
                            End If
                    End Select
                    'Controllo Tasto 2
                    Select Case mKeyPad.AzioneTasto(1)
                        Case 0
                            drt.Item("UscitaTasto2") = ""
                        Case 1 To 3
                            drt.Item("UscitaTasto2") = ""
                            ' Key 2 uses string 8060 when several partitions are set, while keys
                            ' 1, 3 and 4 and all second actions use 8059.
                            For i = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.UscitaTasto(1) And CLng(2 ^ i)) = 2 ^ i Then
                                    If StrComp(drt.Item("UscitaTasto2"), "") <> 0 Then
                                        drt.Item("UscitaTasto2") = GetLocaleString(IDLingua, "str" & 8060)
                                    Else
                                        If Not mParent Is Nothing Then
                                            drt.Item("UscitaTasto2") = mParent.Partizioni.Item("P" & VB6.Format(i + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            If (CLng(mKeyPad.PartTotSuper) And &H2&) = 2 Then
                                drt.Item("UscitaTasto2") = GetLocaleString(IDLingua, "str" & 1974)
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(1) > 0 Or mKeyPad.UscitaTasto(1) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto2") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.UscitaTasto(1) + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("UscitaTasto2") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(1) >= 0 Or mKeyPad.UscitaTasto(1) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(1)
                                    Case 0
                                        drt.Item("UscitaTasto2") = GetLocaleString(IDLingua, "str" & 1499)
                                    Case 1 To 3
                                        drt.Item("UscitaTasto2") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.UscitaTasto(1))
                                    Case 4
                                        drt.Item("UscitaTasto2") = GetLocaleString(IDLingua, "str" & 1495)
                                    Case 5
                                        drt.Item("UscitaTasto2") = GetLocaleString(IDLingua, "str" & 1452)
                                End Select
                            Else
                                drt.Item("UscitaTasto2") = ""
                            End If
                    End Select
                    'Controllo Tasto 3
                    Select Case mKeyPad.AzioneTasto(2)
                        Case 0
                            drt.Item("UscitaTasto3") = ""
                        Case 1 To 3
                            drt.Item("UscitaTasto3") = ""
                            For i = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.UscitaTasto(2) And CLng(2 ^ i)) = 2 ^ i Then
                                    If StrComp(drt.Item("UscitaTasto3"), "") <> 0 Then
                                        drt.Item("UscitaTasto3") = GetLocaleString(IDLingua, "str" & 8059)
                                    Else
                                        If Not mParent Is Nothing Then
                                            drt.Item("UscitaTasto3") = mParent.Partizioni.Item("P" & VB6.Format(i + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            If (CLng(mKeyPad.PartTotSuper) And &H4&) = 4 Then
                                drt.Item("UscitaTasto3") = GetLocaleString(IDLingua, "str" & 1974)
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto(2) > 0 Or mKeyPad.UscitaTasto(2) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto3") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.UscitaTasto(2) + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("UscitaTasto3") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto(2) >= 0 Or mKeyPad.UscitaTasto(2) <= 5 Then
                                Select Case mKeyPad.UscitaTasto(2)
                                    Case 0
                                        drt.Item("UscitaTasto3") = GetLocaleString(IDLingua, "str" & 1499)
                                    Case 1 To 3
                                        drt.Item("UscitaTasto3") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.UscitaTasto(2))
                                    Case 4
                                        drt.Item("UscitaTasto3") = GetLocaleString(IDLingua, "str" & 1495)
                                    Case 5
                                        drt.Item("UscitaTasto3") = GetLocaleString(IDLingua, "str" & 1452)
                                End Select
                            Else
                                drt.Item("UscitaTasto3") = ""
                            End If
                    End Select
                    'Controllo Tasto 4
                    Select Case mKeyPad.AzioneTasto_3
                        ' Key 4 reads the separate AzioneTasto_3 and UscitaTasto_3 fields but is
                        ' decoded exactly like keys 1 to 3.
                        Case 0
                            drt.Item("UscitaTasto4") = ""
                        Case 1 To 3
                            drt.Item("UscitaTasto4") = ""
                            For i = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.UscitaTasto_3 And CLng(2 ^ i)) = 2 ^ i Then
                                    If StrComp(drt.Item("UscitaTasto4"), "") <> 0 Then
                                        drt.Item("UscitaTasto4") = GetLocaleString(IDLingua, "str" & 8059)
                                    Else
                                        If Not mParent Is Nothing Then
                                            drt.Item("UscitaTasto4") = mParent.Partizioni.Item("P" & VB6.Format(i + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            If (CLng(mKeyPad.PartTotSuper) And &H8&) = 8 Then
                                drt.Item("UscitaTasto4") = GetLocaleString(IDLingua, "str" & 1974)
                            End If
                        Case 4 To 6
                            If mKeyPad.UscitaTasto_3 > 0 Or mKeyPad.UscitaTasto_3 <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("UscitaTasto4") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.UscitaTasto_3 + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("UscitaTasto4") = ""
                            End If
                        Case 7
                            If mKeyPad.UscitaTasto_3 >= 0 Or mKeyPad.UscitaTasto_3 <= 5 Then
                                Select Case mKeyPad.UscitaTasto_3
                                    Case 0
                                        drt.Item("UscitaTasto4") = GetLocaleString(IDLingua, "str" & 1499)
                                    Case 1 To 3
                                        drt.Item("UscitaTasto4") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.UscitaTasto_3)
                                    Case 4
                                        drt.Item("UscitaTasto4") = GetLocaleString(IDLingua, "str" & 1495)
                                    Case 5
                                        drt.Item("UscitaTasto4") = GetLocaleString(IDLingua, "str" & 1452)
                                End Select
                            Else
                                drt.Item("UscitaTasto4") = ""
                            End If
                    End Select

                    ' Second actions are decoded by the same rules as first actions. They read
                    ' SecondaUscitaTasto and use PartTotSuper bits 4 to 7 for keys 1 to 4.
                    Select Case mKeyPad.SecondaAzioneTasto(0)
                        Case 0
                            drt.Item("SecondaUscitaTasto1") = ""
                        Case 1 To 3
                            drt.Item("SecondaUscitaTasto1") = ""
                            For i = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(0) And CLng(2 ^ i)) = 2 ^ i Then
                                    If StrComp(drt.Item("SecondaUscitaTasto1"), "") <> 0 Then
                                        drt.Item("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & 8059)
                                    Else
                                        If Not mParent Is Nothing Then
                                            drt.Item("SecondaUscitaTasto1") = mParent.Partizioni.Item("P" & VB6.Format(i + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            ' Bit 4, value 16, belongs to the second action of key 1.
                            If (CLng(mKeyPad.PartTotSuper) And &H10&) = 16 Then
                                drt.Item("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & 1974)
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(0) > 0 Or mKeyPad.SecondaUscitaTasto(0) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("SecondaUscitaTasto1") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(0) + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("SecondaUscitaTasto1") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(0) >= 0 Or mKeyPad.SecondaUscitaTasto(0) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(0)
                                    Case 0
                                        drt.Item("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & 1499)
                                    Case 1 To 3
                                        drt.Item("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.SecondaUscitaTasto(0))
                                    Case 4
                                        drt.Item("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & 1495)
                                    Case 5
                                        drt.Item("SecondaUscitaTasto1") = GetLocaleString(IDLingua, "str" & 1452)
                                End Select
                            Else
                                drt.Item("SecondaUscitaTasto1") = ""
                            End If
                    End Select
                    Select Case mKeyPad.SecondaAzioneTasto(1)
                        Case 0
                            drt.Item("SecondaUscitaTasto2") = ""
                        Case 1 To 3
                            drt.Item("SecondaUscitaTasto2") = ""
                            For i = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(1) And CLng(2 ^ i)) = 2 ^ i Then
                                    If StrComp(drt.Item("SecondaUscitaTasto2"), "") <> 0 Then
                                        drt.Item("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & 8059)
                                    Else
                                        If Not mParent Is Nothing Then
                                            drt.Item("SecondaUscitaTasto2") = mParent.Partizioni.Item("P" & VB6.Format(i + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            If (CLng(mKeyPad.PartTotSuper) And &H20&) = 32 Then
                                drt.Item("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & 1974)
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(1) > 0 Or mKeyPad.SecondaUscitaTasto(1) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("SecondaUscitaTasto2") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(1) + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("SecondaUscitaTasto2") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(1) >= 0 Or mKeyPad.SecondaUscitaTasto(1) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(1)
                                    Case 0
                                        drt.Item("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & 1499)
                                    Case 1 To 3
                                        drt.Item("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.SecondaUscitaTasto(1))
                                    Case 4
                                        drt.Item("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & 1495)
                                    Case 5
                                        drt.Item("SecondaUscitaTasto2") = GetLocaleString(IDLingua, "str" & 1452)
                                End Select
                            Else
                                drt.Item("SecondaUscitaTasto2") = ""
                            End If
                    End Select
                    Select Case mKeyPad.SecondaAzioneTasto(2)
                        Case 0
                            drt.Item("SecondaUscitaTasto3") = ""
                        Case 1 To 3
                            drt.Item("SecondaUscitaTasto3") = ""
                            For i = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(2) And CLng(2 ^ i)) = 2 ^ i Then
                                    If StrComp(drt.Item("SecondaUscitaTasto3"), "") <> 0 Then
                                        drt.Item("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & 8059)
                                    Else
                                        If Not mParent Is Nothing Then
                                            drt.Item("SecondaUscitaTasto3") = mParent.Partizioni.Item("P" & VB6.Format(i + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            If (CLng(mKeyPad.PartTotSuper) And &H40&) = 64 Then
                                drt.Item("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & 1974)
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(2) > 0 Or mKeyPad.SecondaUscitaTasto(2) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("SecondaUscitaTasto3") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(2) + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("SecondaUscitaTasto3") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(2) >= 0 Or mKeyPad.SecondaUscitaTasto(2) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(2)
                                    Case 0
                                        drt.Item("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & 1499)
                                    Case 1 To 3
                                        drt.Item("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.SecondaUscitaTasto(2))
                                    Case 4
                                        drt.Item("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & 1495)
                                    Case 5
                                        drt.Item("SecondaUscitaTasto3") = GetLocaleString(IDLingua, "str" & 1452)
                                End Select
                            Else
                                drt.Item("SecondaUscitaTasto3") = ""
                            End If
                    End Select
                    Select Case mKeyPad.SecondaAzioneTasto(3)
                        Case 0
                            drt.Item("SecondaUscitaTasto4") = ""
                        Case 1 To 3
                            drt.Item("SecondaUscitaTasto4") = ""
                            For i = 0 To NMAX_PARTIZIONI
                                If (mKeyPad.SecondaUscitaTasto(3) And CLng(2 ^ i)) = 2 ^ i Then
                                    If StrComp(drt.Item("SecondaUscitaTasto4"), "") <> 0 Then
                                        drt.Item("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & 8059)
                                    Else
                                        If Not mParent Is Nothing Then
                                            drt.Item("SecondaUscitaTasto4") = mParent.Partizioni.Item("P" & VB6.Format(i + 1, "00")).Nome
                                        End If
                                    End If
                                End If
                            Next
                            If (CLng(mKeyPad.PartTotSuper) And &H80&) = 128 Then
                                drt.Item("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & 1974)
                            End If
                        Case 4 To 6
                            If mKeyPad.SecondaUscitaTasto(3) > 0 Or mKeyPad.SecondaUscitaTasto(3) <= NMAX_USCITE Then
                                If Not mParent Is Nothing Then
                                    drt.Item("SecondaUscitaTasto4") = mParent.Uscite.Item("U" & VB6.Format(mKeyPad.SecondaUscitaTasto(3) + 1, "00")).Nome
                                End If
                            Else
                                drt.Item("SecondaUscitaTasto4") = ""
                            End If
                        Case 7
                            If mKeyPad.SecondaUscitaTasto(3) >= 0 Or mKeyPad.SecondaUscitaTasto(3) <= 5 Then
                                Select Case mKeyPad.SecondaUscitaTasto(3)
                                    Case 0
                                        drt.Item("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & 1499)
                                    Case 1 To 3
                                        drt.Item("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & 1495 + mKeyPad.SecondaUscitaTasto(3))
                                    Case 4
                                        drt.Item("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & 1495)
                                    Case 5
                                        drt.Item("SecondaUscitaTasto4") = GetLocaleString(IDLingua, "str" & 1452)
                                End Select
                            Else
                                drt.Item("SecondaUscitaTasto4") = ""
                            End If
                    End Select
                    ' Each user column starts empty and collects, for each set bit of the key's
                    ' mask, either a user number or the master's name, joined with commas.
                    drt.Item("Utenti1") = ""
                    ' Bits 0 through NMAX_UTENTI_PROTOCOLLO are examined. Each set bit i below the
                    ' top one adds the number i + 1, so a mask of 5 gives "1,3".
                    For i = 0 To NMAX_UTENTI_PROTOCOLLO
                        ' A zero mask writes string 1755 instead, on every pass of the loop.
                        If Not mKeyPad.AbilitazioneSuperTasti(0) = 0 Then
                            If (mKeyPad.AbilitazioneSuperTasti(0) And CLng(2 ^ i)) = 2 ^ i Then
                                Select Case i
                                    ' The top bit adds the name of master XM1 from the parent's
                                    ' users, after any numbers already listed.
                                    Case NMAX_UTENTI_PROTOCOLLO 'Ogni utente previsto
                                        If StrComp(drt.Item("Utenti1"), "") <> 0 Then
                                            If Not mParent Is Nothing Then
                                                drt.Item("Utenti1") = drt.Item("Utenti1") & "," & mParent.Utenti.Item("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        Else
                                            If Not mParent Is Nothing Then
                                                drt.Item("Utenti1") = mParent.Utenti.Item("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        End If
                                    Case Else
                                        If StrComp(drt.Item("Utenti1"), "") <> 0 Then
                                            drt.Item("Utenti1") = drt.Item("Utenti1") & "," & VB6.Format(i + 1)
                                        Else
                                            drt.Item("Utenti1") = VB6.Format(i + 1)
                                        End If
                                End Select

                            End If
                        Else
                            drt.Item("Utenti1") = GetLocaleString(IDLingua, "str" & 1755)
                        End If
                    Next i

                    drt.Item("Utenti2") = ""
                    For i = 0 To NMAX_UTENTI_PROTOCOLLO
                        If Not mKeyPad.AbilitazioneSuperTasti(1) = 0 Then
                            ' Tests the bit with a shift instead of a power of two; for bits 0 to
                            ' 31 the two tests agree.
                            If (mKeyPad.AbilitazioneSuperTasti(1) And 1 << i) <> 0 Then
                                Select Case i
                                    Case NMAX_UTENTI_PROTOCOLLO 'Ogni utente previsto
                                        If StrComp(drt.Item("Utenti2"), "") <> 0 Then
                                            If Not mParent Is Nothing Then
                                                drt.Item("Utenti2") = drt.Item("Utenti2") & "," & mParent.Utenti.Item("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        Else
                                            If Not mParent Is Nothing Then
                                                drt.Item("Utenti2") = mParent.Utenti.Item("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        End If
                                    Case Else
                                        If StrComp(drt.Item("Utenti2"), "") <> 0 Then
                                            drt.Item("Utenti2") = drt.Item("Utenti2") & "," & VB6.Format(i + 1)
                                        Else
                                            drt.Item("Utenti2") = VB6.Format(i + 1)
                                        End If
                                End Select
                            End If
                        Else
                            drt.Item("Utenti2") = GetLocaleString(IDLingua, "str" & 1755)
                        End If
                    Next i

                    drt.Item("Utenti3") = ""
                    For i = 0 To NMAX_UTENTI_PROTOCOLLO
                        If Not mKeyPad.AbilitazioneSuperTasti(2) = 0 Then
                            If (mKeyPad.AbilitazioneSuperTasti(2) And CLng(2 ^ i)) = 2 ^ i Then
                                Select Case i
                                    Case NMAX_UTENTI_PROTOCOLLO 'Ogni utente previsto
                                        If StrComp(drt.Item("Utenti3"), "") <> 0 Then
                                            If Not mParent Is Nothing Then
                                                drt.Item("Utenti3") = drt.Item("Utenti3") & "," & mParent.Utenti.Item("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        Else
                                            If Not mParent Is Nothing Then
                                                drt.Item("Utenti3") = mParent.Utenti.Item("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        End If
                                    Case Else
                                        If StrComp(drt.Item("Utenti3"), "") <> 0 Then
                                            drt.Item("Utenti3") = drt.Item("Utenti3") & "," & VB6.Format(i + 1)
                                        Else
                                            drt.Item("Utenti3") = VB6.Format(i + 1)
                                        End If
                                End Select
                            End If
                        Else
                            drt.Item("Utenti3") = GetLocaleString(IDLingua, "str" & 1755)
                        End If
                    Next i

                    drt.Item("Utenti4") = ""
                    For i = 0 To NMAX_UTENTI_PROTOCOLLO
                        If Not mKeyPad.AbilitazioneSuperTasti(3) = 0 Then
                            If (mKeyPad.AbilitazioneSuperTasti(3) And CLng(2 ^ i)) = 2 ^ i Then
                                Select Case i
                                    Case NMAX_UTENTI_PROTOCOLLO 'Ogni utente previsto
                                        If StrComp(drt.Item("Utenti4"), "") <> 0 Then
                                            If Not mParent Is Nothing Then
                                                drt.Item("Utenti4") = drt.Item("Utenti4") & "," & mParent.Utenti.Item("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        Else
                                            If Not mParent Is Nothing Then
                                                drt.Item("Utenti4") = mParent.Utenti.Item("XM" & VB6.Format(1, "0")).Nome
                                            End If
                                        End If
                                    Case Else
                                        If StrComp(drt.Item("Utenti4"), "") <> 0 Then
                                            drt.Item("Utenti4") = drt.Item("Utenti4") & "," & VB6.Format(i + 1)
                                        Else
                                            drt.Item("Utenti4") = VB6.Format(i + 1)
                                        End If
                                End Select
                            End If
                        Else
                            drt.Item("Utenti4") = GetLocaleString(IDLingua, "str" & 1755)
                        End If
                    Next i

                    ' As in the CE64 case, the row is added only when new, and then UpdateData
                    ' runs.
                    If bNew Then .Rows.Add(drt)
                    rkTastiere.UpdateData()
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Clears one area bit without going through the AreeTastiera setter, so no CRC reset or
    ''' ToBeSend follows. nArea is a zero-based bit index: AreeTastiera 7 with nArea 1 becomes 5,
    ''' which removes Area2 from the report.
    ''' </summary>
    Public Sub SgianciaAreaComune(ByVal nArea As Short)
        With mKeyPad
            ' 2 ^ nArea is a Double that is converted to an integer for the And. Not flips every
            ' bit, so only bit nArea is cleared.
            .AreeTastiera = (.AreeTastiera And Not (2 ^ nArea))
        End With
    End Sub
    ''' <summary>
    ''' Delegates to the working structure. root must be the TASTIERA element, and the arrays must
    ''' already be sized, which the constructor does.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        Return mKeyPad.LoadFromXml(root)
    End Function


    ''' <summary>
    ''' Shared, so a caller can test a node before creating an instance.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal root As Xml.XmlNode) As Boolean
        Return rkKeyPadVO.IsValidNode(root)
    End Function

End Class
