' Holds one connection record of a panel and moves it between a binary record file, XML, an
' INI-style profile file, a report table and a tree view. The working copy lives in the value
' structure rkConnessioneVO, and rkConnessione is its fixed-layout twin used only for FilePut and
' FileGet. Salva and Carica convert between the two through their init methods. Property setters
' compare old and new values, set ToBeSend and clear a CRC on the parent panel (CE64) or on the
' associated external module (DEFENDER). Esporta and Importa use the section name strSezione,
' which only the Numero property fills, so Numero must be read or written before either is called.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class CConnessione
	''' <summary>
	''' Binary record layout written and read with FilePut and FileGet. The field sizes add up to
	''' 215 bytes: 1 + 2 + 25 + 2 + 4 + 30 + 1 + 2 + 1 + 1 + 146. Class_Initialize_Renamed checks
	''' that total.
	''' </summary>
	<System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
	Private Structure rkConnessione
		''' <summary>
		''' One byte, since VBFixedArray(0) gives a single element.
		''' </summary>
		<VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
		Public Numero As Short
		'Descrizione
		<VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte
		''' <summary>
		''' Boolean stored in two bytes; init fills it with BooleanToUInt16.
		''' </summary>
		Public Definita As Short
		'La connessione può essere azionata da:
		<VBFixedArray(3)> Public CH_Attivanti() As Byte
		'Numero di telefono
		<VBFixedArray(29), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=30)> Public NumeroTel() As Byte
		
		''' <summary>
		''' Copied unchanged from the value structure.
		''' </summary>
		Public Area As Byte
		''' <summary>
		''' ToBeSend is written to the file as well, so a loaded record keeps its pending-send flag.
		''' </summary>
		Public ToBeSend As Short
		''' <summary>
		''' Module number; CreaDBReport and AggiungiNodo use it to tell apart connections with the
		''' same Numero.
		''' </summary>
		Public ModuloAssociato As Byte
        ''' <summary>
        ''' Fifth channel byte; only DEFENDER code paths read or write it.
        ''' </summary>
        Public CH_Attivanti5 As Byte
		
		''' <summary>
		''' Padding that brings the record to 215 bytes; init never assigns it.
		''' </summary>
		<VBFixedArray(145), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=146)> Public Void() As Byte
		
		''' <summary>
		''' Builds the file record from the value structure, turning strings into byte arrays and
		''' Booleans into 16-bit values. CH_Attivanti copies the array reference, so the record and
		''' the value share one array.
		''' </summary>
		Public Sub init(ByVal valueObject As rkConnessioneVO)
			IDChar = StringToBytesArray(valueObject.IDChar)
			Nome = StringToBytesArray(valueObject.Nome)
			NumeroTel = StringToBytesArray(valueObject.NumeroTel)
			Definita = BooleanToUInt16(valueObject.Definita)
			ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
			Numero = valueObject.Numero
			CH_Attivanti = valueObject.CH_Attivanti
			Area = valueObject.Area
			ModuloAssociato = valueObject.ModuloAssociato
            CH_Attivanti5 = valueObject.CH_Attivanti5
		End Sub
	End Structure
	
	''' <summary>
	''' In-memory form of a connection, with strings and Booleans in place of the record's byte
	''' arrays and shorts. The class keeps one copy in mConnessione, and every property reads or
	''' writes it.
	''' </summary>
	Private Structure rkConnessioneVO
		Dim IDChar As String
		Dim Numero As Short
		'Descrizione
		Dim Nome As String
		Dim Definita As Boolean
		'La connessione può essere azionata da:
		Dim CH_Attivanti() As Byte
		'Numero di telefono
		Dim NumeroTel As String
		
		Dim Area As Byte    'Area per la quale è abilitata la connessione (0-Comune 1-A 2-B ...)
		Dim ToBeSend As Boolean
		'Numero del modulo esterno al quale è associata la connessione
		Dim ModuloAssociato As Byte
        Dim CH_Attivanti5 As Byte
		
		''' <summary>
		''' Creates the four channel bytes, indices 0 to 3. This must run before any CH_Attivanti
		''' access or CreaDBReport, which index the array directly.
		''' </summary>
		Public Sub Initialize()
			ReDim CH_Attivanti(3)
		End Sub
		
		''' <summary>
		''' Reverse of rkConnessione.init. Because this is a structure method called on the field
		''' mConnessione, it changes that field in place. CH_Attivanti takes the record's array
		''' reference.
		''' </summary>
		Public Sub init(ByVal record As rkConnessione)
			IDChar = BytesArrayToString(record.IDChar)
			Nome = BytesArrayToString(record.Nome)
			NumeroTel = BytesArrayToString(record.NumeroTel)
			Definita = UInt16ToBoolean(record.Definita)
			ToBeSend = UInt16ToBoolean(record.ToBeSend)
			Numero = record.Numero
			CH_Attivanti = record.CH_Attivanti
			Area = record.Area
			ModuloAssociato = record.ModuloAssociato
            CH_Attivanti5 = record.CH_Attivanti5
		End Sub
		
		''' <summary>
		''' Appends a CONNESSIONE element under the given node, with one child element per field, in
		''' the format LoadFromXml and IsValidNode expect. It does nothing when the node is Nothing.
		''' </summary>
		Public Sub SaveXml(ByVal xmodinput As System.Xml.XmlNode)
			Dim xmod As System.Xml.XmlNode
			Dim xcategory As System.Xml.XmlNode
			If xmodinput Is Nothing Then Exit Sub
			xmod = xmodinput.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "CONNESSIONE", "")
			xmodinput.AppendChild(xmod)
			
			'IDChar
			xcategory = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IDChar", "")
			xcategory.InnerText = IDChar.ToString
			xmod.AppendChild(xcategory)
			'Nome
			xcategory = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Nome", "")
			xcategory.InnerText = Nome
			xmod.AppendChild(xcategory)
			'Numero
			xcategory = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Numero", "")
			xcategory.InnerText = Numero.ToString
			xmod.AppendChild(xcategory)
			'Definita
			xcategory = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Definita", "")
			xcategory.InnerText = Definita.ToString
			xmod.AppendChild(xcategory)
			'NumeroTel
			xcategory = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "NumeroTel", "")
			xcategory.InnerText = NumeroTel
			xmod.AppendChild(xcategory)
			'Area
			xcategory = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Area", "")
			xcategory.InnerText = Area.ToString
			xmod.AppendChild(xcategory)
			'ModuloAssociato
			xcategory = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "ModuloAssociato", "")
			xcategory.InnerText = ModuloAssociato.ToString
			xmod.AppendChild(xcategory)
            'CH_Attivanti5
			xcategory = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "CH_Attivanti5", "")
			xcategory.InnerText = CH_Attivanti5.ToString
			xmod.AppendChild(xcategory)
			'CH_Attivanti
			If Not CH_Attivanti Is Nothing And CH_Attivanti.Length > 0 Then
				xcategory = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "CH_Attivanti", "")
				xmod.AppendChild(xcategory)
				Dim n As Integer
				Dim xserialnumber As System.Xml.XmlNode
				For n = 0 To CH_Attivanti.Length - 1
					xserialnumber = xmod.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "CH_Attivanti" & n.ToString, "")
					xserialnumber.InnerText = CH_Attivanti(n).ToString
					xcategory.AppendChild(xserialnumber)
				Next 
			End If
		End Sub
		
		''' <summary>
		''' Accepts a node only by its element name, CONNESSIONE, which is the name SaveXml writes;
		''' child content is not checked.
		''' </summary>
		Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
			Dim valid As Boolean
			If node.Name = "CONNESSIONE" Then
				valid = True
			Else
				valid = False
			End If
			IsValidNode = valid
		End Function
		
		''' <summary>
		''' Reads the child elements of a CONNESSIONE node by name, and ignores unknown names. A
		''' conversion that throws, such as non-numeric text for Area, ends the loop. Fields read
		''' before that point stay changed, and the function returns False.
		''' </summary>
		Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
			Dim nodefound As String = String.Empty
			Dim success As Boolean = False
			Dim child As System.Xml.XmlNode
			Try
				Dim i As Integer
				For Each child In root.ChildNodes
					nodefound = child.Name
					Select Case child.Name
						Case "IDChar"
							IDChar = child.InnerText
						Case "Numero"
							Numero = Convert.ToInt16(child.InnerText)
						Case "Nome"
							Nome = child.InnerText
						Case "Definita"
							Definita = Convert.ToBoolean(child.InnerText)
						Case "NumeroTel"
							NumeroTel = child.InnerText
						Case "Area"
							Area = Convert.ToByte(child.InnerText)
						Case "ModuloAssociato"
							ModuloAssociato = Convert.ToByte(child.InnerText)
                        Case "CH_Attivanti5"
                            CH_Attivanti5 = Convert.ToByte(child.InnerText)
                        Case "CH_Attivanti"
                            ' Channel children are taken by position, not by their CH_Attivanti0..
                            ' names. No more are stored than the array holds.
                            For i = 0 To child.ChildNodes.Count
                                If i > CH_Attivanti.Length - 1 Then Exit For
                                CH_Attivanti(i) = Convert.ToByte(child.ChildNodes(i).InnerText)
                            Next
					End Select
				Next 
				success = True
			Catch objException As Exception
				nodefound = objException.Message
			End Try
			LoadFromXml = success
		End Function
	End Structure
	
	''' <summary>
	''' Node that Salva passes to SaveXml through the XNode property.
	''' </summary>
	Private xmlParentNode As System.Xml.XmlNode
	
	''' <summary>
	''' Owning panel. Its model picks CE64 or DEFENDER behaviour, and it receives CRC resets.
	''' </summary>
	Private mParentPanel As CCentrale
	
	''' <summary>
	''' INI section name used by Esporta and Importa; the Numero getter and setter set it.
	''' </summary>
	Private strSezione As String
	
	''' <summary>
	''' Working copy of the connection that all properties and persistence methods share.
	''' </summary>
	Private mConnessione As rkConnessioneVO
	
	''' <summary>
	''' Warns if the record size is not 215 bytes, then sets the defaults: IDChar "R", Definita
	''' True, ToBeSend False, empty strings and four zero channel bytes.
	''' </summary>
	Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
		Dim rk As rkConnessione
		If Len(rk) <> 215 Then
			MessageBox.Show(Me.ToString & " record size invalid " & Len(rk))
		End If
		mParentPanel = parent
		mConnessione.Initialize()
		mConnessione.Nome = ""
		mConnessione.NumeroTel = ""
		mConnessione.IDChar = "R"
		mConnessione.Definita = True
		mConnessione.ToBeSend = False
	End Sub
	
	Public Sub New(ByVal parent As CCentrale)
		Class_Initialize_Renamed(parent)
	End Sub
	
	
	''' <summary>
	''' Where Salva writes XML; if it is never set, Salva writes no XML.
	''' </summary>
	Property XNode() As System.Xml.XmlNode
		Get
			XNode = xmlParentNode
		End Get
		Set(ByVal Value As System.Xml.XmlNode)
			xmlParentNode = Value
		End Set
	End Property
	
	ReadOnly Property IDChar() As String
		Get
			IDChar = mConnessione.IDChar
		End Get
	End Property
	
	''' <summary>
	''' The getter trims. The setter compares trimmed values, so a change only in surrounding spaces
	''' raises no flags.
	''' </summary>
	Property Nome() As String
		Get
			Nome = Trim(mConnessione.Nome)
		End Get
		Set(ByVal Value As String)
			' Unlike the other setters, a name change never sets ToBeSend. It flags name set 5 for
			' sending and clears a CRC, and only while the panel allows editing.
			If StrComp(Trim(mConnessione.Nome), Trim(Value)) <> 0 AndAlso mParentPanel IsNot Nothing Then
				If mParentPanel.EditEnabled Then
					' CE64 keeps names on the panel, which clears CRC 73; DEFENDER keeps them on
					' the associated module, which clears its CRC 0.
					Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
						Case Pelromex.Utils.PanelFamily.CE64
							mParentPanel.ToBeSent_Nomi(5) = True
							mParentPanel.AzzeraCRC(73)
						Case Pelromex.Utils.PanelFamily.DEFENDER
							Dim m As CModuloEsterno
							m = mParentPanel.GetMPE(mConnessione.ModuloAssociato)
                            If Not m Is Nothing Then
                                ' On DEFENDER panels the names are held by the associated module,
                                ' which must be a CCTBUS for this cast.
                                CType(m, CCTBUS).TobeSent_Nomi(5) = True
                                m.AzzeraCRC(0)
                            End If
					End Select
				End If
			End If
			mConnessione.Nome = Value
			
		End Set
	End Property
	
	''' <summary>
	''' The getter also rebuilds strSezione, the same way the setter does, and needs a parent panel
	''' to choose the format.
	''' </summary>
	Property Numero() As Short
		Get
			Numero = mConnessione.Numero
			Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
				Case Pelromex.Utils.PanelFamily.CE64
					strSezione = GetLocaleString(IDLingua, "str" & 1345) & " " & mConnessione.Numero
				Case Pelromex.Utils.PanelFamily.DEFENDER
					strSezione = GetLocaleString(IDLingua, "str" & 1345) & " " & VB6.Format(mConnessione.Numero, "00") & "-" & VB6.Format(mConnessione.ModuloAssociato, "0")
			End Select
		End Get
		Set(ByVal Value As Short)
			' A changed number sets ToBeSend. AzzeraCRCconn gets the old number, because the
			' assignment comes after it, so on CE64 the cleared block is the one being left:
			' moving from 16 to 17 clears CRC 87, not 89.
			If mConnessione.Numero <> Value Then
				mConnessione.ToBeSend = True
				If mConnessione.Numero <> Value Then
					AzzeraCRCconn(mConnessione.Numero)
				End If
			End If
			mConnessione.Numero = Value
			' strSezione is set only here and in the getter. Esporta and Importa use it as the INI
			' section, so Numero must have been read or written first. On DEFENDER panels,
			' connection 7 of module 2 gives the localized label followed by "07-2"; on CE64
			' it gives the label followed by "7".
			Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
				Case Pelromex.Utils.PanelFamily.CE64
					strSezione = GetLocaleString(IDLingua, "str" & 1345) & " " & mConnessione.Numero
				Case Pelromex.Utils.PanelFamily.DEFENDER
					strSezione = GetLocaleString(IDLingua, "str" & 1345) & " " & VB6.Format(mConnessione.Numero, "00") & "-" & VB6.Format(mConnessione.ModuloAssociato, "0")
			End Select
		End Set
	End Property
	
    ''' <summary>
    ''' Clears the CRC that covers a connection's settings, only when there is a parent panel with
    ''' editing enabled.
    ''' </summary>
    Private Sub AzzeraCRCconn(ByVal Numero As Integer)
        If mParentPanel IsNot Nothing Then
            If mParentPanel.EditEnabled Then
                Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
                    Case Pelromex.Utils.PanelFamily.CE64
                        ' CE64 groups connections 16 to a CRC, with odd indices from 87: numbers 1
                        ' to 16 give 87, 17 to 32 give 89, and 33 gives 91.
                        mParentPanel.AzzeraCRC(87 + ((Numero - 1) \ 16) * 2)
                    ' DEFENDER keeps one CRC per module, index 0, on the module linked through
                    ' ModuloAssociato.
                    Case Pelromex.Utils.PanelFamily.DEFENDER
                        Dim m As CModuloEsterno
                        m = mParentPanel.GetMPE(mConnessione.ModuloAssociato)
                        If Not m Is Nothing Then
                            m.AzzeraCRC(0)
                        End If
                End Select
            End If
        End If
    End Sub

	
	Property Area() As Byte
		Get
			Area = mConnessione.Area
		End Get
		Set(ByVal Value As Byte)
			' A change sets ToBeSend and clears the CRC for the current number. Writing the same
			' value changes nothing.
			If mConnessione.Area <> Value Then
				mConnessione.ToBeSend = True
				AzzeraCRCconn(mConnessione.Numero)
			End If
			mConnessione.Area = Value
		End Set
	End Property
	
	Property Definita() As Boolean
		Get
			Definita = mConnessione.Definita
		End Get
		Set(ByVal Value As Boolean)
			' Definita only sets ToBeSend; no CRC is cleared.
			If mConnessione.Definita <> Value Then
				mConnessione.ToBeSend = True
			End If
			mConnessione.Definita = Value
		End Set
	End Property
	
	''' <summary>
	''' Indice is 1-based: 1 to 4 address CH_Attivanti(0) to (3). On DEFENDER panels 5 addresses
	''' CH_Attivanti5, and higher values read as 0 and are not stored. Indice 0 fails when the
	''' subtraction is narrowed back to Byte.
	''' </summary>
	Default Property CH_Attivanti(ByVal Indice As Byte) As Byte
		Get
			' Converts the 1-based index to the array index before choosing CE64 or DEFENDER
			' storage.
			Indice = Indice - 1
			Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
				Case Pelromex.Utils.PanelFamily.CE64
					CH_Attivanti = mConnessione.CH_Attivanti(Indice)
				Case Pelromex.Utils.PanelFamily.DEFENDER
                    Select Case Indice
                        Case 0 To 3
                            CH_Attivanti = mConnessione.CH_Attivanti(Indice)
                        Case 4
                            CH_Attivanti = mConnessione.CH_Attivanti5
                    End Select
			End Select
		End Get
		Set(ByVal Value As Byte)
			Indice = Indice - 1
			Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
				Case Pelromex.Utils.PanelFamily.CE64
					' On CE64 the CRC index uses the same 16-per-block formula as AzzeraCRCconn,
					' computed here directly.
					If mConnessione.CH_Attivanti(Indice) <> Value Then
						mConnessione.ToBeSend = True
						If mParentPanel IsNot Nothing Then mParentPanel.AzzeraCRC(87 + ((mConnessione.Numero - 1) \ 16) * 2)
					End If
					mConnessione.CH_Attivanti(Indice) = Value
				' Both DEFENDER cases clear the associated module's CRC 0 when the byte changes.
				Case Pelromex.Utils.PanelFamily.DEFENDER
					Dim m As CModuloEsterno
                    Select Case Indice
                        Case 0 To 3
                            If mConnessione.CH_Attivanti(Indice) <> Value Then
                                mConnessione.ToBeSend = True
                                If mParentPanel IsNot Nothing Then
                                    m = mParentPanel.GetMPE(mConnessione.ModuloAssociato)
                                    If Not m Is Nothing Then
                                        m.AzzeraCRC(0)
                                    End If
                                End If
                            End If
                            mConnessione.CH_Attivanti(Indice) = Value
                        Case 4
                            If mConnessione.CH_Attivanti5 <> Value Then
                                mConnessione.ToBeSend = True
                                If mParentPanel IsNot Nothing Then
                                    m = mParentPanel.GetMPE(mConnessione.ModuloAssociato)
                                    If Not m Is Nothing Then
                                        m.AzzeraCRC(0)
                                    End If
                                End If
                            End If
                            mConnessione.CH_Attivanti5 = Value
                    End Select
			End Select
		End Set
	End Property
	
	''' <summary>
	''' The getter trims, but the setter compares and stores the untrimmed value, so a change that
	''' only adds spaces still sets ToBeSend.
	''' </summary>
	Property NumeroTelefonico() As String
		Get
			NumeroTelefonico = Trim(mConnessione.NumeroTel)
		End Get
		Set(ByVal Value As String)
			If StrComp(mConnessione.NumeroTel, Value) <> 0 Then
				mConnessione.ToBeSend = True
				AzzeraCRCconn(mConnessione.Numero)
			End If
			mConnessione.NumeroTel = Value
		End Set
	End Property
	
	''' <summary>
	''' Direct access to the send flag; setting it never touches CRCs.
	''' </summary>
	Property ToBeSend() As Boolean
		Get
			ToBeSend = mConnessione.ToBeSend
		End Get
		Set(ByVal Value As Boolean)
			mConnessione.ToBeSend = Value
		End Set
	End Property
	
	''' <summary>
	''' Setting the module number changes neither ToBeSend nor any CRC. It changes which module
	''' later CRC resets and report keys use.
	''' </summary>
	Property ModuloEsterno() As Byte
		Get
			ModuloEsterno = mConnessione.ModuloAssociato
		End Get
		Set(ByVal Value As Byte)
			mConnessione.ModuloAssociato = Value
		End Set
	End Property
	
    ''' <summary>
    ''' Writes the record at position pos with FilePut, then appends XML under XNode. Returns the
    ''' record length, 215.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim rk As rkConnessione
        rk.init(mConnessione)
        FilePut(FileNr, rk, pos)
        mConnessione.SaveXml(XNode)
        Salva = Len(rk)
    End Function
	
    ''' <summary>
    ''' Reads the record RkNr with FileGet and loads it into mConnessione. Returns the record
    ''' length.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rk As rkConnessione
        FileGet(FileNr, rk, RkNr)
        mConnessione.init(rk)
        Carica = Len(rk)
    End Function
	
	''' <summary>
	''' Writes the connection as keys of section strSezione in the profile file, with localized key
	''' names. Numero is written as two digits, for example 7 as "07".
	''' </summary>
	Public Sub Esporta(ByRef NomeProFile As String)
		Dim n As Short
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1067), VB6.Format(mConnessione.Numero, "00"), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1385), Trim(mConnessione.Nome), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1057), mConnessione.Definita, NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1051), mConnessione.Area, NomeProFile)
		' Channel keys run from ...1: to ...4:. DEFENDER panels add ...5: for CH_Attivanti5 and the
		' module number, which CE64 exports leave out.
		For n = 0 To UBound(mConnessione.CH_Attivanti)
			WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1386) & (n + 1) & ":", mConnessione.CH_Attivanti(n), NomeProFile)
		Next 
		Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
			Case Pelromex.Utils.PanelFamily.CE64
				WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1387), Trim(mConnessione.NumeroTel), NomeProFile)
			Case Pelromex.Utils.PanelFamily.DEFENDER
				WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1386) & (5) & ":", mConnessione.CH_Attivanti5, NomeProFile)
				WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1387), Trim(mConnessione.NumeroTel), NomeProFile)
				WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1768) & ":", Trim(mConnessione.ModuloAssociato), NomeProFile)
		End Select
	End Sub
	
	''' <summary>
	''' Reads back what Esporta wrote, from the section already held in strSezione. Missing keys
	''' give Numero 1 and 0 for Area, the channels, CH_Attivanti5 and ModuloAssociato.
	''' </summary>
	Public Sub Importa(ByRef NomeProFile As String)
		Dim s_tmp As New VB6.FixedLengthString(5)
		Dim n As Short
		mConnessione.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
		GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1057), "", s_tmp.Value, Len(s_tmp.Value) + 1, NomeProFile)
		' Definita is False only when the 5-character buffer equals Falso.Value; any other text
		' gives True.
		mConnessione.Definita = IIf(s_tmp.Value = Falso.Value, False, True)
		GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1385), "", mConnessione.Nome, Len(mConnessione.Nome) + 1, NomeProFile)
		mConnessione.Area = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1051), 0, NomeProFile)
		For n = 0 To UBound(mConnessione.CH_Attivanti)
			mConnessione.CH_Attivanti(n) = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1386) & (n + 1) & ":", 0, NomeProFile)
		Next 
		Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
			Case Pelromex.Utils.PanelFamily.CE64
				GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1387), "", mConnessione.NumeroTel, Len(mConnessione.NumeroTel) + 1, NomeProFile)
			Case Pelromex.Utils.PanelFamily.DEFENDER
				mConnessione.CH_Attivanti5 = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1386) & (5) & ":", 0, NomeProFile)
				GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1387), "", mConnessione.NumeroTel, Len(mConnessione.NumeroTel) + 1, NomeProFile)
				mConnessione.ModuloAssociato = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1768) & ":", 0, NomeProFile)
		End Select
		
	End Sub
	
    ''' <summary>
    ''' Adds or updates this connection's row in the rkConnessioni report table, then calls
    ''' UpdateData. Each activating-channel bit becomes an "x" column.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim NewRecord As Boolean = False
        Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
            Case Pelromex.Utils.PanelFamily.CE64
                Dim dtrkConn As DataTable
                dtrkConn = rkConnessioni.Table
                With dtrkConn
                    ' The key is set on each call so that Rows.Find below can search by Numero.
                    .PrimaryKey = New DataColumn() {.Columns("Numero")}
                    Dim dtrRow As DataRow
                    If .Rows.Count = 0 Then
                        dtrRow = .NewRow()
                        NewRecord = True
                    Else
                        ' The row key combines number and module: connection 7 on module 2 is 7 +
                        ' 2 * 40 = 87, and on module 0 the key is the number itself.
                        dtrRow = .Rows.Find(mConnessione.Numero + (mConnessione.ModuloAssociato * 40))
                        If dtrRow Is Nothing Then
                            dtrRow = .NewRow
                            NewRecord = True
                        End If
                    End If
                    dtrRow("IDChar") = "R"
                    dtrRow("Numero") = mConnessione.Numero + (mConnessione.ModuloAssociato * 40)
                    dtrRow("Nome") = Trim(mConnessione.Nome)
                    dtrRow("Area") = mConnessione.Area
                    dtrRow("Definita") = mConnessione.Definita
                    ' Byte k, bit b maps to column CHAttivante(8k + b + 1). If CH_Attivanti(1) is
                    ' &H05, CHAttivante9 and CHAttivante11 get "x".
                    dtrRow("CHAttivante1") = IIf(mConnessione.CH_Attivanti(0) And &H1, "x", "")
                    dtrRow("CHAttivante2") = IIf(mConnessione.CH_Attivanti(0) And &H2, "x", "")
                    dtrRow("CHAttivante3") = IIf(mConnessione.CH_Attivanti(0) And &H4, "x", "")
                    dtrRow("CHAttivante4") = IIf(mConnessione.CH_Attivanti(0) And &H8, "x", "")
                    dtrRow("CHAttivante5") = IIf(mConnessione.CH_Attivanti(0) And &H10, "x", "")
                    dtrRow("CHAttivante6") = IIf(mConnessione.CH_Attivanti(0) And &H20, "x", "")
                    dtrRow("CHAttivante7") = IIf(mConnessione.CH_Attivanti(0) And &H40, "x", "")
                    dtrRow("CHAttivante8") = IIf(mConnessione.CH_Attivanti(0) And &H80, "x", "")
                    dtrRow("CHAttivante9") = IIf(mConnessione.CH_Attivanti(1) And &H1, "x", "")
                    dtrRow("CHAttivante10") = IIf(mConnessione.CH_Attivanti(1) And &H2, "x", "")
                    dtrRow("CHAttivante11") = IIf(mConnessione.CH_Attivanti(1) And &H4, "x", "")
                    dtrRow("CHAttivante12") = IIf(mConnessione.CH_Attivanti(1) And &H8, "x", "")
                    dtrRow("CHAttivante13") = IIf(mConnessione.CH_Attivanti(1) And &H10, "x", "")
                    dtrRow("CHAttivante14") = IIf(mConnessione.CH_Attivanti(1) And &H20, "x", "")
                    dtrRow("CHAttivante15") = IIf(mConnessione.CH_Attivanti(1) And &H40, "x", "")
                    dtrRow("CHAttivante16") = IIf(mConnessione.CH_Attivanti(1) And &H80, "x", "")
                    dtrRow("CHAttivante17") = IIf(mConnessione.CH_Attivanti(2) And &H1, "x", "")
                    dtrRow("CHAttivante18") = IIf(mConnessione.CH_Attivanti(2) And &H2, "x", "")
                    dtrRow("CHAttivante19") = IIf(mConnessione.CH_Attivanti(2) And &H4, "x", "")
                    dtrRow("CHAttivante20") = IIf(mConnessione.CH_Attivanti(2) And &H8, "x", "")
                    dtrRow("CHAttivante21") = IIf(mConnessione.CH_Attivanti(2) And &H10, "x", "")
                    dtrRow("CHAttivante22") = IIf(mConnessione.CH_Attivanti(2) And &H20, "x", "")
                    dtrRow("CHAttivante23") = IIf(mConnessione.CH_Attivanti(2) And &H40, "x", "")
                    dtrRow("CHAttivante24") = IIf(mConnessione.CH_Attivanti(2) And &H80, "x", "")
                    dtrRow("CHAttivante25") = IIf(mConnessione.CH_Attivanti(3) And &H1, "x", "")
                    dtrRow("CHAttivante26") = IIf(mConnessione.CH_Attivanti(3) And &H2, "x", "")
                    dtrRow("CHAttivante27") = IIf(mConnessione.CH_Attivanti(3) And &H4, "x", "")
                    dtrRow("CHAttivante28") = IIf(mConnessione.CH_Attivanti(3) And &H8, "x", "")
                    dtrRow("CHAttivante29") = IIf(mConnessione.CH_Attivanti(3) And &H10, "x", "")
                    dtrRow("CHAttivante30") = IIf(mConnessione.CH_Attivanti(3) And &H20, "x", "")
                    dtrRow("CHAttivante31") = IIf(mConnessione.CH_Attivanti(3) And &H40, "x", "")
                    dtrRow("CHAttivante32") = IIf(mConnessione.CH_Attivanti(3) And &H80, "x", "")
                    dtrRow("NumeroTelefonico") = (mConnessione.NumeroTel)
                    ' A row found by Find is edited in place; only a new row is added.
                    If NewRecord Then
                        .Rows.Add(dtrRow)
                    End If
                    rkConnessioni.UpdateData()

                End With
            ' Same as CE64, plus CH_Attivanti5 as columns 33 to 40 and the module number.
            Case Pelromex.Utils.PanelFamily.DEFENDER
                Dim dtrkConn As DataTable
                dtrkConn = rkConnessioni.Table
                With dtrkConn
                    .PrimaryKey = New DataColumn() {.Columns("Numero")}
                    Dim dtrRow As DataRow
                    If .Rows.Count = 0 Then
                        dtrRow = .NewRow()
                        NewRecord = True
                    Else
                        dtrRow = .Rows.Find(mConnessione.Numero + (mConnessione.ModuloAssociato * 40))
                        If dtrRow Is Nothing Then
                            dtrRow = .NewRow
                            NewRecord = True
                        End If
                    End If
                    dtrRow("IDChar") = "R"
                    dtrRow("Numero") = mConnessione.Numero + (mConnessione.ModuloAssociato * 40)
                    dtrRow("Nome") = Trim(mConnessione.Nome)
                    dtrRow("Area") = mConnessione.Area
                    dtrRow("Definita") = mConnessione.Definita
                    dtrRow("CHAttivante1") = IIf(mConnessione.CH_Attivanti(0) And &H1, "x", "")
                    dtrRow("CHAttivante2") = IIf(mConnessione.CH_Attivanti(0) And &H2, "x", "")
                    dtrRow("CHAttivante3") = IIf(mConnessione.CH_Attivanti(0) And &H4, "x", "")
                    dtrRow("CHAttivante4") = IIf(mConnessione.CH_Attivanti(0) And &H8, "x", "")
                    dtrRow("CHAttivante5") = IIf(mConnessione.CH_Attivanti(0) And &H10, "x", "")
                    dtrRow("CHAttivante6") = IIf(mConnessione.CH_Attivanti(0) And &H20, "x", "")
                    dtrRow("CHAttivante7") = IIf(mConnessione.CH_Attivanti(0) And &H40, "x", "")
                    dtrRow("CHAttivante8") = IIf(mConnessione.CH_Attivanti(0) And &H80, "x", "")
                    dtrRow("CHAttivante9") = IIf(mConnessione.CH_Attivanti(1) And &H1, "x", "")
                    dtrRow("CHAttivante10") = IIf(mConnessione.CH_Attivanti(1) And &H2, "x", "")
                    dtrRow("CHAttivante11") = IIf(mConnessione.CH_Attivanti(1) And &H4, "x", "")
                    dtrRow("CHAttivante12") = IIf(mConnessione.CH_Attivanti(1) And &H8, "x", "")
                    dtrRow("CHAttivante13") = IIf(mConnessione.CH_Attivanti(1) And &H10, "x", "")
                    dtrRow("CHAttivante14") = IIf(mConnessione.CH_Attivanti(1) And &H20, "x", "")
                    dtrRow("CHAttivante15") = IIf(mConnessione.CH_Attivanti(1) And &H40, "x", "")
                    dtrRow("CHAttivante16") = IIf(mConnessione.CH_Attivanti(1) And &H80, "x", "")
                    dtrRow("CHAttivante17") = IIf(mConnessione.CH_Attivanti(2) And &H1, "x", "")
                    dtrRow("CHAttivante18") = IIf(mConnessione.CH_Attivanti(2) And &H2, "x", "")
                    dtrRow("CHAttivante19") = IIf(mConnessione.CH_Attivanti(2) And &H4, "x", "")
                    dtrRow("CHAttivante20") = IIf(mConnessione.CH_Attivanti(2) And &H8, "x", "")
                    dtrRow("CHAttivante21") = IIf(mConnessione.CH_Attivanti(2) And &H10, "x", "")
                    dtrRow("CHAttivante22") = IIf(mConnessione.CH_Attivanti(2) And &H20, "x", "")
                    dtrRow("CHAttivante23") = IIf(mConnessione.CH_Attivanti(2) And &H40, "x", "")
                    dtrRow("CHAttivante24") = IIf(mConnessione.CH_Attivanti(2) And &H80, "x", "")
                    dtrRow("CHAttivante25") = IIf(mConnessione.CH_Attivanti(3) And &H1, "x", "")
                    dtrRow("CHAttivante26") = IIf(mConnessione.CH_Attivanti(3) And &H2, "x", "")
                    dtrRow("CHAttivante27") = IIf(mConnessione.CH_Attivanti(3) And &H4, "x", "")
                    dtrRow("CHAttivante28") = IIf(mConnessione.CH_Attivanti(3) And &H8, "x", "")
                    dtrRow("CHAttivante29") = IIf(mConnessione.CH_Attivanti(3) And &H10, "x", "")
                    dtrRow("CHAttivante30") = IIf(mConnessione.CH_Attivanti(3) And &H20, "x", "")
                    dtrRow("CHAttivante31") = IIf(mConnessione.CH_Attivanti(3) And &H40, "x", "")
                    dtrRow("CHAttivante32") = IIf(mConnessione.CH_Attivanti(3) And &H80, "x", "")
                    dtrRow("CHAttivante33") = IIf(mConnessione.CH_Attivanti5 And &H1, "x", "")
                    dtrRow("CHAttivante34") = IIf(mConnessione.CH_Attivanti5 And &H2, "x", "")
                    dtrRow("CHAttivante35") = IIf(mConnessione.CH_Attivanti5 And &H4, "x", "")
                    dtrRow("CHAttivante36") = IIf(mConnessione.CH_Attivanti5 And &H8, "x", "")
                    dtrRow("CHAttivante37") = IIf(mConnessione.CH_Attivanti5 And &H10, "x", "")
                    dtrRow("CHAttivante38") = IIf(mConnessione.CH_Attivanti5 And &H20, "x", "")
                    dtrRow("CHAttivante39") = IIf(mConnessione.CH_Attivanti5 And &H40, "x", "")
                    dtrRow("CHAttivante40") = IIf(mConnessione.CH_Attivanti5 And &H80, "x", "")
                    dtrRow("NumeroTelefonico") = (mConnessione.NumeroTel)
                    dtrRow("ModuloEsterno") = mConnessione.ModuloAssociato
                    If NewRecord Then
                        .Rows.Add(dtrRow)
                    End If
                    rkConnessioni.UpdateData()
                End With
        End Select
    End Sub
	
	''' <summary>
	''' Adds a child node for this connection under Radice, only in the tree named trvwCentrale,
	''' only when Area is not 0, and only when Radice's name starts with "R". The node uses image
	''' 24.
	''' </summary>
	Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
		Dim ChiaveNodoPadre As String = Nothing
		Dim NodoString As String = Nothing
		Dim Nodo As System.Windows.Forms.TreeNode
		Dim word As Short
		Dim bit As Short
		Dim VisAssociaNodo As Boolean
		Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
			Case Pelromex.Utils.PanelFamily.CE64
				If tvwCorr.Name = "trvwCentrale" Then
					VisAssociaNodo = mConnessione.Area <> 0
					' For number 7 the key is "R07", and the text is "R07: " followed by the
					' trimmed name.
					If Left(Radice.Name, 1) = "R" Then ChiaveNodoPadre = mConnessione.IDChar & VB6.Format(mConnessione.Numero, "00")
					NodoString = mConnessione.IDChar & VB6.Format(mConnessione.Numero, "00") & ": " & Trim(mConnessione.Nome)
				End If
				
				If VisAssociaNodo And Not ChiaveNodoPadre Is Nothing And Not NodoString Is Nothing Then
					Nodo = Radice.Nodes.Add(ChiaveNodoPadre, NodoString, 24)
					' Eight connections per word, with words counted from 1. Number 10 gives word
					' 2, bit 1, so 2 is ORed into Dialler.Connessioni(2).
					word = (mConnessione.Numero - 1) \ 8 + 1
					bit = (mConnessione.Numero - 1) Mod 8
					If mParentPanel IsNot Nothing Then mParentPanel.Dialler.Connessioni(word) = mParentPanel.Dialler.Connessioni(word) Or 2 ^ bit
				End If
			Case Pelromex.Utils.PanelFamily.DEFENDER
				Dim modulo As CModuloEsterno
				Dim m_DiallerMod As CDialler
				If tvwCorr.Name = "trvwCentrale" Then
					' On DEFENDER the last character of Radice's name is compared to the module
					' number, so only connections of that module are shown. Connection 7 of module
					' 2 gets the key "R07-2".
					VisAssociaNodo = (mConnessione.Area <> 0) And (Microsoft.VisualBasic.Right(Radice.Name, 1) = mConnessione.ModuloAssociato)
					If Left(Radice.Name, 1) = "R" Then ChiaveNodoPadre = mConnessione.IDChar & VB6.Format(mConnessione.Numero, "00") & "-" & VB6.Format(Microsoft.VisualBasic.Right(Radice.Name, 1), "0")
					NodoString = mConnessione.IDChar & VB6.Format(mConnessione.Numero, "00") & "-" & VB6.Format(Microsoft.VisualBasic.Right(Radice.Name, 1), "0") & ": " & Trim(mConnessione.Nome)
				End If
				
				If VisAssociaNodo And Not ChiaveNodoPadre Is Nothing And Not NodoString Is Nothing Then
					Nodo = Radice.Nodes.Add(ChiaveNodoPadre, NodoString, 24)
					word = (mConnessione.Numero - 1) \ 8 + 1
					bit = (mConnessione.Numero - 1) Mod 8
					If mParentPanel IsNot Nothing Then
						' Looks up the module by the last character of Radice's name, the same one
						' the visibility test used.
						modulo = mParentPanel.GetMPE(Microsoft.VisualBasic.Right(Radice.Name, 1))
                        If Not modulo Is Nothing Then
                            m_DiallerMod = CType(modulo, CCTBUS).Dialler
                        End If
					End If
                End If
		End Select
	End Sub
	
	''' <summary>
	''' Removes the connection's tree node and, on CE64, clears its bit in the panel's dialler mask,
	''' using the word and bit AggiungiNodo set.
	''' </summary>
	Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
		' Clears the selection first when it is the node being removed, so the tree does not keep
		' the removed node selected.
		If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
			tvwCorr.SelectedNode = Nothing
		End If
		Radice.Remove()
		Dim word As Short
		Dim bit As Short
		word = (mConnessione.Numero - 1) \ 8 + 1
		bit = (mConnessione.Numero - 1) Mod 8
		If mParentPanel IsNot Nothing Then
			Select Case Pelromex.Utils.GetFamigliaCentrale(mParentPanel.ModelloCentrale)
				Case Pelromex.Utils.PanelFamily.CE64
                    ' Only CE64 panels keep this bitmask. The same word and bit set when the
                    ' node was added are cleared here.
                    mParentPanel.Dialler.Connessioni(word) = mParentPanel.Dialler.Connessioni(word) And Not 2 ^ bit
			End Select
		End If
	End Sub
	
	''' <summary>
	''' Writes Area directly and bypasses the Area setter, so neither ToBeSend nor any CRC changes.
	''' With Area 0, AggiungiNodo no longer shows the connection.
	''' </summary>
	Public Sub SganciaAreaComune()
		
		mConnessione.Area = 0
		
	End Sub
	
	''' <summary>
	''' Passes the node to the structure loader, which updates mConnessione in place. Returns False
	''' if any value could not be converted.
	''' </summary>
	Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
		Dim success As Boolean = mConnessione.LoadFromXml(root)
		LoadFromXml = success
	End Function
	
	''' <summary>
	''' Class-level entry to the name check on CONNESSIONE elements.
	''' </summary>
	Public Shared Function IsValidNode(ByVal root As System.Xml.XmlNode) As Boolean
		Dim valid As Boolean = rkConnessioneVO.IsValidNode(root)
		IsValidNode = valid
	End Function
End Class
