' Keeps one audio-module record in memory and moves it between a fixed-layout binary file, an XML
' tree, an INI-style profile file, a report table and a TreeView. The mutable copy is the
' rkMicroVO field mMicro. Salva and Carica convert it to and from the packed rkMicro struct around
' FilePut/FileGet. The property setters tell the parent CCentrale what must be resent or
' re-checksummed, but only when a value actually changes. Esporta and Importa use the section name
' in strSezione, which only the Numero property sets, so Numero must be read or assigned before
' either is called.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Xml
Imports System.Runtime.InteropServices
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class CMicrofono

    ''' <summary>
    ''' Exposed through XNode only; Salva takes its own xmlParentNode parameter, which hides this
    ''' field inside that method.
    ''' </summary>
    Private xmlParentNode As XmlNode
    ''' <summary>
    ''' Owner that receives change notifications from the setters; every use is guarded against
    ''' Nothing except the area lookups in the Area setter, which run only after that check.
    ''' </summary>
    Private mParent As CCentrale
    ''' <summary>
    ''' Only stored and returned by HasBeenRead in this class; the constructor starts it at False.
    ''' </summary>
    Private bHasBeenRead As Boolean
    ''' <summary>
    ''' INI section name built from localized text plus the module number; assigned only in the
    ''' Numero getter and setter.
    ''' </summary>
    Private strSezione As String


    ' Struttura del record così com'è su file
    <StructLayout(LayoutKind.Sequential, pack:=1)> _
    Private Structure rkMicro
        ''' <summary>
        ''' Each fixed array's byte count is SizeConst, i.e. bound + 1: 1 + 2 + 25 + 50 + 1 + 1 + 2
        ''' + 2 + 2 + 129 = 215 bytes, the size the constructor checks for.
        ''' </summary>
        <VBFixedArray(0), MarshalAs(UnmanagedType.ByValArray, SizeConst:=0 + 1)> Public IDChar() As Byte '1
        Public Numero As Short
        <VBFixedArray(24), MarshalAs(UnmanagedType.ByValArray, SizeConst:=24 + 1)> Public Nome() As Byte '25
        <VBFixedArray(49), MarshalAs(UnmanagedType.ByValArray, SizeConst:=49 + 1)> Public Descrizione() As Byte '50
        Public Area As Byte
        Public Modalità As Byte
        ''' <summary>
        ''' The three flags are stored on disk as Short and converted to Boolean only in rkMicroVO.
        ''' </summary>
        Public Presente As Short
        Public Escluso As Short
        Public VolumeAuto As Short
        <VBFixedArray(128), MarshalAs(UnmanagedType.ByValArray, SizeConst:=128 + 1)> Public Void() As Byte '129

        ''' <summary>
        ''' Builds the disk record from the working copy. Strings become byte arrays and Booleans
        ''' become Short through the helpers.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkMicroVO)
            Me.IDChar = StringToBytesArray(valueObject.IDChar)
            Me.Nome = StringToBytesArray(valueObject.Nome)
            Me.Descrizione = StringToBytesArray(valueObject.Descrizione)
            Me.Numero = valueObject.Numero
            Me.Area = valueObject.Area
            Me.Modalità = valueObject.Modalità
            Me.Presente = BooleanToUInt16(valueObject.Presente)
            Me.Escluso = BooleanToUInt16(valueObject.Escluso)
            Me.VolumeAuto = BooleanToUInt16(valueObject.VolumeAuto)
        End Sub
    End Structure

    ' Struttura con tipi di variabili più congeniali
    Private Structure rkMicroVO
        Public IDChar As String '1
        Public Numero As Short
        Public Nome As String '25
        Public Descrizione As String '50
        Public Area As Byte
        Public Modalità As Byte
        Public Presente As Boolean
        Public Escluso As Boolean
        Public VolumeAuto As Boolean

        ''' <summary>
        ''' Reverse of rkMicro.init. It is used by Carica right after FileGet, so every field of
        ''' mMicro is replaced by the file's contents.
        ''' </summary>
        Public Sub init(ByVal record As rkMicro)
            Me.IDChar = modMain.BytesArrayToString(record.IDChar)
            Me.Nome = modMain.BytesArrayToString(record.Nome)
            Me.Descrizione = modMain.BytesArrayToString(record.Descrizione)
            Me.Numero = record.Numero
            Me.Area = record.Area
            Me.Modalità = record.Modalità
            Me.Presente = modMain.UInt16ToBoolean(record.Presente)
            Me.Escluso = modMain.UInt16ToBoolean(record.Escluso)
            Me.VolumeAuto = modMain.UInt16ToBoolean(record.VolumeAuto)
        End Sub

        ''' <summary>
        ''' Appends one MODULOAUDIO element with one child per field. When xmic is Nothing, nothing
        ''' is written and no error is raised.
        ''' </summary>
        Public Sub SaveXml(ByVal xmic As System.Xml.XmlNode)
            If xmic Is Nothing Then
                ' errore 
            Else

                Dim xchildMicro As XmlNode = xmic.OwnerDocument.CreateNode(XmlNodeType.Element, "MODULOAUDIO", "")

                xmic.AppendChild(xchildMicro)


                Dim xTemp As XmlNode = xchildMicro.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
                ' The Boolean fields below are written with ToString ("True"/"False"), which
                ' Convert.ToBoolean in LoadFromXml parses back.
                xTemp.InnerText = IDChar.ToString
                xchildMicro.AppendChild(xTemp)

                xTemp = xchildMicro.OwnerDocument.CreateNode(XmlNodeType.Element, "Nome", "")
                xTemp.InnerText = Nome.ToString
                xchildMicro.AppendChild(xTemp)

                xTemp = xchildMicro.OwnerDocument.CreateNode(XmlNodeType.Element, "Descrizione", "")
                xTemp.InnerText = Descrizione.ToString
                xchildMicro.AppendChild(xTemp)

                xTemp = xchildMicro.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
                xTemp.InnerText = Numero.ToString
                xchildMicro.AppendChild(xTemp)

                xTemp = xchildMicro.OwnerDocument.CreateNode(XmlNodeType.Element, "Area", "")
                xTemp.InnerText = Area.ToString
                xchildMicro.AppendChild(xTemp)

                ' The element is spelled Modalita without the accent; LoadFromXml matches this
                ' exact spelling.
                xTemp = xchildMicro.OwnerDocument.CreateNode(XmlNodeType.Element, "Modalita", "")
                xTemp.InnerText = Modalità.ToString
                xchildMicro.AppendChild(xTemp)

                xTemp = xchildMicro.OwnerDocument.CreateNode(XmlNodeType.Element, "Presente", "")
                xTemp.InnerText = Presente.ToString
                xchildMicro.AppendChild(xTemp)

                xTemp = xchildMicro.OwnerDocument.CreateNode(XmlNodeType.Element, "Escluso", "")
                xTemp.InnerText = Escluso.ToString
                xchildMicro.AppendChild(xTemp)

                xTemp = xchildMicro.OwnerDocument.CreateNode(XmlNodeType.Element, "VolumeAuto", "")
                xTemp.InnerText = VolumeAuto.ToString
                xchildMicro.AppendChild(xTemp)


            End If
        End Sub

        ''' <summary>
        ''' The name comparison is exact and case-sensitive, so "moduloaudio" is rejected.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean

            If node.Name = "MODULOAUDIO" Then
                Return True
            Else
                Return False
            End If


        End Function

        ''' <summary>
        ''' Reads the children of a MODULOAUDIO element. Unknown names are ignored, and fields with
        ''' no child element keep their current values. On any conversion error it returns False,
        ''' and the fields read before the failure stay changed.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
            Dim nodeLabel As String = String.Empty
            Dim ret As Boolean = False

            Try

                For Each node As XmlNode In root.ChildNodes

                    nodeLabel = node.Name
                    Select Case node.Name
                        Case "IDChar"
                            Me.IDChar = node.InnerText
                        Case "Numero"
                            ' The Int32 result is narrowed to Short, so text such as "40000"
                            ' overflows and ends in the Catch with a False result.
                            Me.Numero = Convert.ToInt32(node.InnerText)
                        Case "Nome"
                            Me.Nome = node.InnerText
                        Case "Descrizione"
                            Me.Descrizione = node.InnerText
                        Case "Area"
                            ' Convert.ToByte throws for values outside 0..255, for example "300",
                            ' and that also ends the load with False.
                            Me.Area = Convert.ToByte(node.InnerText)
                        Case "Modalita"
                            Me.Modalità = Convert.ToByte(node.InnerText)
                        Case "Presente"
                            Me.Presente = Convert.ToBoolean(node.InnerText)
                        Case "Escluso"
                            Me.Escluso = Convert.ToBoolean(node.InnerText)

                        Case "VolumeAuto"
                            Me.VolumeAuto = Convert.ToBoolean(node.InnerText)

                    End Select
                Next

                ret = True

            Catch ex As Exception

                ' The message is stored in a local that is not used afterwards, so the caller sees
                ' only the False result.
                nodeLabel = ex.Message
            End Try

            Return ret

        End Function
    End Structure

    ''' <summary>
    ''' The only live copy of the module's data; every property, file, XML and INI routine reads or
    ''' writes this field.
    ''' </summary>
    Private mMicro As rkMicroVO ' Variabile che ha il tipo struttura dichiarata sopra

    Public Property XNode() As XmlNode
        Get
            Return Me.xmlParentNode
        End Get
        Set(ByVal Value As XmlNode)
            Me.xmlParentNode = Value
        End Set
    End Property

    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mMicro.IDChar
        End Get
    End Property

#Region "Campo: HasBeenRead - Logic"
    Public Property HasBeenRead() As Boolean
        Get
            HasBeenRead = Me.bHasBeenRead
        End Get
        Set(ByVal Value As Boolean)
            bHasBeenRead = Value
        End Set
    End Property
#End Region

    Public Property Numero() As Short
        Get
            Numero = mMicro.Numero
            ' Reading Numero also rebuilds strSezione as the localized label, a space and the
            ' number, e.g. label + " 3" for module 3.
            strSezione = GetLocaleString(modMain.IDLingua, "str" & 1088) & " " & mMicro.Numero
        End Get

        Set(ByVal Value As Short)
            mMicro.Numero = Value
            strSezione = GetLocaleString(modMain.IDLingua, "str" & 1088) & " " & mMicro.Numero
        End Set
    End Property

#Region "Campo: Presente - Logic"
    Public Property Presente() As Boolean
        Get
            Presente = mMicro.Presente
        End Get
        Set(ByVal Value As Boolean)
            ' Notifies the parent only on a real change while editing is enabled: it marks
            ' ToBeSent_Nomi(11) and clears CRC 79. The value itself is stored in every case.
            If (mMicro.Presente <> Value AndAlso mParent IsNot Nothing AndAlso mParent.EditEnabled) Then
                mParent.ToBeSent_Nomi(11) = True
                If (mParent IsNot Nothing) Then mParent.AzzeraCRC(79)
            End If
            mMicro.Presente = Value
        End Set
    End Property
#End Region

    Public Property Descrizione() As String
        Get
            Descrizione = Trim(mMicro.Descrizione)
        End Get
        Set(ByVal Value As String)
            mMicro.Descrizione = Value
        End Set
    End Property


    Public Property Nome() As String

        Get
            Nome = Trim(mMicro.Nome)
        End Get
        Set(ByVal Value As String)
            ' Compared after trimming, so padding-only differences do not clear CRC 75; unlike
            ' Presente and Escluso, no resend flag is set.
            If (StrComp(Trim(mMicro.Nome), Trim(Value)) <> 0) Then
                If (mParent IsNot Nothing AndAlso mParent.EditEnabled) Then
                    mParent.AzzeraCRC(75)
                End If
            End If
            mMicro.Nome = Value
        End Set
    End Property

#Region "Campo: Escluso - Logic"
    Public Property Escluso() As Boolean

        Get
            Escluso = mMicro.Escluso
        End Get
        Set(ByVal Value As Boolean)
            ' Same guard as Presente, but it marks ToBeSent_Modules(9) instead of the names flag
            ' before clearing CRC 79.
            If (mMicro.Escluso <> Value AndAlso mParent IsNot Nothing AndAlso mParent.EditEnabled) Then
                mParent.ToBeSent_Modules(9) = True
                mParent.AzzeraCRC(79)
            End If
            mMicro.Escluso = Value
        End Set
    End Property
#End Region

#Region "Campo: Modalità - Logic"
    Public Property Modalità() As Byte
        Get
            Modalità = mMicro.Modalità
        End Get
        Set(ByVal Value As Byte)
            mMicro.Modalità = Value
        End Set
    End Property
#End Region

#Region "Campo: Area - Logic"
    Public Property Area() As Byte
        Get
            Area = mMicro.Area
        End Get
        Set(ByVal Value As Byte)
            ' There is no EditEnabled check here. On a change, both the old and the new area are
            ' marked for sending so each side is refreshed. Area 0 has no CArea entry and is
            ' skipped.
            If mMicro.Area <> Value And Not mParent Is Nothing Then
                mParent.AzzeraCRC(79)

                If mMicro.Area <> 0 Then
                    Dim oArea As CArea
                    ' Area keys are "A" plus two digits, e.g. area 3 -> "A03"; Aree.Item must
                    ' contain that key or the lookup fails.
                    oArea = mParent.Aree.Item("A" & VB6.Format(mMicro.Area, "00"))
                    oArea.ToBeSend = True
                End If
                If Value <> 0 Then
                    Dim oArea As CArea
                    oArea = mParent.Aree.Item("A" & VB6.Format(Value, "00"))
                    oArea.ToBeSend = True
                End If
            End If


            mMicro.Area = Value
        End Set
    End Property
#End Region

#Region "Campo: VolumeAuto - Logic"
    Public Property VolumeAuto() As Boolean
        Get
            VolumeAuto = mMicro.VolumeAuto
        End Get
        Set(ByVal Value As Boolean)
            mMicro.VolumeAuto = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Sets defaults: IDChar "H", area 1, mode 2, all flags False. Numero and strSezione are left
    ''' unset.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim tempCMicro As New rkMicro 'this variable is used only to control the size of the disk record type, using the Len function

        ' A layout mismatch only shows a message; construction continues anyway.
        If Len(tempCMicro) <> 215 Then
            MessageBox.Show(ToString() & " record size invalid " & Len(tempCMicro))
        End If

        Me.mParent = parent
        Me.bHasBeenRead = False
        mMicro.Nome = ""
        mMicro.Descrizione = ""
        mMicro.IDChar = "H"
        mMicro.Area = 1
        mMicro.Presente = False
        mMicro.Escluso = False
        mMicro.VolumeAuto = False
        mMicro.Modalità = 2

    End Sub
    Public Sub New(ByVal parent As CCentrale)
        MyBase.New()
        Class_Initialize_Renamed(parent)
    End Sub

#Region "Gestione del File"

    ''' <summary>
    ''' Writes the record at position pos of an open random-access file, then appends the same data
    ''' as XML under xmlParentNode. It returns the record length, 215 when the layout is correct.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        Dim tempCMicro As New rkMicro

        tempCMicro.init(mMicro)

        FilePut(FileNr, tempCMicro, pos)

        mMicro.SaveXml(xmlParentNode)
        Salva = Len(tempCMicro)

    End Function

    ''' <summary>
    ''' Reads record RkNr and overwrites the whole working copy. The setters are bypassed, so no CRC
    ''' or resend notification fires.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim tempCMicro As New rkMicro

        FileGet(FileNr, tempCMicro, RkNr)
        mMicro.init(tempCMicro)
        Carica = Len(tempCMicro)
    End Function

#End Region

    Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)

        If mMicro.Presente Then
            ' Only present modules get a node. For Numero 7 the key is "H07" and the text is "H07:
            ' " plus the trimmed name, with image index 19.
            Radice.Nodes.Add("H" & VB6.Format(mMicro.Numero, "00"), "H" & VB6.Format(mMicro.Numero, "00") & ": " & Trim(mMicro.Nome), 19)
        End If

    End Sub

    Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)
        ' Clears the selection first when it is this module's node, so the TreeView is not left
        ' pointing at a removed node.
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        ' Mirrors AggiungiNodo: the node is removed only when Presente is True, i.e. only when it
        ' would have been added.
        If mMicro.Presente Then
            Radice.Remove()
        End If
    End Sub



    ''' <summary>
    ''' Key names come from GetLocaleString under the current modMain.IDLingua, so Importa finds
    ''' them only when the same key texts are produced. strSezione must already be set through
    ''' Numero.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        WritePrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1067), CInt(mMicro.Numero), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1313), Trim(mMicro.Nome), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1314), Trim(mMicro.Descrizione), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1069), mMicro.Presente, NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1315), mMicro.Area, NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1316), mMicro.Modalità, NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1317), mMicro.Escluso, NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1318), mMicro.VolumeAuto, NomeProFile)
    End Sub

    Public Sub Importa(ByRef NomeProFile As String)
        Dim tmp As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(5)
        ' The profile defaults (Numero 1, Area 1, Modalità 2) are used when a key is missing; Area
        ' and Modalità match the constructor defaults.
        mMicro.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1067), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1313), "", mMicro.Nome, Len(mMicro.Nome) + 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1314), "", mMicro.Descrizione, Len(mMicro.Descrizione), NomeProFile)
        ' The five-character tmp buffer is reused for all three flags; any text other than
        ' Falso.Value reads as True.
        GetPrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1069), "", tmp.Value, Len(tmp.Value) + 1, NomeProFile)
        mMicro.Presente = CBool(IIf(tmp.Value = Falso.Value, False, True))
        mMicro.Area = GetPrivateProfileInt(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1315), 1, NomeProFile)
        mMicro.Modalità = GetPrivateProfileInt(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1316), 2, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1317), "", tmp.Value, Len(tmp.Value) + 1, NomeProFile)
        mMicro.Escluso = CBool(IIf(tmp.Value = Falso.Value, False, True))
        GetPrivateProfileString(strSezione, GetLocaleString(modMain.IDLingua, "str" & 1318), "", tmp.Value, Len(tmp.Value) + 1, NomeProFile)
        mMicro.VolumeAuto = CBool(IIf(tmp.Value = Falso.Value, False, True))
    End Sub

    ''' <summary>
    ''' Upserts this module into rkAscolto keyed on Numero. Setting the primary key makes Rows.Find
    ''' possible. An existing row is updated in place and only a new row is added, then UpdateData
    ''' pushes the table.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim nuovaRiga As System.Data.DataRow
        Dim Aggiungi As Boolean = False

        With modADOReport.rkAscolto.Table
            .PrimaryKey = New DataColumn() {.Columns("Numero")}
            If .Rows.Count = 0 Then
                nuovaRiga = .NewRow()
                Aggiungi = True
            Else
                nuovaRiga = .Rows.Find(mMicro.Numero)
                If nuovaRiga Is Nothing Then
                    nuovaRiga = .NewRow()
                    Aggiungi = True
                End If
            End If
            ' IDChar and IdCentrale are written as constants, not taken from mMicro.IDChar.
            nuovaRiga("IDChar") = "H"
            nuovaRiga("Numero") = mMicro.Numero
            nuovaRiga("IdCentrale") = "Y"
            nuovaRiga("Nome") = Trim(mMicro.Nome)
            nuovaRiga("Descrizione") = Trim(mMicro.Descrizione)
            nuovaRiga("Presente") = mMicro.Presente
            nuovaRiga("Area") = mMicro.Area
            nuovaRiga("Escluso") = mMicro.Escluso
            nuovaRiga("Modalità") = mMicro.Modalità
            nuovaRiga("VolumeAuto") = mMicro.VolumeAuto
            If Aggiungi Then
                .Rows.Add(nuovaRiga)
            End If
            modADOReport.rkAscolto.UpdateData()
        End With

    End Sub
    ''' <summary>
    ''' Writes the fields directly, bypassing the Area and Presente setters, so no CRC is cleared
    ''' and no area is marked for sending.
    ''' </summary>
    Public Sub SganciaAreaComune()
        mMicro.Area = 0
        mMicro.Presente = True
    End Sub

    ''' <summary>
    ''' Thin wrapper so callers outside the class can fill the private rkMicroVO from XML; see
    ''' rkMicroVO.LoadFromXml for how partial or failing input behaves.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean

        Return mMicro.LoadFromXml(root)

    End Function

    ''' <summary>
    ''' Exposes the structure's node-name check without exposing the private structure type.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean
        Return rkMicroVO.IsValidNode(root)
    End Function

End Class
