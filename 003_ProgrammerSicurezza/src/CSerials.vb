' Holds one serial-number entry for the parent panel. The entry lives in an rkSerialsVO value
' record and is converted to and from three forms: a packed 215-byte binary record for
' random-access files, a TAG XML element, and INI-style profile keys. Property setters that change
' a value call AzzeraCRC, which marks the serials as needing to be sent and clears CRC areas of
' the parent according to its panel family. Esporta and Importa use the section name strSezione,
' which only the Numero getter or setter fills, so Numero must be read or set before either is
' called.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class CSerials


	''' <summary>
	''' Packed with no padding, so the on-disk layout is 1 + 2 + 4 + 208 = 215 bytes, the size
	''' checked in Class_Initialize_Renamed; VBFixedArray(n) declares n+1 elements.
	''' </summary>
	<System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)>
	Private Structure rkSerials
		<VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Public IDChar() As Byte 'tipo nr 42 "Q"
		Dim Numero As Short 'numero seriale nr da 1 a 50
		Dim Byte1 As Byte 'cr= 30, <CR> = 13
		Dim Byte2 As Byte 'cr= 30, <CR> = 13
		Dim Byte3 As Byte 'cr= 30, <CR> = 13
		Dim Byte4 As Byte 'cr= 30, <CR> = 13
		<VBFixedArray(207), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=208)> Public [Void]() As Byte 'Spare

		''' <summary>
		''' Copies the value record into binary form; the spare Void array is not filled here.
		''' </summary>
		Public Sub init(ByVal valueObject As rkSerialsVO)
			IDChar = modMain.StringToBytesArray(valueObject.IDChar)
			Numero = valueObject.Numero
			Byte1 = valueObject.Byte1
			Byte2 = valueObject.Byte2
			Byte3 = valueObject.Byte3
			Byte4 = valueObject.Byte4
		End Sub

	End Structure

	''' <summary>
	''' Same fields as rkSerials but with IDChar as a String; this is the in-memory state that the
	''' properties and persistence methods work on.
	''' </summary>
	Private Structure rkSerialsVO
		Dim IDChar As String
		Dim Numero As Short
		Dim Byte1 As Byte
		Dim Byte2 As Byte
		Dim Byte3 As Byte
		Dim Byte4 As Byte

		Public Sub init(ByVal record As rkSerials)
			IDChar = modMain.BytesArrayToString(record.IDChar)
			Numero = record.Numero
			Byte1 = record.Byte1
			Byte2 = record.Byte2
			Byte3 = record.Byte3
			Byte4 = record.Byte4
		End Sub

		''' <summary>
		''' Appends a TAG element with one child per field, with numbers written as decimal text;
		''' does nothing when no parent node is given.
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
			subnode = xsub1.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Byte1", "")
			subnode.InnerText = Byte1.ToString
			xsub1.AppendChild(subnode)
			subnode = xsub1.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Byte2", "")
			subnode.InnerText = Byte2.ToString
			xsub1.AppendChild(subnode)
			subnode = xsub1.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Byte3", "")
			subnode.InnerText = Byte3.ToString
			xsub1.AppendChild(subnode)
			subnode = xsub1.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Byte4", "")
			subnode.InnerText = Byte4.ToString
			xsub1.AppendChild(subnode)
		End Sub

		''' <summary>
		''' Accepts a node only by its element name, matching the TAG element that SaveXml writes.
		''' </summary>
		Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
			If node.Name = "TAG" Then Return True Else Return False
		End Function

		''' <summary>
		''' Reads children by name in any order; unknown elements are ignored and missing ones leave
		''' the current value. A parse or range failure (e.g. Byte1 "256", or Numero above 32767)
		''' ends the loop and returns False, keeping any fields already assigned before it.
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
					Case "Byte1"
						Byte1 = Convert.ToByte(subnode.InnerText)
					Case "Byte2"
						Byte2 = Convert.ToByte(subnode.InnerText)
					Case "Byte3"
						Byte3 = Convert.ToByte(subnode.InnerText)
					Case "Byte4"
						Byte4 = Convert.ToByte(subnode.InnerText)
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
    ''' <summary>
    ''' Current field values; every property and persistence method reads or writes this copy.
    ''' </summary>
    Private mSerials As rkSerialsVO

    Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub


	Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
		Dim r As rkSerials
		' Warns when the record size differs from 215 bytes, which the file layout depends on.
		If Len(r) <> 215 Then MessageBox.Show(ToString & " record size invalid " & Len(r))
		mParent = parent
		' Scrittura valori iniziali propriet classe
		With mSerials
			' Defaults are type character "Q" and the four bytes at 255, with Numero 0 until it is
			' set or loaded.
			.IDChar = "Q"
			.Byte1 = 255
			.Byte2 = 255
			.Byte3 = 255
			.Byte4 = 255
		End With
	End Sub

	''' <summary>
	''' Acts only when there is a parent in edit mode. It then flags the serials for sending and
	''' clears CRCs by family: one for SCAE, five module CRCs for Ethos, and none for Rea or other
	''' families.
	''' </summary>
	Private Sub AzzeraCRC()
        If mParent Is Nothing Then Exit Sub
        If mParent.EditEnabled = False Then Exit Sub
        mParent.ToBeSent_Serials = True
        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
            Case Pelromex.Utils.PanelFamily.SCAE
                'SCAE
                mParent.AzzeraCRC(CRC_CHIAVI_EL_B)
            Case Pelromex.Utils.PanelFamily.Ethos
                'I crc si azzerano per indirizzi
                mParent.AzzeraCRC(CRC_SERIALMOD_KEYB)
                mParent.AzzeraCRC(CRC_SERIALMOD_CHBUS)
                mParent.AzzeraCRC(CRC_SERIALMOD_INPUT)
                mParent.AzzeraCRC(CRC_SERIALMOD_OUTPUT)
                mParent.AzzeraCRC(CRC_SERIALMOD_MPE)
            Case Pelromex.Utils.PanelFamily.Rea
                'I crc si azzerano per indirizzamento modulo sat rea
        End Select
    End Sub

	''' <summary>
	''' XML parent node under which Salva appends the TAG element; nothing is written while it is
	''' Nothing.
	''' </summary>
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
			IDChar = mSerials.IDChar
		End Get
	End Property

    ''' <summary>
    ''' Besides returning or storing the value, both accessors rebuild strSezione as a localized
    ''' label plus the number, e.g. the label and " 7" for Numero 7.
    ''' </summary>
    Public Property Numero() As Short
        Get
            Numero = mSerials.Numero
            strSezione = GetLocaleString(IDLingua, "str" & 1895) & " " & mSerials.Numero
        End Get
        Set(ByVal Value As Short)
            ' CRCs are cleared only on an actual change; assigning the same number leaves the
            ' parent untouched.
            If mSerials.Numero <> Value Then Call AzzeraCRC()
            mSerials.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str" & 1895) & " " & mSerials.Numero
        End Set
    End Property

    Public Property Byte1() As Byte
        Get
            Byte1 = mSerials.Byte1
        End Get
        Set(ByVal Value As Byte)
            If mSerials.Byte1 <> Value Then Call AzzeraCRC()
            mSerials.Byte1 = Value
        End Set
    End Property

    Public Property Byte2() As Byte
        Get
            Byte2 = mSerials.Byte2
        End Get
        Set(ByVal Value As Byte)
            If mSerials.Byte2 <> Value Then
                Call AzzeraCRC()
            End If
            mSerials.Byte2 = Value
        End Set
    End Property

    Public Property Byte3() As Byte
        Get
            Byte3 = mSerials.Byte3
        End Get
        Set(ByVal Value As Byte)
            If mSerials.Byte3 <> Value Then Call AzzeraCRC()
            mSerials.Byte3 = Value
        End Set
    End Property

    Public Property Byte4() As Byte
        Get
            Byte4 = mSerials.Byte4
        End Get
        Set(ByVal Value As Byte)
            If mSerials.Byte4 <> Value Then Call AzzeraCRC()
            mSerials.Byte4 = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the binary record at record number pos of an open random-access file, then the XML
    ''' form under XNode; returns 215, the record length.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim r As rkSerials
        r.init(mSerials)
        FilePut(FileNr, r, pos)
        mSerials.SaveXml(XNode)
        Salva = Len(r)
    End Function


    ''' <summary>
    ''' Reads record RkNr from an open random-access file into the state and returns the record
    ''' length; strSezione is not updated here.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim r As rkSerials
        ' se il file  ad accesso random....
        FileGet(FileNr, r, RkNr)
        mSerials.init(r)
        Carica = Len(r)
    End Function

	''' <summary>
	''' Writes Numero and the four bytes as keys of section strSezione, padded to two digits (5
	''' becomes "05", 255 stays "255").
	''' </summary>
	Public Sub Esporta(ByRef NomeProFile As String)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1067), Format(mSerials.Numero, "00"), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1309) & "1", Format(mSerials.Byte1, "00"), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1309) & "2", Format(mSerials.Byte2, "00"), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1309) & "3", Format(mSerials.Byte3, "00"), NomeProFile)
		WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1309) & "4", Format(mSerials.Byte4, "00"), NomeProFile)
	End Sub


    ''' <summary>
    ''' Each key missing from the file falls back to 1, and values are read as integers and stored
    ''' in Short or Byte fields. Unlike the setters, no CRC is cleared.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim buffer As New VB6.FixedLengthString(5)
        mSerials.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
        mSerials.Byte1 = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1309) & "1", 1, NomeProFile)
        mSerials.Byte2 = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1309) & "2", 1, NomeProFile)
        mSerials.Byte3 = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1309) & "3", 1, NomeProFile)
        mSerials.Byte4 = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1309) & "4", 1, NomeProFile)
    End Sub

	''' <summary>
	''' Loads into the state through rkSerialsVO.LoadFromXml; the setters are bypassed, so no CRC is
	''' cleared.
	''' </summary>
	Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
		LoadFromXml = mSerials.LoadFromXml(root)
	End Function

	Public Shared Function IsValidNode(ByVal root As System.Xml.XmlNode) As Boolean
		IsValidNode = rkSerialsVO.IsValidNode(root)
	End Function
End Class
