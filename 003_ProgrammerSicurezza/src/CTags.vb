' Holds one tag entry for the parent panel: a type character, a number, a four-character code and
' a user byte. The entry is stored in rkTagVO and converted to a packed 215-byte record for
' random-access files, a TAG XML element and profile keys. Changing the code or the user through
' the properties calls AzzeraCRC, which flags tags for sending and, for SCAE panels, clears one
' CRC of the parent. The profile methods need strSezione, which only the Numero accessors set.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class CTags


	''' <summary>
	''' The packed layout is 1 + 2 + 4 + 1 + 207 = 215 bytes, the same size as the serial record.
	''' </summary>
	<System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
	Private Structure rkTag
		<VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public IDChar() As Byte 'tipo nr 42 "Q"
		Dim Numero As Short 'numero seriale nr da 1 a 50
		<VBFixedArray(3), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=4)> Public Codice() As Byte
		Dim Utente As Byte
		<VBFixedArray(206), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=207)> Public [Void]() As Byte 'Spare

		''' <summary>
		''' ReDim Preserve fixes Codice at 4 bytes (indices 0 to 3): a longer array is cut and a
		''' shorter one is padded with zero bytes, e.g. a 2-byte array gains two trailing zeros.
		''' </summary>
		Public Sub init(ByVal valueObject As rkTagVO)
			IDChar = modMain.StringToBytesArray(valueObject.IDChar)
			Numero = valueObject.Numero
			Codice = modMain.StringToBytesArray(valueObject.Codice)
			ReDim Preserve Codice(3)
			Utente = valueObject.Utente
		End Sub

	End Structure

	Private Structure rkTagVO
		Dim IDChar As String
		Dim Numero As Short
		Dim Codice As String
		Dim Utente As Byte

		Public Sub init(ByVal record As rkTag)
			IDChar = modMain.BytesArrayToString(record.IDChar)
			Numero = record.Numero
			Codice = modMain.BytesArrayToString(record.Codice)
			Utente = record.Utente
		End Sub

		''' <summary>
		''' Writes the code text as stored, without the 4-character trim that the Codice property
		''' applies.
		''' </summary>
		Public Sub SaveXml(ByVal xmodinput As Xml.XmlNode)
			If xmodinput Is Nothing Then Exit Sub
			Dim xsub1 As System.Xml.XmlNode = xmodinput.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "TAG", "")
			xmodinput.AppendChild(xsub1)

			Dim subnode As System.Xml.XmlNode = xsub1.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IDChar", "")
			subnode.InnerText = IDChar.ToString
			xsub1.AppendChild(subnode)
			subnode = xsub1.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Numero", "")
			subnode.InnerText = Numero.ToString
			xsub1.AppendChild(subnode)
			subnode = xsub1.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Codice", "")
			subnode.InnerText = Codice
			xsub1.AppendChild(subnode)
			subnode = xsub1.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Utente", "")
			subnode.InnerText = Utente.ToString
			xsub1.AppendChild(subnode)
		End Sub

		Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
			If node.Name = "TAG" Then Return True Else Return False
		End Function

		''' <summary>
		''' Unknown children are ignored and absent ones keep their value. A conversion failure
		''' (Utente above 255, or Numero outside the Short range) returns False, with earlier fields
		''' already changed.
		''' </summary>
		Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
			Dim subnode As System.Xml.XmlNode
			Dim NomeCmp As String = String.Empty
			LoadFromXml = False
			Try
				For Each subnode In root.ChildNodes
				NomeCmp = subnode.Name
				Select Case subnode.Name
					Case "IDChar"
						IDChar = subnode.InnerText
					Case "Numero"
						Numero = Convert.ToInt32(subnode.InnerText)
					Case "Codice"
						Codice = subnode.InnerText
					Case "Utente"
						Utente = Convert.ToByte(subnode.InnerText)
				End Select
			Next
			LoadFromXml = True
		Catch ex As Exception
			NomeCmp = ex.Message
		End Try
		End Function

	End Structure


    Private xmlParentNode As System.Xml.XmlNode
    Private mParent As CCentrale
    Private strSezione As String
    Private mTag As rkTagVO

    Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub


	''' <summary>
	''' Defaults are type "E" and a code of four Chr(255) characters, with Numero and Utente at 0.
	''' </summary>
	Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
		mParent = parent
		Dim r As rkTag
		If Len(r) <> 215 Then MessageBox.Show(ToString & " record size invalid " & Len(r))
		with mTag 
			.IDChar = "E"
			.Codice = ""
			Dim i As Short
			For i = 1 To 4
				.Codice = .Codice & Chr(255)
			Next i
		End with
	End Sub

	Public Property XNode() As System.Xml.XmlNode
		Get
			XNode = xmlParentNode
		End Get
		Set(ByVal Value As System.Xml.XmlNode)
			xmlParentNode = Value
		End Set
	End Property
	Public ReadOnly Property IDChar() As String
		Get
			IDChar = mTag.IDChar
		End Get
	End Property

	''' <summary>
	''' Both accessors rebuild strSezione from a localized label and the number; no CRC is cleared
	''' here, unlike Codice and Utente.
	''' </summary>
	Public Property Numero() As Short
		Get
			Numero = mTag.Numero
			strSezione = GetLocaleString(IDLingua, "str" & 1867) & " " & mTag.Numero
		End Get
		Set(ByVal Value As Short)
			mTag.Numero = Value
			strSezione = GetLocaleString(IDLingua, "str" & 1867) & " " & mTag.Numero
		End Set
    End Property

    ''' <summary>
    ''' Acts only when there is a parent in edit mode: it flags tags for sending and clears one CRC
    ''' for SCAE; for other families no CRC is cleared here.
    ''' </summary>
    Private Sub AzzeraCRC()
        If mParent Is Nothing Then Exit Sub
        If mParent.EditEnabled = False Then Exit Sub
        mParent.ToBeSent_Tags = True
        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
            Case Pelromex.Utils.PanelFamily.SCAE
                'SCAE
                mParent.AzzeraCRC(CRC_CHIAVI_EL_B)
            Case Pelromex.Utils.PanelFamily.Ethos
                'Per Ethos i crc si azzerano per Tag
        End Select
    End Sub

    ''' <summary>
    ''' The getter returns at most the first 4 characters. The setter compares case-sensitively,
    ''' clears CRCs only on a change, and stores the value untrimmed.
    ''' </summary>
    Public Property Codice() As String
        Get
            Codice = Microsoft.VisualBasic.Left(mTag.Codice, 4)
        End Get
        Set(ByVal Value As String)
            If StrComp(mTag.Codice, Value, CompareMethod.Binary) <> 0 Then
                Call AzzeraCRC()
            End If
            mTag.Codice = Value
        End Set
    End Property

    Public Property Utente() As Byte
        Get
            Utente = mTag.Utente
        End Get
        Set(ByVal Value As Byte)
            If mTag.Utente <> Value Then Call AzzeraCRC()
            mTag.Utente = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes record number pos and then the TAG element under XNode; returns 215.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim r As rkTag
        r.init(mTag)
        FilePut(FileNr, r, pos)
        mTag.SaveXml(XNode)
        Salva = Len(r)
    End Function


    ''' <summary>
    ''' Reads record RkNr into the state and returns its length; strSezione stays as it was.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim r As rkTag
        ' se il file  ad accesso random....
        FileGet(FileNr, r, RkNr)
        mTag.init(r)
        Carica = Len(r)
    End Function

	''' <summary>
	''' The code is written as stored, with Numero and Utente padded to two digits.
	''' </summary>
	Public Sub Esporta(ByRef NomeProFile As String)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1067), Format(mTag.Numero, "00"), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1309), mTag.Codice, NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1289), Format(mTag.Utente, "00"), NomeProFile)
    End Sub


    ''' <summary>
    ''' Missing numeric keys fall back to 1.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim buffer As New VB6.FixedLengthString(5)
        mTag.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
        ' The current code doubles as the receive buffer, sized at its length plus one for the
        ' terminator. So at most as many characters as it held before are read (4 with the default
        ' code), and a missing key gives the default "".
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1309), "", mTag.Codice, Len(mTag.Codice) + 1, NomeProFile)
        mTag.Utente = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1289), 1, NomeProFile)
    End Sub

	''' <summary>
	''' Bypasses the setters, so no CRC is cleared.
	''' </summary>
	Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
		LoadFromXml = mTag.LoadFromXml(root)
	End Function

	Public Shared Function IsValidNode(ByVal root As System.Xml.XmlNode) As Boolean
		IsValidNode = rkTagVO.IsValidNode(root)
	End Function
End Class
