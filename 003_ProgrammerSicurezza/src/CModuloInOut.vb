' Models one input or output module of a panel and moves its settings between several stores: a
' packed 215-byte binary record (rkMod with FilePut/FileGet), an XML subtree, a profile file, a
' DataTable row and a TreeView node. Type &H2 selects the input variant (IDChar "I", MODULOIN
' element, NLinee naming); any other type value takes the output branch. Setters compare the old
' and new value, and on a real change they mark the module and, when the owning CCentrale allows
' editing, flag the parent's send lists and reset CRC entries chosen by panel family. strSezione
' is filled only by the Numero getter and setter, so one of them must run before Esporta or
' Importa uses it as the section name.
Option Explicit On

Imports System.Xml
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility.VB6

Friend Class CModuloInOut

    ''' <summary>
    ''' Held only for the XNode property; nothing else in the class reads this field, and Salva's
    ''' parameter of the same name shadows it inside that method.
    ''' </summary>
    Private xmlParentNode As XmlNode
    ''' <summary>
    ''' False after construction; changed only through HasBeenRead.
    ''' </summary>
    Private bHasBeenRead As Boolean

    ''' <summary>
    ''' May be Nothing; every use below checks it first, and without a parent only the module's own
    ''' ToBeSend flag changes.
    ''' </summary>
    Private mParent As CCentrale

    ''' <summary>
    ''' Element name written by SaveXml for input modules; the output name below is used for every
    ''' other Type.
    ''' </summary>
    Private Const XML_NODE_NAME_IN As String = "MODULOIN"
    Private Const XML_NODE_NAME_OUT As String = "MODULOOUT"

    ''' <summary>
    ''' Section name for Esporta and Importa, built as a localized label, a space and the module
    ''' number.
    ''' </summary>
    Private strSezione          As String

    ''' <summary>
    ''' Packed on-disk record. The field sizes add up to 1+2+25+2+2+50+2+2+2+1+126 = 215 bytes, the
    ''' size the constructor checks.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkMod
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> Dim IDChar() As Byte
        Dim Numero As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=25), VBFixedArray(24)> Dim Nome() As Byte
        Dim Presente As Short
        Dim NMorsetti As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=50), VBFixedArray(49)> Dim Descrizione() As Byte
        Dim Escluso As Short
        Dim Wireless As Short
        Dim ToBeSend As Short
        Dim Type As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=126), VBFixedArray(125)> Dim Void() As Byte

        ''' <summary>
        ''' Builds the binary form from the value record: strings go through StringToBytesArray and
        ''' Booleans through BooleanToUInt16; Void is left as it is.
        ''' </summary>
        Sub init(ByVal valueObject As rkModVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            Numero = valueObject.Numero
            NMorsetti = valueObject.NMorsetti
            Type = valueObject.Type
            Presente = BooleanToUInt16(valueObject.Presente)
            Escluso = BooleanToUInt16(valueObject.Escluso)
            Wireless = BooleanToUInt16(valueObject.Wireless)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
        End Sub
    End Structure

    ''' <summary>
    ''' In-memory form of the record, with strings and Booleans instead of byte arrays and shorts;
    ''' XML_NODE_NAME exists only here and is never written to the binary file.
    ''' </summary>
    Private Structure rkModVO
        Dim IDChar As String
        Dim Numero As Short
        Dim Nome As String
        Dim Presente As Boolean
        Dim NMorsetti As Short
        Dim Descrizione As String
        Dim Escluso As Boolean
        Dim Wireless As Boolean
        Dim ToBeSend As Boolean
        Dim Type As Byte
        Dim XML_NODE_NAME As String

        ''' <summary>
        ''' Inverse of rkMod.init. It does not touch XML_NODE_NAME, so the element name set at
        ''' construction survives a binary load into mMod.
        ''' </summary>
        Sub init(ByVal record As rkMod)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            Numero = record.Numero
            NMorsetti = record.NMorsetti
            Type = record.Type
            Presente = UInt16ToBoolean(record.Presente)
            Escluso = UInt16ToBoolean(record.Escluso)
            Wireless = UInt16ToBoolean(record.Wireless)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
        End Sub

        ''' <summary>
        ''' Appends one element named XML_NODE_NAME under xmod with eight child elements; Type and
        ''' ToBeSend are not written. A Nothing parent skips the save without error.
        ''' </summary>
        Sub SaveXml(ByVal xmod As XmlNode)

            If xmod Is Nothing Then
                Exit Sub
            End If

            Dim xmlRootNode As XmlNode = xmod.OwnerDocument.CreateNode(XmlNodeType.Element, XML_NODE_NAME, "")
            xmod.AppendChild(xmlRootNode)

            Dim xmlNode As XmlNode = xmlRootNode.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
            xmlNode.InnerText = IDChar.ToString
            xmlRootNode.AppendChild(xmlNode)

            xmlNode = xmlRootNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Nome", "")
            xmlNode.InnerText = Nome.ToString
            xmlRootNode.AppendChild(xmlNode)

            xmlNode = xmlRootNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Descrizione", "")
            xmlNode.InnerText = Descrizione.ToString
            xmlRootNode.AppendChild(xmlNode)

            xmlNode = xmlRootNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
            xmlNode.InnerText = Numero.ToString
            xmlRootNode.AppendChild(xmlNode)

            ' The element name follows Type, but LoadFromXml reads either name into NMorsetti, so
            ' both round-trip.
            If Type = &H2S Then
                xmlNode = xmlRootNode.OwnerDocument.CreateNode(XmlNodeType.Element, "NLinee", "")
            Else
                xmlNode = xmlRootNode.OwnerDocument.CreateNode(XmlNodeType.Element, "NUscite", "")
            End If
            xmlNode.InnerText = NMorsetti.ToString
            xmlRootNode.AppendChild(xmlNode)

            xmlNode = xmlRootNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Presente", "")
            ' Boolean.ToString writes "True" or "False", which Convert.ToBoolean in LoadFromXml
            ' parses back.
            xmlNode.InnerText = Presente.ToString
            xmlRootNode.AppendChild(xmlNode)

            xmlNode = xmlRootNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Escluso", "")
            xmlNode.InnerText = Escluso.ToString
            xmlRootNode.AppendChild(xmlNode)

            xmlNode = xmlRootNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Wireless", "")
            xmlNode.InnerText = Wireless.ToString
            xmlRootNode.AppendChild(xmlNode)

        End Sub

        ''' <summary>
        ''' Reads child elements by name; unknown names are ignored and missing ones leave the
        ''' current value. Any exception, including a Nothing root, makes it return False, and
        ''' fields set before the failure stay changed. No setter runs, so no CRC or send flag is
        ''' touched.
        ''' </summary>
        Function LoadFromXml(ByVal root As XmlNode) As Boolean

            Dim ret As Boolean = False

            Dim ss As String = String.Empty

            Try

                For Each xmlrectmp As XmlNode In root.ChildNodes
                    ' ss records the element being read and then the error message, but it is
                    ' never returned.
                    ss = xmlrectmp.Name
                    Select Case xmlrectmp.Name
                        Case "IDChar" : IDChar = xmlrectmp.InnerText
                        ' A value above 32767 overflows in CShort and an empty or non-numeric text
                        ' fails in Convert.ToInt32; both land in the Catch and the load returns
                        ' False.
                        Case "Numero" : Numero = CShort(Convert.ToInt32(xmlrectmp.InnerText))
                        Case "Nome" : Nome = xmlrectmp.InnerText
                        Case "Presente" : Presente = Convert.ToBoolean(xmlrectmp.InnerText)
                        Case "NLinee" : NMorsetti = CShort(Convert.ToInt32(xmlrectmp.InnerText))
                        Case "NUscite" : NMorsetti = CShort(Convert.ToInt32(xmlrectmp.InnerText))
                        Case "Descrizione" : Descrizione = xmlrectmp.InnerText
                        Case "Escluso" : Escluso = Convert.ToBoolean(xmlrectmp.InnerText)
                        Case "Wireless" : Wireless = Convert.ToBoolean(xmlrectmp.InnerText)
                    End Select
                Next

                ret = True

            Catch ex As Exception
                ss = ex.Message
            End Try

            Return ret

        End Function

    End Structure
    ''' <summary>
    ''' Value-type field; methods called on it (init, LoadFromXml) change it in place.
    ''' </summary>
    Dim mMod As rkModVO

    ''' <summary>
    ''' Gets or sets Modulo InOut.
    ''' </summary>
    Public Property XNode() As XmlNode
        Get
            ' Plain storage; setting it has no other effect.
            XNode = xmlParentNode
        End Get
        Set(ByVal Value As XmlNode)
            xmlParentNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets the ID Char.
    ''' </summary>
    Public ReadOnly Property IDChar() As String
        Get
            ' Set to "I" or "O" by the constructor, but Carica and LoadFromXml replace it with
            ' whatever the file or XML holds.
            IDChar = mMod.IDChar
        End Get
    End Property

    ''' <summary>
    ''' Shared change handler for Numero, NLinee, NUscite, NMorsetti and Wireless. It always sets
    ''' ToBeSend, even without a parent. Only when the parent allows editing does it reset a CRC
    ''' entry: one index for the S and MODD families, and for MN, MO and MR families an index that
    ''' depends on whether the module is input or output. Other families get no reset.
    ''' </summary>
    Private Sub AzzeraCRC()
        Dim fc As Pelromex.Utils.PanelFamily
        mMod.ToBeSend = True
        If mParent IsNot Nothing Then
            If mParent.EditEnabled Then
                fc = Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)

                Select Case fc
                    Case Pelromex.Utils.PanelFamily.eFamiglia_S, Pelromex.Utils.PanelFamily.eFamiglia_MODD
                        mParent.AzzeraCRC(81)
                    Case Pelromex.Utils.PanelFamily.eFamiglia_MN, Pelromex.Utils.PanelFamily.eFamiglia_MO, Pelromex.Utils.PanelFamily.eFamiglia_MR
                        If mMod.Type = &H2S Then
                            mParent.AzzeraCRC(29)
                        Else
                            mParent.AzzeraCRC(33)
                        End If
                    Case Else
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gets or sets the Numero.
    ''' </summary>
    Public Property Numero() As Byte
        Get
            ' CByte throws OverflowException if the stored short is outside 0..255, for example
            ' after Importa or an XML load set a larger value.
            Numero = CByte(mMod.Numero)

            ' Reading the property also rebuilds strSezione; for an input module numbered 3 it
            ' becomes the localized input label followed by " 3".
            If (mMod.Type = &H2S) Then
                strSezione = GetLocaleString(IDLingua, "str" & CStr(1058)) & " " & CStr(mMod.Numero)
            Else
                strSezione = GetLocaleString(IDLingua, "str" & CStr(1065)) & " " & CStr(mMod.Numero)
            End If
        End Get
        Set(ByVal Value As Byte)
            ' Compared before assigning, so writing the same number again does not mark the module
            ' or reset CRCs.
            If mMod.Numero <> Value Then
                AzzeraCRC()
            End If
            mMod.Numero = Value

            If (mMod.Type = &H2S) Then
                strSezione = GetLocaleString(IDLingua, "str" & CStr(1058)) & " " & CStr(mMod.Numero)
            Else
                strSezione = GetLocaleString(IDLingua, "str" & CStr(1065)) & " " & CStr(mMod.Numero)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the flag indicating if the object has been read.
    ''' </summary>
    Public Property HasBeenRead() As Boolean
        Get
            HasBeenRead = bHasBeenRead
        End Get
        Set(ByVal Value As Boolean)
            bHasBeenRead = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the flag indicating if the module is present or not.
    ''' </summary>
    Public Property Presente() As Boolean
        Get
            Presente = mMod.Presente
        End Get
        Set(ByVal Value As Boolean)
            ' Only a real change triggers flagging. Inputs set send-list slot 2 and outputs slot
            ' 3; each branch resets its own CRC set for the S and MODD families, and other
            ' families only get the send flag. The value is stored after the check either way.
            If (mMod.Presente <> Value) Then

                Dim fc As Pelromex.Utils.PanelFamily
                mMod.ToBeSend = True
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled Then
                        If (mMod.Type = &H2S) Then
                            mParent.ToBeSent_Modules(2) = True
                            fc = Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Select Case fc
                                Case Pelromex.Utils.PanelFamily.eFamiglia_S
                                    mParent.AzzeraCRC(81)
                                    mParent.AzzeraCRC(79)
                                Case Pelromex.Utils.PanelFamily.eFamiglia_MODD
                                    mParent.AzzeraCRC(29)
                                    mParent.AzzeraCRC(27)
                                    mParent.AzzeraCRC(7)
                            End Select
                        Else
                            mParent.ToBeSent_Modules(3) = True
                            fc = Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Select Case fc
                                Case Pelromex.Utils.PanelFamily.eFamiglia_S
                                    mParent.AzzeraCRC(31)
                                    mParent.AzzeraCRC(81)
                                Case Pelromex.Utils.PanelFamily.eFamiglia_MODD
                                    mParent.AzzeraCRC(31)
                                    mParent.AzzeraCRC(33)
                            End Select
                        End If
                    End If
                End If
            End If
            mMod.Presente = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Descrizione.
    ''' </summary>
    Public Property Descrizione() As String
        Get
            ' Trimmed on read. The setter stores the raw value and flags nothing, so a description
            ' change alone does not mark the module for sending.
            Descrizione = Trim(mMod.Descrizione)
        End Get
        Set(ByVal Value As String)
            mMod.Descrizione = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Nome.
    ''' </summary>
    Public Property Nome() As String
        Get
            ' Trimmed on read; the stored value may keep the spaces given to the setter.
            Nome = Trim(mMod.Nome)
        End Get
        Set(ByVal Value As String)
            Dim fc As Pelromex.Utils.PanelFamily
            ' Both sides are trimmed before StrComp, so a value differing only in surrounding
            ' spaces is not a change. Unlike Presente, this setter does not set the module's
            ' ToBeSend; it flags only the parent's name list for the module's kind.
            If (StrComp(Trim(mMod.Nome), Trim(Value)) <> 0) Then
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled Then
                        If mMod.Type = &H2S Then
                            mParent.ToBeSent_Nomi(Tipi_nomi.Mod_Ingresso) = True
                        Else
                            mParent.ToBeSent_Nomi(Tipi_nomi.Mod_Uscita) = True
                        End If
                        fc = Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                        Select Case fc
                            Case Pelromex.Utils.PanelFamily.eFamiglia_S
                                If mMod.Type = &H2S Then
                                    mParent.AzzeraCRC(69)
                                Else
                                    mParent.AzzeraCRC(75)
                                End If
                            Case Pelromex.Utils.PanelFamily.eFamiglia_MODD
                                mParent.AzzeraCRC(47)
                        End Select
                    End If
                End If
            End If
            mMod.Nome = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the NLinee.
    ''' </summary>
    Public Property NLinee() As Short
        Get
            ' NLinee, NUscite and NMorsetti all read and write the same field, whatever the
            ' module's type, and all three go through AzzeraCRC on change.
            NLinee = mMod.NMorsetti
        End Get
        Set(ByVal Value As Short)
            If mMod.NMorsetti <> Value Then
                AzzeraCRC()
            End If
            mMod.NMorsetti = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the NUscite.
    ''' </summary>
    Public Property NUscite() As Short
        Get
            NUscite = mMod.NMorsetti
        End Get
        Set(ByVal Value As Short)
            If mMod.NMorsetti <> Value Then
                AzzeraCRC()
            End If
            mMod.NMorsetti = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the NMorsetti.
    ''' </summary>
    Public Property NMorsetti() As Short
        Get
            NMorsetti = mMod.NMorsetti
        End Get
        Set(ByVal Value As Short)
            If mMod.NMorsetti <> Value Then
                AzzeraCRC()
            End If
            mMod.NMorsetti = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the flag indicating whether the module has been excluded or not.
    ''' </summary>
    Public Property Escluso() As Boolean
        Get
            Escluso = mMod.Escluso
        End Get
        Set(ByVal Value As Boolean)

            ' Unlike Presente, the MODD branch picks its CRC pair by type, while the S family
            ' resets the same two entries for inputs and outputs.
            If (mMod.Escluso <> Value) Then
                Dim fc As Pelromex.Utils.PanelFamily
                ' The module is marked, as Presente marks it, and so are the panel's flags.
                mMod.ToBeSend = True
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled Then
                        ' The module-list slot is indexed by Type, so for inputs this is the same
                        ' slot 2 that Presente uses.
                        mParent.ToBeSent_Modules(mMod.Type) = True
                        fc = Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                        Select Case fc
                            Case Pelromex.Utils.PanelFamily.eFamiglia_S
                                mParent.AzzeraCRC(79)
                                mParent.AzzeraCRC(81)
                            Case Pelromex.Utils.PanelFamily.eFamiglia_MODD
                                If mMod.Type = &H2S Then
                                    mParent.AzzeraCRC(27)
                                    mParent.AzzeraCRC(29)
                                Else
                                    mParent.AzzeraCRC(31)
                                    mParent.AzzeraCRC(33)
                                End If
                        End Select
                    End If
                End If
            End If
            mMod.Escluso = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Wireless.
    ''' </summary>
    Public Property Wireless() As Boolean
        Get
            Wireless = mMod.Wireless
        End Get
        Set(ByVal Value As Boolean)
            ' A change goes through AzzeraCRC, the same path as a number or terminal-count change.
            If mMod.Wireless <> Value Then
                AzzeraCRC()
            End If
            mMod.Wireless = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the ToBeSend flag.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            ToBeSend = mMod.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            ' Raw access: clearing or setting the flag here does not touch the parent or any CRC.
            mMod.ToBeSend = Value
        End Set
    End Property


    ''' <summary>
    ''' Gets the Type.
    ''' </summary>
    Public ReadOnly Property Type() As Byte
        Get
            ' Fixed at construction; Carica overwrites the type byte read from file with this
            ' value, so the module's kind never changes.
            Type = mMod.Type
        End Get
    End Property

    ''' <summary>
    ''' Sets defaults: empty name and description, 8 terminals, number 0, all flags False.
    ''' strSezione stays unset until Numero is read or written.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal type As Byte, ByVal parent As CCentrale)
        Dim modtmp As rkMod

        modtmp = New rkMod

        mParent = parent

        ' A size mismatch only shows a message box; construction carries on with the unexpected
        ' layout.
        If Len(modtmp) <> 215 Then MessageBox.Show(ToString & " record size invalid " & Len(modtmp))

        mMod.Nome = ""
        mMod.Descrizione = ""

        mMod.Type = type
        If (type = &H2S) Then
            mMod.IDChar = "I"
            mMod.XML_NODE_NAME = XML_NODE_NAME_IN
        Else
            mMod.IDChar = "O"
            mMod.XML_NODE_NAME = XML_NODE_NAME_OUT
        End If

        ' Same default that Importa uses when the terminal-count key is missing.
        mMod.NMorsetti = 8

        mMod.ToBeSend = False
        bHasBeenRead = False

    End Sub


    ''' <summary>
    ''' Constructor.
    ''' </summary>
    Public Sub New(ByVal type As Byte, ByVal parent As CCentrale)
        MyBase.New()

        Class_Initialize_Renamed(type, parent)

    End Sub

    ''' <summary>
    ''' Saves the VO into the file with the specified index (record index).
    ''' </summary>
    ''' <param name="FileNr">The file number.</param>
    ''' <param name="pos">The file index.</param>
    ''' <returns></returns>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        ' Writes the binary record, then appends the XML subtree under the node passed in (a
        ' Nothing node skips the XML part). Returns the record length so the caller can advance
        ' its file position.
        Dim modtmp As rkMod

        modtmp = New rkMod

        modtmp.init(mMod)

        ' pos is handed to FilePut as is; whether it counts records or bytes depends on how FileNr
        ' was opened.
        FilePut(FileNr, modtmp, pos)

        mMod.SaveXml(xmlParentNode)

        Return Len(modtmp)

    End Function

    ''' <summary>
    ''' Loads the VO record from the file with the specified file index (zero based).
    ''' </summary>
    ''' <param name="FileNr">The file number.</param>
    ''' <param name="RkNr">The file index.</param>
    ''' <returns></returns>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        ' Reads one record into a fresh rkMod and copies it into mMod, returning the record
        ' length. IDChar, names and flags come from the file.
        Dim modtmp As rkMod

        modtmp = New rkMod

        FileGet(FileNr, modtmp, RkNr)

        ' Forces the type byte to this object's Type before conversion, so a different byte on
        ' disk cannot turn an input into an output.
        modtmp.Type = Type

        mMod.init(modtmp)

        Carica = Len(modtmp)

    End Function

    ''' <summary>
    ''' Adds node to the specified treeview.
    ''' </summary>
    ''' <param name="tvwCorr">The treeview.</param>
    ''' <param name="Radice">The Node.</param>
    Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As TreeNode)
        ' Adds a node only for present modules; absent modules add nothing and tvwCorr is not
        ' used.
        Dim NewNode As TreeNode
        If mMod.Presente Then
            Dim idStr, nomeStr As String
            ' Key is IDChar plus a two-digit number: output 5 gives "O05", input 12 gives "I12".
            idStr = mMod.IDChar & mMod.Numero.ToString("00")
            nomeStr = Trim(mMod.Nome)
            ' IIf picks the maximum by type; numbers at or above it show the bare name without the
            ' "O05: " style prefix.
            If mMod.Numero < IIf(mMod.Type = &H2S, Costanti.NMAX_MODULI_INPUT, Costanti.NMAX_MODULI_OUTPUT) Then
                nomeStr = mMod.IDChar & mMod.Numero.ToString("00") & ": " & nomeStr
            End If

            ' Both IIf branches give image index 3, so inputs and outputs share the same icon.
            NewNode = Radice.Nodes.Add(idStr, nomeStr, IIf(mMod.Type = &H2S, 3S, 3S))

        End If
    End Sub

    ''' <summary>
    ''' Deletes node from the specified treeview.
    ''' </summary>
    ''' <param name="tvwCorr">The treeview.</param>
    ''' <param name="Radice">The Node.</param>
    Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As TreeNode)
        ' Clears the selection first when the selected node's Name matches Radice's Name.
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        ' Radice is removed only when the module is present, matching AggiungiNodo, which adds
        ' nodes only for present modules.
        If mMod.Presente Then
            Radice.Remove()
        End If
    End Sub

    ''' <summary>
    ''' Exports data to the configuration file.
    ''' </summary>
    ''' <param name="NomeProFile">The configuration file.</param>
    Public Sub Esporta(ByRef NomeProFile As String)

        ' --- PROCEDURE

        If mMod.Type = &H2S Then
            ' Keys come from GetLocaleString with the current IDLingua, and Importa resolves them
            ' the same way, so a round trip needs both to produce the same text. Booleans are
            ' written through CStr.
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), CStr(mMod.Numero), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1069)), CStr(mMod.Presente), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1281)), Trim(mMod.Nome), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1282)), Trim(mMod.Descrizione), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1287)), Trim(CStr(mMod.NMorsetti)), NomeProFile)
            ' The inputs' exclusion key ends in " : " while the outputs' ends in ": "; Importa
            ' uses the matching suffix for each branch.
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1241)) & " : ", Trim(CStr(mMod.Escluso)), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1284)), Trim(CStr(mMod.Wireless)), NomeProFile)
        Else
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), CStr(mMod.Numero), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1069)), CStr(mMod.Presente), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1285)), Trim(mMod.Nome), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1286)), Trim(mMod.Descrizione), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1287)), Trim(CStr(mMod.NMorsetti)), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1241)) & ": ", Trim(CStr(mMod.Escluso)), NomeProFile)
            WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1284)), Trim(CStr(mMod.Wireless)), NomeProFile)
        End If

    End Sub

    ''' <summary>
    ''' Imports data from the configuration file.
    ''' </summary>
    ''' <param name="NomeProFile">The configuration file.</param>
    Public Sub Importa(ByRef NomeProFile As String)

        ' --- DATA
        Dim Stringa As New FixedLengthString(5)

        ' --- PROCEDURE

        If mMod.Type = &H2S Then
            ' A missing number key yields 1 and a missing terminal-count key yields 8. strSezione
            ' is not rebuilt after the new Numero is read, and no CRC or send flag is set.
            mMod.Numero = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), 1, NomeProFile))
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1069)), "", Stringa.Value, Len(Stringa.Value) + 1, NomeProFile)
            ' Only text equal to Falso.Value gives False; anything else, including text left by a
            ' missing key, gives True.
            mMod.Presente = CBool(IIf(Stringa.Value = Falso.Value, False, True))
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1281)), "", mMod.Nome, Len(mMod.Nome) + 1, NomeProFile)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1282)), "", mMod.Descrizione, Len(mMod.Descrizione), NomeProFile)
            mMod.NMorsetti = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1287)), 8, NomeProFile))
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1241)) & " : ", "", Stringa.Value, Len(Stringa.Value) + 1, NomeProFile)
            mMod.Escluso = CBool(IIf(Stringa.Value = Falso.Value, False, True))
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1284)), "", Stringa.Value, Len(Stringa.Value) + 1, NomeProFile)
            mMod.Wireless = CBool(IIf(Stringa.Value = Falso.Value, False, True))
        Else
            mMod.Numero = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), 1, NomeProFile))
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1069)), "", Stringa.Value, Len(Stringa.Value) + 1, NomeProFile)
            mMod.Presente = CBool(IIf(Stringa.Value = Falso.Value, False, True))
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1285)), "", mMod.Nome, Len(mMod.Nome) + 1, NomeProFile)
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1286)), "", mMod.Descrizione, Len(mMod.Descrizione), NomeProFile)
            mMod.NMorsetti = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1287)), 8, NomeProFile))
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1241)) & ": ", "", Stringa.Value, Len(Stringa.Value) + 1, NomeProFile)
            mMod.Escluso = CBool(IIf(Stringa.Value = Falso.Value, False, True))
            GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1284)), "", Stringa.Value, Len(Stringa.Value) + 1, NomeProFile)
            mMod.Wireless = CBool(IIf(Stringa.Value = Falso.Value, False, True))
        End If

    End Sub

    ''' <summary>
    ''' Creates the record in the DB connected with the object.
    ''' </summary>
    Public Sub CreaDBReport()
        ' Upserts this module into the input or output table, keyed by Numero, then calls
        ' UpdateData on the recordset.
        Dim dbRecordsetPtr As DbRecordset
        Dim dbTablePtr As DataTable
        Dim bIsToBeAdded As Boolean

        bIsToBeAdded = False

        If Type = &H2S Then
            dbRecordsetPtr = rkModuliInput
        Else
            dbRecordsetPtr = rkModuliOutput
        End If

        dbTablePtr = dbRecordsetPtr.Table

        ' Set on each call so Rows.Find can search by Numero; assigning it throws if existing rows
        ' already repeat a number.
        dbTablePtr.PrimaryKey = New DataColumn() {dbTablePtr.Columns("Numero")}

        Dim dbRowPtr As DataRow

        If (dbTablePtr.Rows.Count = 0) Then
            dbRowPtr = dbTablePtr.NewRow()
            bIsToBeAdded = True
        Else
            ' An empty table skips the search, and a number not found also gets a new row that is
            ' added only after its fields are filled.
            dbRowPtr = dbTablePtr.Rows.Find(mMod.Numero)
            If (dbRowPtr Is Nothing) Then
                dbRowPtr = dbTablePtr.NewRow()
                bIsToBeAdded = True
            End If
        End If

        dbRowPtr("IDChar") = mMod.IDChar
        dbRowPtr("Numero") = mMod.Numero
        ' Every row is written with the same constant "Y" in this column.
        dbRowPtr("IdCentrale") = "Y"
        dbRowPtr("Nome") = Trim(mMod.Nome)
        dbRowPtr("Descrizione") = Trim(mMod.Descrizione)
        dbRowPtr("Presente") = mMod.Presente
        ' Only the column that matches the module's kind is written; the other keeps its old or
        ' default value.
        If (mMod.Type = &H2S) Then
            dbRowPtr("NLinee") = mMod.NMorsetti
        Else
            dbRowPtr("NUscite") = mMod.NMorsetti
        End If
        dbRowPtr("Escluso") = mMod.Escluso
        dbRowPtr("Wireless") = mMod.Wireless

        If bIsToBeAdded Then
            dbTablePtr.Rows.Add(dbRowPtr)
        End If

        dbRecordsetPtr.UpdateData()

        dbTablePtr = Nothing

    End Sub

    ''' <summary>
    ''' Loads the object from the XML.
    ''' </summary>
    ''' <param name="root">The XML node of the object.</param>
    ''' <returns></returns>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean

        ' Delegates to the value record, so mMod changes in place and the caller gets True only if
        ' every element was parsed; no CRC or send flags are touched.
        Return mMod.LoadFromXml(root)

    End Function


End Class
