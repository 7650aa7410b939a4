Imports System.Xml
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.ProtocolloTelegestione

Friend Class CInseritore
#Region "--- UDT"
    Private Structure rkActivatorVO
        Dim IDChar As String
        Dim Numero As Short
        Dim Nome As String
        Dim Presente As Boolean
        Dim Area As Byte
        Dim Descrizione As String
        Dim Escluso As Boolean

        Sub init(ByVal record As rkActivator)
            Me.IDChar = BytesArrayToString(record.IDChar)
            Me.Nome = BytesArrayToString(record.Nome)
            Me.Descrizione = BytesArrayToString(record.Descrizione)
            Me.Presente = UInt16ToBoolean(record.Presente)
            Me.Escluso = UInt16ToBoolean(record.Escluso)
            Me.Numero = record.Numero
            Me.Area = record.Area
        End Sub

        Sub SaveXml(ByVal xactivator As System.Xml.XmlNode)
            ' A missing parent node means no XML is written, while the binary record is still
            ' saved by Salva.
            If xactivator Is Nothing Then
                Exit Sub
            End If

            ' Each keypad adds its own INSERITORE element under the given node. Calling it twice
            ' writes two elements.
            Dim child As XmlNode = xactivator.OwnerDocument.CreateNode(XmlNodeType.Element, "INSERITORE", "")
            xactivator.AppendChild(child)

            Dim subchild As XmlNode = child.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
            subchild.InnerText = Me.IDChar.ToString()
            child.AppendChild(subchild)

            subchild = child.OwnerDocument.CreateNode(XmlNodeType.Element, "Nome", "")
            subchild.InnerText = Me.Nome.ToString()
            child.AppendChild(subchild)

            subchild = child.OwnerDocument.CreateNode(XmlNodeType.Element, "Descrizione", "")
            subchild.InnerText = Me.Descrizione.ToString()
            child.AppendChild(subchild)

            subchild = child.OwnerDocument.CreateNode(XmlNodeType.Element, "Presente", "")
            subchild.InnerText = Me.Presente.ToString()
            child.AppendChild(subchild)

            subchild = child.OwnerDocument.CreateNode(XmlNodeType.Element, "Escluso", "")
            subchild.InnerText = Me.Escluso.ToString()
            child.AppendChild(subchild)

            subchild = child.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
            subchild.InnerText = Me.Numero.ToString()
            child.AppendChild(subchild)

            subchild = child.OwnerDocument.CreateNode(XmlNodeType.Element, "Area", "")
            subchild.InnerText = Me.Area.ToString()
            child.AppendChild(subchild)

        End Sub

        Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
            ' The name comparison is exact and case sensitive. A Nothing node throws.
            If node.Name = "INSERITORE" Then
                IsValidNode = True
            Else
                IsValidNode = False
            End If
        End Function

        Public Function LoadFromXml(ByVal root As XmlNode) As Boolean

            Dim errorstr As String = String.Empty
            Dim bsuccess As Boolean = False

            Try
                ' Unknown child elements are ignored, and missing ones keep their previous values.
                ' If a conversion fails, fields read before the failing element stay changed and
                ' the function returns False.
                For Each child As XmlNode In root.ChildNodes
                    errorstr = child.Name

                    Select Case child.Name
                        Case "IDChar"
                            Me.IDChar = child.InnerText
                        Case "Numero"
                            ' Values outside the Short range fail the narrowing and end the load
                            ' as a failure. Area likewise fails above 255.
                            Me.Numero = Convert.ToInt32(child.InnerText)
                        Case "Nome"
                            Me.Nome = child.InnerText
                        Case "Presente"
                            Me.Presente = Convert.ToBoolean(child.InnerText)
                        Case "Area"
                            Me.Area = Convert.ToByte(child.InnerText)
                        Case "Descrizione"
                            Me.Descrizione = child.InnerText
                        Case "Escluso"
                            Me.Escluso = Convert.ToBoolean(child.InnerText)
                    End Select
                Next

                bsuccess = True
            Catch ex As Exception
                errorstr = ex.Message
            End Try

            LoadFromXml = bsuccess

        End Function


    End Structure
#End Region

    ''' <summary>
    '''  Record type corrispondente su file (direct access) 
    '''  di ciascun inseritore
    ''' </summary>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkActivator
        <VBFixedArray(0)> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> _
        Dim IDChar() As Byte
        Dim Numero As Short
        <VBFixedArray(24)> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25)> _
        Dim Nome() As Byte                              'Nome dell'inseritore
        ''' <summary>
        ''' The flags are stored on disk as Short and converted to Boolean through UInt16ToBoolean
        ''' and BooleanToUInt16.
        ''' </summary>
        Dim Presente As Short
        ''' <summary>
        ''' Bit n set means area n+1 is associated. The byte holds at most the eight areas A01..A08.
        ''' </summary>
        Dim Area As Byte                                    'Aree: da 1 = area 1 a 255 = aree dall'1 all'8
        <VBFixedArray(49)> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=50)> _
        Dim Descrizione() As Byte
        Dim Escluso As Short
        ''' <summary>
        ''' Padding that brings the Pack:=1 record to 215 bytes. Shrink it by the same amount if
        ''' another field grows.
        ''' </summary>
        <VBFixedArray(131)> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=132)> _
        Dim Void() As Byte

        ''' <summary> 
        ''' Inizializza un record in formato UDT_Activator
        ''' </summary>
        ''' <param name="valueObject">ValueObject rkActivatorXVO e' la struttura utilizzata fuori dalla classe per passare i dati dell'inseritore
        ''' ovvero una struttura senza campi a lunghezza fissa come e' invece quella rkActivator da noi utilizzata verso le routine
        ''' delle LibCE64.dll </param>
        Sub init(ByVal valueObject As rkActivatorVO)
            Me.IDChar = StringToBytesArray(valueObject.IDChar)
            Me.Nome = StringToBytesArray(valueObject.Nome)
            Me.Descrizione = StringToBytesArray(valueObject.Descrizione)
            Me.Presente = BooleanToUInt16(valueObject.Presente)
            Me.Escluso = BooleanToUInt16(valueObject.Escluso)
            Me.Numero = valueObject.Numero
            Me.Area = valueObject.Area
        End Sub
    End Structure

#Region "Dichiarazioni locali"
    Private xmlParentNode As System.Xml.XmlNode
    Private mParent As CCentrale
    'Informazioni che fanno parte dell'intestazione !
    Private bHasBeenRead As Boolean
    Private ToBeSend As Boolean
    Private strSezione As String
    Private mActivator As rkActivatorVO
#End Region

    Public Property XNode() As System.Xml.XmlNode
        Get
            XNode = xmlParentNode
        End Get
        Set(ByVal Value As System.Xml.XmlNode)
            xmlParentNode = Value
        End Set
    End Property


    ''' <summary>
    ''' Carattere di identificazione della classe all'interno della centrale
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mActivator.IDChar
        End Get
    End Property

    Public Property HasBeenRead() As Boolean
        Get
            HasBeenRead = bHasBeenRead
        End Get
        Set(ByVal bHasBeenReadVal As Boolean)
            bHasBeenRead = bHasBeenReadVal
        End Set
    End Property

    ''' <summary>
    ''' Numero interno dell'inseritore
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Numero() As Short
        Get
            Numero = mActivator.Numero
            ' Reading Numero also refreshes strSezione. Esporta and Importa use strSezione as the
            ' profile section, so Numero must be read or set before them.
            strSezione = GetLocaleString(IDLingua, "str" & 1073) & " " & CStr(mActivator.Numero)
        End Get
        Set(ByVal Val As Short)
            ' The change is marked before the field is written, so assigning the same value leaves
            ' the panel flags untouched.
            If mActivator.Numero <> Val Then SetToBeSent()
            mActivator.Numero = Val
            strSezione = GetLocaleString(IDLingua, "str" & 1073) & " " & CStr(mActivator.Numero)
        End Set
    End Property

    ''' <summary>
    '''  Indica in modalita' DESKTOP la presenza dell'inseritore in centrale
    ''' Nella configurazione manuale e' possibile editare tale informazione in centrale!
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Presente() As Boolean
        Get
            Presente = mActivator.Presente

        End Get
        Set(ByVal Val As Boolean)
            If mActivator.Presente <> Val Then SetToBeSent()
            mActivator.Presente = Val
        End Set
    End Property

    ''' <summary>
    ''' Nome dell'inseritore utilizzato per la tastiera digitale 
    ''' Non utilizzato per CE64, utilizzato invece per DEFENDER
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Descrizione() As String
        Get
            Descrizione = Trim(mActivator.Descrizione)
        End Get
        Set(ByVal Val As String)
            ' Unlike the other setters, a new description marks nothing to be sent.
            mActivator.Descrizione = Val
        End Set
    End Property

    ''' <summary>
    '''  Nome dell'inseristore .-. visualizzato!
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Nome() As String
        Get
            Nome = Trim(mActivator.Nome)
        End Get
        Set(ByVal Val As String)
            ' Only a change in trimmed text counts, so padding differences do not mark the names
            ' as to be sent. This only marks the names section and resets its CRC. It does not
            ' call SetToBeSent.
            If StrComp(Trim(mActivator.Nome), Trim(Val)) <> 0 Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Nomi(Tipi_nomi.Inseritori) = True
                        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Pelromex.Utils.PanelFamily.CE64
                                mParent.AzzeraCRC(CRC_NOMI_ALTRO)
                            Case Pelromex.Utils.PanelFamily.DEFENDER
                                mParent.AzzeraCRC(CRC_NOMI_SHORT)
                        End Select

                    End If
                End If
            End If
            mActivator.Nome = Val
        End Set
    End Property

    ''' <summary>
    ''' Nothing is marked without a parent or while editing is disabled. Only the CE64 and DEFENDER
    ''' families get a CRC reset. Other families only get the to-be-sent flags.
    ''' </summary>
    Private Sub SetToBeSent()
        If Not mParent Is Nothing Then
            If mParent.EditEnabled Then
                mParent.ToBeSent_Nomi(Tipi_nomi.Inseritori) = True
                mParent.ToBeSent_Modules(ModuleFamilies.Inseritori) = True
                Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                    Case Pelromex.Utils.PanelFamily.CE64
                        mParent.AzzeraCRC(CRC_MODULI_STRUCT)
                    Case Pelromex.Utils.PanelFamily.DEFENDER
                        mParent.AzzeraCRC(CRC_MODULI_STRUCT_CHBUS)
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Imposta l'inseritore come escluso
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Escluso() As Boolean
        Get
            Escluso = mActivator.Escluso
        End Get
        Set(ByVal Val As Boolean)
            If mActivator.Escluso <> Val Then
                SetToBeSent()
            End If
            mActivator.Escluso = Val
        End Set
    End Property

    ''' <summary>
    ''' Impostazione delle aree associate all'inseritore .. 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks> Di fatto non e' corretta perche' non riassocia all'inseritore le aree comuni, quindi 
    ''' non pone le aree stesse come "da inviare" nella progservizio. Per effettuare questa associazione 
    ''' bisogna utilizzare la chiamata del modulo CCentrale CImpostaAreaComune(ByVal param As CImpostaAreaComune)
    ''' </remarks>
    Public Property Area() As Byte
        Get
            Area = mActivator.Area
        End Get
        Set(ByVal Val As Byte)
            If mActivator.Area <> Val Then
                SetToBeSent()
                Dim i As Integer
                For i = 0 To 7
                    ' And binds tighter than Or, so each area whose bit is set in either the new
                    ' or the old mask is marked to be sent. This covers both added and removed
                    ' areas. Bit i maps to area key "A01".."A08", so 5 (bits 0 and 2) touches A01
                    ' and A03.
                    If val And (2 ^ i) Or (mActivator.Area And (2 ^ i)) Then
                        If Not (mParent Is Nothing) Then
                            Dim CurArea As CArea = mParent.Aree.Item("A" & VB6.Format(i + 1, "00"))
                            CurArea.ToBeSend = True
                        End If
                    End If
                Next

            End If
            mActivator.Area = val
        End Set
    End Property

    'UPGRADE_NOTE: Class_Initialize è stato aggiornato a Class_Initialize_Renamed. Fare clic qui per ulteriori informazioni. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim rk As New CInseritore.rkActivator
        ' The binary record must stay 215 bytes: 1 IDChar + 2 Numero + 25 Nome + 2 Presente + 1
        ' Area + 50 Descrizione + 2 Escluso + 132 Void. Any change to the field sizes shifts every
        ' record in existing files, and this check only shows a message without stopping
        ' construction.
        If Len(rk) <> 215 Then
            MessageBox.Show(Me.ToString() & " record size invalid " & Len(rk))
        End If
        mParent = parent
        bHasBeenRead = False
        mActivator.Nome = ""
        mActivator.Descrizione = ""
        ' A new keypad starts with IDChar "C", not present and not marked to be sent. Numero stays
        ' 0 and strSezione stays Nothing until Numero is used.
        mActivator.IDChar = "C"
        mActivator.Presente = False
        ToBeSend = False
    End Sub

    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub

    '''Procedura di salvataggio della classe su disco in formato di record in ACCESS
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        Dim rk As New CInseritore.rkActivator

        rk.init(mActivator)
        ' The binary record is written at position pos before the XML is appended. The returned
        ' length (215) lets the caller advance through the file.
        FilePut(FileNr, rk, pos)

        Me.mActivator.SaveXml(xmlParentNode)

        Salva = Len(rk)
    End Function

    '''Carica le informazioni per questa classe dal file
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rk As New CInseritore.rkActivator

        FileGet(FileNr, rk, RkNr)

        ' The fixed-size byte arrays and Short flags become strings and Booleans here.
        mActivator.init(rk)
        Carica = Len(rk)
    End Function

    '''Aggiunge un nodo "radice" rappresentativo della classe al "Treeview" controllato!
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If mActivator.Presente = True Then
            ' Only present keypads get a node. The key is IDChar plus a two-digit number, e.g.
            ' "C05". EliminaNodo relies on the same Presente rule.
            Radice.Nodes.Add(Me.mActivator.IDChar & VB6.Format(Me.mActivator.Numero, "00"), Me.mActivator.IDChar & VB6.Format(Me.mActivator.Numero, "00") & ": " & Trim(Me.mActivator.Nome), 15)
        End If
    End Sub

    '''Toglie il nodo dal treeview se la classe viene eliminata
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        ' The selection is cleared before removal so the tree does not keep a selected node that
        ' is no longer in it.
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        If mActivator.Presente = True Then
            Radice.Remove()
        End If

    End Sub

    ''' <summary>
    ''' Esportazione dei dati sul file .pro (organizzazione dati de LibCE64PBXStruct.dll
    ''' </summary>
    ''' <param name="NomeProFile"></param>
    ''' <remarks></remarks>
    Public Sub Esporta(ByRef NomeProFile As String)
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1067), CStr(Me.mActivator.Numero), NomeProFile)
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1271), Trim(Me.mActivator.Nome), NomeProFile)

        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1069), CStr(Me.mActivator.Presente), NomeProFile)    'UPGRADE_WARNING: impossibile risolvere il valore predefinito della proprietà "Let". Fare clic per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1272), Trim(Me.mActivator.Descrizione), NomeProFile)
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1273), Trim(CStr(Me.mActivator.Area)), NomeProFile)    'UPGRADE_WARNING: impossibile risolvere il valore predefinito della proprietà "Let". Fare clic per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        WritePrivateProfileString(Me.strSezione, GetLocaleString(IDLingua, "str" & 1274), Trim(CStr(Me.mActivator.Escluso)), NomeProFile)    'UPGRADE_WARNING: impossibile risolvere il valore predefinito della proprietà "Let". Fare clic per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
    End Sub

    Public Sub Importa(ByRef NomeProFile As String)
        Dim strComodo As New VB6.FixedLengthString(5)
        ' A missing key defaults to 1 for both Numero and Area, not 0.
        mActivator.Numero = GetPrivateProfileInt(Me.strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1271), "", mActivator.Nome, Len(mActivator.Nome) + 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1272), "", mActivator.Descrizione, Len(mActivator.Descrizione) + 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1069), "", strComodo.Value, Len(strComodo.Value) + 1, NomeProFile)    'UPGRADE_WARNING: impossibile risolvere il valore predefinito della proprietà "Let". Fare clic per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        ' Only text equal to Falso.Value gives False. Any other text, including a missing key,
        ' gives True.
        mActivator.Presente = IIf(strComodo.Value = Falso.Value, False, True)
        'Ora carica le Aree a cui e' associato !!!
        mActivator.Area = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1273), 1, NomeProFile)
        'Ultimo parametro "Escluso"
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1274), "", strComodo.Value, Len(strComodo.Value) + 1, NomeProFile)    'UPGRADE_WARNING: impossibile risolvere il valore predefinito della proprietà "Let". Fare clic per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        mActivator.Escluso = IIf(strComodo.Value = Falso.Value, False, True)
    End Sub

    Sub CreaDBReport()
        Dim bIsNew As Boolean = False
        Dim row As DataRow

        ' Se il record non esite, crealo
        Dim dt As DataTable = rkInseritori.Table
        ' The primary key on Numero is needed for Rows.Find. One report row is kept per keypad
        ' number and is updated in place when it already exists.
        dt.PrimaryKey = New DataColumn() {dt.Columns("Numero")}
        If dt.Rows.Count = 0 Then
            row = dt.NewRow()
            bIsNew = True
        Else
            row = dt.Rows.Find(mActivator.Numero)
            If row Is Nothing Then
                row = dt.NewRow()
                bIsNew = True
            End If
        End If
        '------------------------------
        ' Creazione del record
        row("IDChar") = "C"
        row("Numero") = mActivator.Numero
        row("IdCentrale") = "Y"
        row("Nome") = Trim(mActivator.Nome)
        row("Descrizione") = Trim(mActivator.Descrizione)
        row("Presente") = mActivator.Presente
        ' One column per Area bit: Area = 5 puts "x" in Area1 and Area3 and leaves the others
        ' empty.
        row("Area1") = IIf(mActivator.Area And &H1, "x", "")
        row("Area2") = IIf(mActivator.Area And &H2, "x", "")
        row("Area3") = IIf(mActivator.Area And &H4, "x", "")
        row("Area4") = IIf(mActivator.Area And &H8, "x", "")
        row("Area5") = IIf(mActivator.Area And &H10, "x", "")
        row("Area6") = IIf(mActivator.Area And &H20, "x", "")
        row("Area7") = IIf(mActivator.Area And &H40, "x", "")
        row("Area8") = IIf(mActivator.Area And &H80, "x", "")
        row("Escluso") = mActivator.Escluso
        '------------------------------
        ' Se il record non esite, aggiungilo
        If bIsNew Then dt.Rows.Add(row)
        ' Update
        rkInseritori.UpdateData()
        dt = Nothing
    End Sub

    Public Sub SgianciaAreaComune(ByVal nArea As Short)
        ' nArea is a bit index counted from 0, so nArea = 2 clears &H4 (Area3 in the report). The
        ' field is written directly, so neither SetToBeSent nor the area flags are triggered. An
        ' index of 8 or more leaves Area unchanged.
        mActivator.Area = mActivator.Area And Not (2 ^ nArea)
    End Sub

    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean

        LoadFromXml = mActivator.LoadFromXml(root)

    End Function

    Public Shared Function IsValidNode(ByVal root As System.Xml.XmlNode) As Boolean
        IsValidNode = CInseritore.rkActivatorVO.IsValidNode(root)
    End Function


End Class
