' Keeps the settings of one panel area in a value structure and moves them between a packed
' 215-byte file record, an AREA XML element, an INI section, two report tables and a Windows Forms
' tree. Setters store into the shared mArea field. When a value really changes, they mark the area
' for sending and reset a CRC slot on the owning CCentrale, whose panel family (CE64 or Defender)
' also picks defaults, CRC slot numbers and which extra fields apply. Salva converts mArea to
' rkArea and writes it before appending XML, while Carica, LoadFromXml and Importa overwrite mArea
' directly and mark nothing. A parent is needed from construction on, and Esporta and Importa use
' a section name that exists only once the Numero property has been read or set.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports UserCE64T.COperatore
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Each instance is bound to the CCentrale passed to New for its whole life: mParent is private and
''' assigned only during construction, so an area cannot be moved to another panel.
''' </summary>
Friend Class CArea

    ''' <summary>
    ''' Backing field of the XNode property. Inside Salva a parameter with the same name hides it,
    ''' so Salva writes XML to the node it is given, not to this one.
    ''' </summary>
    Private xmlParentNode As XmlNode

    ''' <summary>
    ''' Owning panel, set once by the constructor. Its model chooses family defaults, CRC slots and
    ''' report columns. Its collections (Partizioni, Utenti, Uscite, Canali, Connessioni and others)
    ''' are scanned by AggiungiNodo and SvuotaArea, which match items on this area's Numero.
    ''' </summary>
    Private mParent As CCentrale
    ''' <summary>
    ''' INI section name for Esporta and Importa. Only the Numero property assigns it: it is rebuilt
    ''' from a localized label and mArea.Numero on every read or write. A newly built area has none,
    ''' and after Carica it keeps the old number until Numero is touched again.
    ''' </summary>
    Private strSezione As String

    ''' <summary>
    ''' Packed file image of an area, written by FilePut and read by FileGet. VBFixedArray(n)
    ''' declares n+1 elements for VB file I/O and SizeConst declares the same count for marshaling,
    ''' so each pair must be changed together. With Pack 1 the sizes sum to 215 bytes: 80 for the
    ''' first five fields, 18 for the nine Short settings, 3+1+1, 8 for the Long, 10 for the next
    ''' five Shorts, 4 single bytes and 90 of Void. Booleans are kept as Short and strings as byte
    ''' arrays.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> Private Structure rkArea
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Dim IDChar() As Byte 'stringa
        Dim Numero As Short
        <VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25)> Dim Nome() As Byte 'stringa
        Dim Definita As Short
        <VBFixedArray(49), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=50)> Dim Descrizione() As Byte 'Stringa
        Dim MaxAllarmiLinea As Short
        Dim RitMancRete As Short
        Dim TempoAttivazione As Short
        Dim MassimoStraordinario As Short
        Dim KeyNumTentativi As Short
        Dim KeyLockTime As Short
        Dim RemNumTentativi As Short
        Dim RemLockTime As Short
        Dim Opzioni As Short
        <VBFixedArray(2), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=3)> Dim CodiceConferma() As Byte 'stringa
        Dim Dipendenza As Byte
        Dim UMRitMancRete As Byte
        ''' <summary>
        ''' Long is eight bytes in this language, so this one field contributes 8 of the 215 bytes
        ''' and holds the partition mask that CreaDBReport reads bit by bit.
        ''' </summary>
        Dim PartAreaComune As Long
        Dim HaAreeComuni As Short
        Dim ToBeSend As Short
        Dim Suoni As Short
        Dim TempoAndLinea As Short
        Dim FineTempoUscita As Short
        Dim TempoISF As Byte
        Dim TempoRSF As Byte
        Dim IndCentrale As Byte
        Dim OpzioniDialler As Byte
        ''' <summary>
        ''' Trailing bytes counted in the record size; neither init method reads or writes them, so
        ''' they carry whatever the structure holds.
        ''' </summary>
        <VBFixedArray(89), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=90)> Public Void() As Byte

        ''' <summary>
        ''' Fills the record from the in-memory value just before Salva writes it. Strings go
        ''' through StringToBytesArray and the three flags through BooleanToUInt16; every other
        ''' field is copied as it is, ToBeSend included, so a pending send is saved with the record.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkAreaVO)
            Me.IDChar = modMain.StringToBytesArray(valueObject.IDChar)
            Me.Nome = modMain.StringToBytesArray(valueObject.Nome)
            Me.Descrizione = modMain.StringToBytesArray(valueObject.Descrizione)
            Me.CodiceConferma = modMain.StringToBytesArray(valueObject.CodiceConferma)
            ' Boolean flags become Short values here, and rkAreaVO.init turns them back with
            ' UInt16ToBoolean, so the two conversions must stay paired.
            Me.Definita = modMain.BooleanToUInt16(valueObject.Definita)
            Me.HaAreeComuni = modMain.BooleanToUInt16(valueObject.HaAreeComuni)
            Me.ToBeSend = modMain.BooleanToUInt16(valueObject.ToBeSend)
            Me.Numero = valueObject.Numero
            Me.MaxAllarmiLinea = valueObject.MaxAllarmiLinea
            Me.RitMancRete = valueObject.RitMancRete
            Me.TempoAttivazione = valueObject.TempoAttivazione
            Me.MassimoStraordinario = valueObject.MassimoStraordinario
            Me.KeyNumTentativi = valueObject.KeyNumTentativi
            Me.KeyLockTime = valueObject.KeyLockTime
            Me.RemNumTentativi = valueObject.RemNumTentativi
            Me.RemLockTime = valueObject.RemLockTime
            Me.Opzioni = valueObject.Opzioni
            Me.Dipendenza = valueObject.Dipendenza
            Me.UMRitMancRete = valueObject.UMRitMancRete
            Me.PartAreaComune = valueObject.PartAreaComune
            Me.Suoni = valueObject.Suoni
            Me.TempoAndLinea = valueObject.TempoAndLinea
            Me.FineTempoUscita = valueObject.FineTempoUscita
            Me.TempoISF = valueObject.TempoISF
            Me.TempoRSF = valueObject.TempoRSF
            Me.IndCentrale = valueObject.IndCentrale
            Me.OpzioniDialler = valueObject.OpzioniDialler
        End Sub
    End Structure

    ''' <summary>
    ''' The area's whole state. Because it is a structure field, calls such as mArea.init and
    ''' mArea.LoadFromXml change it in place. Passing it ByVal, as in rk.init(mArea), hands over a
    ''' copy and leaves it untouched.
    ''' </summary>
    Private mArea As rkAreaVO

    ''' <summary>
    ''' In-memory form of the record: strings instead of byte arrays, Boolean instead of Short for
    ''' Definita, HaAreeComuni and ToBeSend, and no Void padding. It is not written to the file as
    ''' it is; Salva first converts it to rkArea. It can also save itself as an AREA XML element and
    ''' read one back.
    ''' </summary>
    Private Structure rkAreaVO
        Dim IDChar As String 'stringa
        Dim Numero As Short
        Dim Nome As String 'stringa
        Dim Definita As Boolean
        Dim Descrizione As String 'Stringa
        Dim MaxAllarmiLinea As Short
        Dim RitMancRete As Short
        Dim TempoAttivazione As Short
        Dim MassimoStraordinario As Short
        Dim KeyNumTentativi As Short
        Dim KeyLockTime As Short
        Dim RemNumTentativi As Short
        Dim RemLockTime As Short
        Dim Opzioni As Short
        Dim CodiceConferma As String 'stringa
        Dim Dipendenza As Byte
        Dim UMRitMancRete As Byte
        Dim PartAreaComune As Long
        Dim HaAreeComuni As Boolean
        Dim ToBeSend As Boolean

        Dim Suoni As Short
        Dim TempoAndLinea As Short
        Dim FineTempoUscita As Short
        Dim TempoISF As Byte
        Dim TempoRSF As Byte
        Dim IndCentrale As Byte
        Dim OpzioniDialler As Byte

        ''' <summary>
        ''' Reverse of rkArea.init, used by Carica after FileGet. Every field is replaced, so
        ''' whatever mArea held before, including a pending ToBeSend, takes the value stored in the
        ''' record.
        ''' </summary>
        Public Sub init(ByVal record As rkArea)
            Me.IDChar = modMain.BytesArrayToString(record.IDChar)
            Me.Nome = modMain.BytesArrayToString(record.Nome)
            Me.Descrizione = modMain.BytesArrayToString(record.Descrizione)
            Me.CodiceConferma = modMain.BytesArrayToString(record.CodiceConferma)
            Me.Definita = modMain.UInt16ToBoolean(record.Definita)
            Me.HaAreeComuni = modMain.UInt16ToBoolean(record.HaAreeComuni)
            Me.ToBeSend = modMain.UInt16ToBoolean(record.ToBeSend)
            Me.Numero = record.Numero
            Me.MaxAllarmiLinea = record.MaxAllarmiLinea
            Me.RitMancRete = record.RitMancRete
            Me.TempoAttivazione = record.TempoAttivazione
            Me.MassimoStraordinario = record.MassimoStraordinario
            Me.KeyNumTentativi = record.KeyNumTentativi
            Me.KeyLockTime = record.KeyLockTime
            Me.RemNumTentativi = record.RemNumTentativi
            Me.RemLockTime = record.RemLockTime
            Me.Opzioni = record.Opzioni
            Me.Dipendenza = record.Dipendenza
            Me.UMRitMancRete = record.UMRitMancRete
            Me.PartAreaComune = record.PartAreaComune
            Me.Suoni = record.Suoni
            Me.TempoAndLinea = record.TempoAndLinea
            Me.FineTempoUscita = record.FineTempoUscita
            Me.TempoISF = record.TempoISF
            Me.TempoRSF = record.TempoRSF
            Me.IndCentrale = record.IndCentrale
            Me.OpzioniDialler = record.OpzioniDialler

        End Sub

        ''' <summary>
        ''' Appends one new AREA element under xarea, with one child per field. LoadFromXml matches
        ''' children by name, so their order here does not matter to it. ToBeSend is the only field
        ''' not written, so XML never carries a pending send. Each call adds a further AREA element
        ''' rather than replacing one. Booleans are written as True or False, which
        ''' Convert.ToBoolean reads back.
        ''' </summary>
        Public Sub SaveXml(ByVal xarea As XmlNode)

            ' With no parent node the save does nothing and raises nothing, so Salva then produces
            ' only the binary record.
            If xarea Is Nothing Then

                Return
            End If

            ' The element is created through xarea's owner document so it can be appended under
            ' xarea. If xarea is an XmlDocument itself, its OwnerDocument is Nothing and this line
            ' throws, so callers must pass a node inside a document.
            Dim XNode As XmlNode = xarea.OwnerDocument.CreateNode(XmlNodeType.Element, "AREA", "")
            xarea.AppendChild(XNode)

            Dim NodeData As XmlNode = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
            NodeData.InnerText = Me.IDChar.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Nome", "")
            NodeData.InnerText = Me.Nome.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Descrizione", "")
            NodeData.InnerText = Me.Descrizione.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "CodiceConferma", "")
            NodeData.InnerText = Me.CodiceConferma.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Definita", "")
            NodeData.InnerText = Me.Definita.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "HaAreeComuni", "")
            NodeData.InnerText = Me.HaAreeComuni.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
            NodeData.InnerText = Me.Numero.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "MaxAllarmiLinea", "")
            NodeData.InnerText = Me.MaxAllarmiLinea.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "RitMancRete", "")
            NodeData.InnerText = Me.RitMancRete.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "TempoAttivazione", "")
            NodeData.InnerText = Me.TempoAttivazione.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "MassimoStraordinario", "")
            NodeData.InnerText = Me.MassimoStraordinario.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "KeyNumTentativi", "")
            NodeData.InnerText = Me.KeyNumTentativi.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "KeyLockTime", "")
            NodeData.InnerText = Me.KeyLockTime.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "RemNumTentativi", "")
            NodeData.InnerText = Me.RemNumTentativi.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "RemLockTime", "")
            NodeData.InnerText = Me.RemLockTime.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Opzioni", "")
            NodeData.InnerText = Me.Opzioni.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Dipendenza", "")
            NodeData.InnerText = Me.Dipendenza.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "UMRitMancRete", "")
            NodeData.InnerText = Me.UMRitMancRete.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "PartAreaComune", "")
            NodeData.InnerText = Me.PartAreaComune.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "Suoni", "")
            NodeData.InnerText = Me.Suoni.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "TempoAndLinea", "")
            NodeData.InnerText = Me.TempoAndLinea.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "FineTempoUscita", "")
            NodeData.InnerText = Me.FineTempoUscita.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "TempoISF", "")
            NodeData.InnerText = Me.TempoISF.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "TempoRSF", "")
            NodeData.InnerText = Me.TempoRSF.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "IndCentrale", "")
            NodeData.InnerText = Me.IndCentrale.ToString
            XNode.AppendChild(NodeData)

            NodeData = XNode.OwnerDocument.CreateNode(XmlNodeType.Element, "OpzioniDialler", "")
            NodeData.InnerText = Me.OpzioniDialler.ToString
            XNode.AppendChild(NodeData)

        End Sub

        ''' <summary>
        ''' Tests only the element name, so any node named AREA passes whatever its children are.
        ''' This check sits outside any Try, so a Nothing node throws here.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean

            If node.Name = "AREA" Then
                IsValidNode = True
            Else
                IsValidNode = False
            End If

        End Function

        ''' <summary>
        ''' Walks the direct children of root and assigns each field whose element name matches.
        ''' Unknown names are ignored and missing ones keep the current value, so loading over a new
        ''' area keeps its defaults for absent fields. The first element that fails to convert ends
        ''' the load with False, and fields assigned before it keep their new values. Number text
        ''' passes through Convert.ToInt32 and is then narrowed, so 40000 for a Short field
        ''' overflows and fails the load.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As XmlNode) As Boolean

            Dim NodeName As String = String.Empty

            Dim bLoadedOk As Boolean = False

            Try

                ' A Nothing root throws on ChildNodes here; the Catch below turns that into a
                ' False result.
                For Each item As XmlNode In root.ChildNodes
                    NodeName = item.Name
                    Select Case NodeName
                        Case "IDChar"
                            Me.IDChar = item.InnerText
                        Case "Numero"
                            Me.Numero = Convert.ToInt32(item.InnerText)
                        Case "Nome"
                            Me.Nome = item.InnerText
                        Case "Definita"
                            ' Convert.ToBoolean accepts True or False in any letter case, as
                            ' SaveXml writes them. Other text, such as 1 or 0, throws and makes
                            ' the whole load return False.
                            Me.Definita = Convert.ToBoolean(item.InnerText)
                        Case "Descrizione"
                            Me.Descrizione = item.InnerText
                        Case "MaxAllarmiLinea"
                            Me.MaxAllarmiLinea = Convert.ToInt32(item.InnerText)
                        Case "RitMancRete"
                            Me.RitMancRete = Convert.ToInt32(item.InnerText)
                        Case "TempoAttivazione"
                            Me.TempoAttivazione = Convert.ToInt32(item.InnerText)
                        Case "MassimoStraordinario"
                            Me.MassimoStraordinario = Convert.ToInt32(item.InnerText)
                        Case "KeyNumTentativi"
                            Me.KeyNumTentativi = Convert.ToInt32(item.InnerText)
                        Case "KeyLockTime"
                            Me.KeyLockTime = Convert.ToInt32(item.InnerText)
                        Case "RemNumTentativi"
                            Me.RemNumTentativi = Convert.ToInt32(item.InnerText)
                        Case "RemLockTime"
                            Me.RemLockTime = Convert.ToInt32(item.InnerText)
                        Case "Opzioni"
                            Me.Opzioni = Convert.ToInt32(item.InnerText)
                        Case "CodiceConferma"
                            Me.CodiceConferma = item.InnerText
                        Case "Dipendenza"
                            ' Byte fields use Convert.ToByte, so text outside 0 to 255 or with a
                            ' fraction fails the load at this element.
                            Me.Dipendenza = Convert.ToByte(item.InnerText)
                        Case "UMRitMancRete"
                            Me.UMRitMancRete = Convert.ToByte(item.InnerText)
                        Case "PartAreaComune"
                            Me.PartAreaComune = Convert.ToInt32(item.InnerText)
                        Case "HaAreeComuni"
                            Me.HaAreeComuni = Convert.ToBoolean(item.InnerText)
                        Case "Suoni"
                            Me.Suoni = Convert.ToInt32(item.InnerText)
                        Case "TempoAndLinea"
                            Me.TempoAndLinea = Convert.ToInt32(item.InnerText)
                        Case "FineTempoUscita"
                            Me.FineTempoUscita = Convert.ToInt32(item.InnerText)
                        Case "TempoISF"
                            Me.TempoISF = Convert.ToByte(item.InnerText)
                        Case "TempoRSF"
                            Me.TempoRSF = Convert.ToByte(item.InnerText)
                        Case "IndCentrale"
                            Me.IndCentrale = Convert.ToByte(item.InnerText)
                        Case "OpzioniDialler"
                            Me.OpzioniDialler = Convert.ToByte(item.InnerText)
                    End Select

                Next
                ' Reached only when every child converted; on any exception the Catch leaves
                ' bLoadedOk False.
                bLoadedOk = True
            Catch ex As Exception
                'provo perchè è molto difficile che vada in errore
                NodeName = ex.Message
            End Try

            LoadFromXml = bLoadedOk


        End Function

    End Structure

    Public Property XNode() As XmlNode
        Get

            XNode = xmlParentNode
        End Get
        Set(ByVal Value As XmlNode)

            xmlParentNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only here: the constructor sets A, and only Carica or LoadFromXml replace it. Unlike
    ''' Nome and Descrizione, the value is returned untrimmed.
    ''' </summary>
    Public ReadOnly Property IDChar() As String
        Get
            IDChar = CStr((mArea.IDChar))
        End Get
    End Property

    Public Property Nome() As String
        Get
            ' Only the read is trimmed; the stored text keeps any spaces it was given, and those
            ' spaces go unchanged into the record, the XML and the report.
            Nome = Trim(mArea.Nome)
        End Get
        Set(ByVal Value As String)

            ' The comparison trims and is case-sensitive. A change of surrounding spaces alone
            ' raises no flag, but a change of case does. Flags and CRC resets need a parent in
            ' edit mode, and the name is stored in every case. The area record carries the name
            ' (the read takes it from there), so the area itself is marked to be sent.
            If StrComp(Trim(mArea.Nome), Trim(Value), CompareMethod.Binary) <> 0 Then
                'nome cambiato
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled Then
                        mParent.ToBeSent_Nomi(6) = True
                        ' Each family resets its own fixed CRC slot, 59 for CE64 and 47 for
                        ' Defender, and then SetToBeSent also resets the area slot. A CE64 rename
                        ' of area 3 therefore clears slots 59 and 5.
                        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Pelromex.Utils.PanelFamily.CE64
                                mParent.AzzeraCRC(59)
                            Case Pelromex.Utils.PanelFamily.Defender
                                mParent.AzzeraCRC(47)
                        End Select
                        Call SetToBeSent()

                    End If
                End If
            End If

            ' Stored in every case, even when nothing changed or there is no parent, so the
            ' comparison above must run before this assignment.
            mArea.Nome = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Byte but stored as Short. The getter narrows the value, so a stored number
    ''' outside 0 to 255, for example from a loaded record, raises OverflowException on read.
    ''' </summary>
    Public Property Numero() As Byte
        Get
            Numero = mArea.Numero
            ' Reading the number also rebuilds strSezione, a side effect that Esporta and Importa
            ' depend on.
            strSezione = GetLocaleString(IDLingua, "str" & CStr(1051)) & " " & mArea.Numero   'Sezione Area n
        End Get
        Set(ByVal Value As Byte)

            ' Setting the number marks nothing for sending and resets no CRC, unlike most setters;
            ' only the number and the section name change.
            mArea.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str" & CStr(1051)) & " " & mArea.Numero   'Sezione Area 
        End Set
    End Property

    Public Property Definita() As Boolean

        Get
            Definita = mArea.Definita
        End Get
        Set(ByVal Value As Boolean)
            Dim UtenteC As CUtente = Nothing


            ' The parent's model is read here, so this setter needs a parent. The admin-consent
            ' handling below applies only to CE64, an editable parent, and a parent that
            ' holds the user keyed cUtCenter.
            If Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.CE64 Then

                'gestione abilitazione area con area non definita
                'se abilitata e viene disabilitata allora disabilito il CE64Phone
                Const cUtCenter As String = "XTA"

                ' UtenteC stays Nothing outside edit mode or when the XTA user is absent, and then
                ' only the send-flag check at the end of the setter applies.
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled Then
                        If mParent.Utenti.Contains(cUtCenter) Then UtenteC = mParent.Utenti(cUtCenter)
                    End If
                End If


                If UtenteC IsNot Nothing Then

                    ' Defined to undefined sets this area's bit in CONSENSI_ADMIN (area 3 gives
                    ' 2^2 = 4). Once the mask equals 255, the user is switched on if it is not
                    ' already.
                    If mArea.Definita And Not Value Then

                        ' 2 ^ gives a Double that CLng turns into the mask. For Numero 0 it gives
                        ' 0.5, which CLng rounds to 0, so no bit changes.
                        CONSENSI_ADMIN = CONSENSI_ADMIN Or CLng((2 ^ (mArea.Numero - 1)))

                        If CONSENSI_ADMIN = 255 Then
                            If Not UtenteC.Attivo Then UtenteC.Attivo = True
                        End If
                        ' The parent's admin flag is raised whenever this transition is handled,
                        ' even if the bit was already set and the mask stayed the same.
                        mParent.ToBeSent_ENABLE_ADMIN = True
                    End If

                    ' Undefined to defined makes the bit follow the user's current Attivo state:
                    ' set when active, cleared when not. For area 3 with an inactive user, And Not
                    ' 4 clears only that bit.
                    If Not mArea.Definita And Value Then

                        If UtenteC.Attivo Then
                            CONSENSI_ADMIN = CONSENSI_ADMIN Or CLng((2 ^ (mArea.Numero - 1)))

                        Else
                            CONSENSI_ADMIN = CONSENSI_ADMIN And Not CLng((2 ^ (mArea.Numero - 1)))

                        End If
                        mParent.ToBeSent_ENABLE_ADMIN = True
                    End If

                End If

            End If


            ' The checks above read the old Definita, so this assignment must stay last; storing
            ' earlier would hide both transitions. The area is marked only on a real change.
            If mArea.Definita <> Value Then
                Call SetToBeSent()
            End If
            mArea.Definita = Value

        End Set
    End Property

    Public Property Descrizione() As String
        Get
            Descrizione = Trim(mArea.Descrizione)
        End Get
        Set(ByVal Value As String)
            ' Stored with no send flag, no CRC reset and no parent needed, unlike Nome, so
            ' changing only the description does not mark the area.
            mArea.Descrizione = Value
        End Set
    End Property

    ''' <summary>
    ''' Marks the area for sending. With an editable parent it also resets one CRC slot: for
    ''' CE64 the slot is Numero*2-1 (area 3 gives 5), and for Defender it is always 3.
    ''' ToBeSend is set even without a parent or outside edit mode.
    ''' </summary>
    Private Sub SetToBeSent()

        mArea.ToBeSend = True
        If mParent IsNot Nothing Then

            If mParent.EditEnabled Then
                Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                    Case Pelromex.Utils.PanelFamily.CE64
                        ' Each area gets an odd slot: area 1 resets slot 1, area 3 slot 5, area 8
                        ' slot 15.
                        mParent.AzzeraCRC(mArea.Numero * 2 - 1)
                    Case Pelromex.Utils.PanelFamily.Defender
                        mParent.AzzeraCRC(3)
                End Select

            End If

        End If
    End Sub

    Public Property MaxAllarmiLinea() As Short
        Get
            MaxAllarmiLinea = mArea.MaxAllarmiLinea
        End Get
        Set(ByVal Value As Short)
            ' The setters from here to OpzioniDialler, except CodiceConferma, PartAreaCom,
            ' HaAreeComuni and ToBeSend, follow one pattern. Each compares with the stored field,
            ' calls SetToBeSent only on a difference, then stores the value in any case. Writing
            ' the same value again does not mark again.
            If mArea.MaxAllarmiLinea <> Value Then
                Call SetToBeSent()
            End If
            mArea.MaxAllarmiLinea = Value
        End Set
    End Property

    Public Property RitMancRete() As Short
        Get
            RitMancRete = mArea.RitMancRete
        End Get
        Set(ByVal Value As Short)
            If mArea.RitMancRete <> Value Then
                Call SetToBeSent()
            End If
            mArea.RitMancRete = Value
        End Set
    End Property

    ''' <summary>
    ''' A bit mask. For CE64, CreaDBReport shows bit n as the column Opzione n.
    ''' </summary>
    Public Property Opzioni() As Short
        Get
            Opzioni = mArea.Opzioni
        End Get
        Set(ByVal Value As Short)
            If mArea.Opzioni <> Value Then
                Call SetToBeSent()
            End If
            mArea.Opzioni = Value
        End Set
    End Property

    Public Property KeyNumTentativi() As Short
        Get
            KeyNumTentativi = mArea.KeyNumTentativi
        End Get
        Set(ByVal Value As Short)
            If mArea.KeyNumTentativi <> Value Then
                Call SetToBeSent()
            End If
            mArea.KeyNumTentativi = Value
        End Set
    End Property

    Public Property KeyLockTime() As Short
        Get
            KeyLockTime = mArea.KeyLockTime
        End Get
        Set(ByVal Value As Short)
            If mArea.KeyLockTime <> Value Then
                Call SetToBeSent()
            End If
            mArea.KeyLockTime = Value
        End Set
    End Property

    Public Property RemNumTentativi() As Short
        Get
            RemNumTentativi = mArea.RemNumTentativi
        End Get
        Set(ByVal Value As Short)
            If mArea.RemNumTentativi <> Value Then
                Call SetToBeSent()
            End If
            mArea.RemNumTentativi = Value
        End Set
    End Property

    Public Property RemLockTime() As Short
        Get
            RemLockTime = mArea.RemLockTime
        End Get
        Set(ByVal Value As Short)
            If mArea.RemLockTime <> Value Then
                Call SetToBeSent()
            End If
            mArea.RemLockTime = Value
        End Set
    End Property

    Public Property TempoAttivazione() As Short
        Get
            TempoAttivazione = mArea.TempoAttivazione
        End Get
        Set(ByVal Value As Short)
            If mArea.TempoAttivazione <> Value Then
                Call SetToBeSent()
            End If
            mArea.TempoAttivazione = Value
        End Set
    End Property

    Public Property MassimoStraordinario() As Short
        Get
            MassimoStraordinario = mArea.MassimoStraordinario
        End Get
        Set(ByVal Value As Short)
            If mArea.MassimoStraordinario <> Value Then
                Call SetToBeSent()
            End If
            mArea.MassimoStraordinario = Value
        End Set
    End Property

    ''' <summary>
    ''' A changed confirmation code marks the parent's dialler, not the area, and only for
    ''' CE64. The comparison is trimmed and case-sensitive. The parent's model is read
    ''' before the Nothing check, so a parent is needed.
    ''' </summary>
    Public Property CodiceConferma() As String
        Get
            CodiceConferma = Trim(mArea.CodiceConferma)
        End Get
        Set(ByVal Value As String)
            Dim DiallerC As CDialler = Nothing

            If Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.CE64 Then
                'sicurezza
                If mParent IsNot Nothing Then DiallerC = mParent.Dialler
                If DiallerC IsNot Nothing Then
                    If StrComp(Trim(mArea.CodiceConferma), Trim(Value), CompareMethod.Binary) <> 0 Then
                        DiallerC.ToBeSend = True
                    End If
                End If

            End If
            ' Stored for every family, whether or not a dialler was found or marked.
            mArea.CodiceConferma = Value
        End Set
    End Property

    Public Property Dipendenza() As Byte
        Get
            Dipendenza = mArea.Dipendenza
        End Get
        Set(ByVal Value As Byte)
            ' Zero here is what AggiungiNodo treats as a security area, and so decides which
            ' folders and items the tree shows.
            If mArea.Dipendenza <> Value Then
                Call SetToBeSent()
            End If
            mArea.Dipendenza = Value
        End Set
    End Property

    Public Property UMRitMancRete() As Byte
        Get
            UMRitMancRete = mArea.UMRitMancRete
        End Get
        Set(ByVal Value As Byte)
            If mArea.UMRitMancRete <> Value Then
                Call SetToBeSent()
            End If
            mArea.UMRitMancRete = Value
        End Set
    End Property

    ''' <summary>
    ''' Only CE64 marks the area on a change. Other families store the new mask without
    ''' flagging anything. The parent's model is read first, so this setter needs a parent.
    ''' </summary>
    Public Property PartAreaCom() As Long
        Get
            PartAreaCom = mArea.PartAreaComune
        End Get
        Set(ByVal Value As Long)
            If Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.CE64 Then
                If mArea.PartAreaComune <> Value Then
                    Call SetToBeSent()
                End If
            End If
            mArea.PartAreaComune = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other setters, this one marks the area even when the value does not change, but
    ''' only for CE64 and a nonzero Numero. The constructor assigns False while Numero is
    ''' still 0, so that call does not mark a new area.
    ''' </summary>
    Public Property HaAreeComuni() As Boolean
        Get
            HaAreeComuni = mArea.HaAreeComuni
        End Get
        Set(ByVal Value As Boolean)

            mArea.HaAreeComuni = Value

            If (Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.CE64) Then
                If (mParent IsNot Nothing) And mArea.Numero > 0 Then
                    Call SetToBeSent()
                End If
            End If
        End Set
    End Property

    Public Property ToBeSend() As Boolean
        Get
            ToBeSend = mArea.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            ' A direct write: setting or clearing the flag here resets no CRC slot and needs no
            ' parent.
            mArea.ToBeSend = Value
        End Set
    End Property

    Public Property Suoni() As Short
        Get
            Suoni = mArea.Suoni
        End Get
        Set(ByVal Value As Short)
            If Value <> mArea.Suoni Then Call SetToBeSent()
            mArea.Suoni = Value
        End Set
    End Property

    Public Property TempoAndLinea() As Byte
        Get
            ' The record keeps a Short, but the property is a Byte. A stored value outside 0 to
            ' 255, such as 300 or -1, fails the conversion and reads as 0.
            Try
                TempoAndLinea = CByte((mArea.TempoAndLinea))
            Catch ex As Exception
                TempoAndLinea = 0
            End Try
        End Get
        Set(ByVal Value As Byte)
            If Value <> mArea.TempoAndLinea Then Call SetToBeSent()
            mArea.TempoAndLinea = Value
        End Set
    End Property

    Public Property FineTempoUscita() As Byte
        Get
            ' This getter has no such guard: a stored value outside 0 to 255, for instance from
            ' Importa or a loaded record, raises OverflowException on read.
            FineTempoUscita = CByte((mArea.FineTempoUscita))
        End Get
        Set(ByVal Value As Byte)
            If Value <> mArea.FineTempoUscita Then Call SetToBeSent()
            mArea.FineTempoUscita = Value
        End Set
    End Property

    Public Property TempoISF() As Byte
        Get
            TempoISF = mArea.TempoISF
        End Get
        Set(ByVal Value As Byte)
            If Value <> mArea.TempoISF Then Call SetToBeSent()
            mArea.TempoISF = Value
        End Set
    End Property

    Public Property TempoRSF() As Byte
        Get
            TempoRSF = mArea.TempoRSF
        End Get
        Set(ByVal Value As Byte)
            If Value <> mArea.TempoRSF Then Call SetToBeSent()
            mArea.TempoRSF = Value
        End Set
    End Property

    Public Property IndCentrale() As Byte
        Get
            IndCentrale = mArea.IndCentrale
        End Get
        Set(ByVal Value As Byte)
            If Value <> mArea.IndCentrale Then Call SetToBeSent()
            mArea.IndCentrale = Value
        End Set
    End Property

    Public Property OpzioniDialler() As Byte
        Get
            OpzioniDialler = mArea.OpzioniDialler
        End Get
        Set(ByVal Value As Byte)
            If Value <> mArea.OpzioniDialler Then Call SetToBeSent()
            mArea.OpzioniDialler = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets defaults before any load. The parent is required, because its panel model picks the
    ''' family defaults. Families other than CE64 and Defender get only the common defaults,
    ''' and every other field stays zero.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        ' ussa per inizializzare tutte le istanze delle classe
        ' (che son qui dentro) con dei valori di default

        Dim size As Integer = System.Runtime.InteropServices.Marshal.SizeOf(New rkArea)

        mParent = parent
        ' 215 is the packed size added up on rkArea. A mismatch is only reported in a message box,
        ' and construction goes on.
        If size <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & size)


        End If

        ' All four string fields get non-Nothing values, so SaveXml's ToString calls work on an
        ' area that was never loaded.
        mArea.Descrizione = ""
        mArea.Nome = ""
        ' A is also the letter that the tree lookups in AggiungiNodo put in front of the two-digit
        ' number (PA03, XA03), so node keys and lookups agree only while IDChar stays A.
        mArea.IDChar = "A"
        mArea.ToBeSend = False
        mArea.CodiceConferma = "555"
        mArea.UMRitMancRete = 1
        mArea.RitMancRete = 60
        mArea.PartAreaComune = 0
        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)

            Case Pelromex.Utils.PanelFamily.CE64

                mArea.MaxAllarmiLinea = 0
                mArea.TempoAttivazione = 0
                ' Several of these differ from Importa's fallbacks: MassimoStraordinario is 90
                ' here but 180 there, and KeyNumTentativi 3 here but 5 there. A missing INI key
                ' therefore does not restore the constructor value.
                mArea.MassimoStraordinario = 90 'era 40

                mArea.Opzioni = 160
                mArea.KeyLockTime = 30
                mArea.KeyNumTentativi = 3
                mArea.RemLockTime = 10
                mArea.RemNumTentativi = 3

            Case Pelromex.Utils.PanelFamily.Defender

                mArea.Suoni = 983
                mArea.TempoAttivazione = 20 'era 40

                mArea.MassimoStraordinario = 0

                mArea.Opzioni = 8358
                mArea.KeyLockTime = 1
                mArea.KeyNumTentativi = 0
                mArea.TempoAndLinea = 0
                mArea.FineTempoUscita = 5
                mArea.TempoISF = 5 '5*120ms
                mArea.TempoRSF = 5
                mArea.IndCentrale = 1 'centrale1
        End Select

        HaAreeComuni = False

    End Sub

    Public Sub New(ByVal parent As CCentrale)

        MyBase.New()
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Writes the area as one packed record at offset in an open VB file, then appends its AREA
    ''' element under xmlParentNode, and returns Len(rk), the record length. FilePut runs first, so
    ''' an exception there stops the method before any XML is added.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal offset As Integer, ByVal xmlParentNode As XmlNode) As Integer
        Dim rk As rkArea = New rkArea()

        ' rk is filled from a copy of mArea, so building the record leaves the stored state
        ' untouched.
        rk.init(mArea)

        ' The file write goes first; with a Nothing node the XML step below does nothing and only
        ' the record is written.
        FilePut(FileNr, rk, offset) 'salva al posizione
        mArea.SaveXml(xmlParentNode)
        Salva = Len(rk)
    End Function

    ''' <summary>
    ''' Reads the record at RkNr from an open file and replaces every field of mArea, ToBeSend
    ''' included, then returns the record length like Salva. No setter runs, so nothing is marked
    ''' and no CRC is reset. strSezione is also left alone until Numero is next touched.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim rk As New rkArea

        ' FileGet must read the same rkArea layout that FilePut wrote, as the fixed array sizes
        ' decide where each field begins.
        FileGet(FileNr, rk, RkNr)
        ' mArea is a field, so init replaces its contents in place rather than on a copy.
        mArea.init(rk)

        Carica = Len(rk)
    End Function

    ''' <summary>
    ''' Adds this area's node under Radice, then child folders and the parent's items that belong to
    ''' the area, depending on the access level, and returns the area node. Child keys are the area
    ''' node's Name with a leading letter: IDChar A and Numero 3 give A03, then LA03, PA03, OA03,
    ''' XA03 and so on. The later FindNode lookups rebuild the same keys, so folders must exist
    ''' before items are placed. Installers get the full tree, administrators and editable users
    ''' only the security-area folders, and other levels just the area node.
    ''' </summary>
    Public Function AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode, ByRef opLivello As CE64TLivelli, ByRef opOpzioni As Short) As System.Windows.Forms.TreeNode

        Dim NuovoNodo As System.Windows.Forms.TreeNode = Nothing
        Dim NodoArea, NodoPart, NodoOut, NodoCan As System.Windows.Forms.TreeNode
        Dim NodoKbd As System.Windows.Forms.TreeNode
        Dim NodoModule As System.Windows.Forms.TreeNode
        Dim PartC As CPartizione
        Dim OutC As CUscita
        Dim EspC, CentralWL As CModuloEsterno
        Dim CanC As CCanale
        Dim ConnC As CConnessione
        Dim AzioneC As CAzione
        Dim UtenteC As CUtente
        Dim LineaC As CLinea
        Dim AreaComune As Short
        Dim mask As Long
        Dim NodoGruppo, NodoGruppoUtenti As System.Windows.Forms.TreeNode
        Dim NomeNodoWL As String

        ' Both cases build the same node. Format with 00 pads the number, so area 3 gets key A03,
        ' text A03 followed by the trimmed name, and image index 1.
        Select Case fmainform.Modello
            Case Pelromex.Utils.PanelModel.Defender_Old, Pelromex.Utils.PanelModel.Defender
                'SE E' UN PROTOCOLLO, LE AREE SONO TUTTE VISUALIZZATE CON LO STESSO LIVELLO
                NodoArea = Radice.Nodes.Add(mArea.IDChar & VB6.Format(mArea.Numero, "00"), mArea.IDChar & VB6.Format(mArea.Numero, "00") & ": " & Trim(mArea.Nome), 0 + 1)

            Case Else
                'se è un centrale ma non un defender vecchio visualizzo le aree con lo stesso stile
                ' Number and name, as the area page writes them when the name is edited.
                NodoArea = Radice.Nodes.Add(mArea.IDChar & VB6.Format(mArea.Numero, "00"), mArea.IDChar & VB6.Format(mArea.Numero, "00") & ": " & Trim(mArea.Nome), 0 + 1)

        End Select


        NuovoNodo = NodoArea

        If opLivello = CE64TLivelli.CE64TInstallatore Then


            ' On hybrid models, module 0 is shown as a wireless unit directly under the area, with
            ' sensor, output and remote folders filled by CModuloWL. A keypad folder is added only
            ' when the unit reports keypads. DirectCast throws if module 0 is not a CModuloWL, and
            ' the unit's key uses Radice.Name, not the area's name.
            If Pelromex.Utils.Is_DEFENDER_HYBRID(fmainform.Modello) Then
                'WL
                If mParent IsNot Nothing Then
                    CentralWL = mParent.GetMPE(0) 'Se GD il wireless va sempre in 0

                    NodoCan = NodoArea.Nodes.Add("w" & Radice.Name & CentralWL.Numero, GetLocaleString(IDLingua, "str" & CStr(9152)), 35) 'Centrale Wireless

                    NodoKbd = NodoCan.Nodes.Add("s" & NodoArea.Name & "w" & CentralWL.Numero, GetLocaleString(IDLingua, "str" & CStr(9120)), 31) 'sensori
                    DirectCast(CentralWL, CModuloWL).ImpostaSensori(NodoKbd)

                    NodoKbd = NodoCan.Nodes.Add("u" & NodoArea.Name & "w" & CentralWL.Numero, GetLocaleString(IDLingua, "str" & CStr(1083)), 32) 'uscite
                    DirectCast(CentralWL, CModuloWL).ImpostaUscite(NodoKbd)

                    NodoKbd = NodoCan.Nodes.Add("t" & NodoArea.Name & "w" & CentralWL.Numero, GetLocaleString(IDLingua, "str" & CStr(9121)), 33) 'Telecomandi
                    DirectCast(CentralWL, CModuloWL).ImpostaTelecomandi(NodoKbd)

                    If DirectCast(CentralWL, CModuloWL).NumeroTastiere > 0 Then
                        NodoKbd = NodoCan.Nodes.Add("k" & NodoArea.Name & "w" & CentralWL.Numero, GetLocaleString(IDLingua, "str" & CStr(1080)), 34) 'Tastiere
                        DirectCast(CentralWL, CModuloWL).ImpostaTastiere(NodoKbd)
                    End If
                End If

            End If


            'LINEE DI AREA
            NodoModule = NodoArea.Nodes.Add("L" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1079)), 5 + 1) 'Linee di Area

            ' A zero Dipendenza means a security area. Only then are the partition, output, module
            ' and user folders created, and only then are partitions, outputs, channels and
            ' actions placed.
            If mArea.Dipendenza = 0 Then

                'se Area DI SICUREZZA
                'Aggiungi i Moduli E/S a protocollo

                'PARTIZIONI DI AREA
                NodoPart = NodoArea.Nodes.Add("P" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1078)), 1 + 1) 'Partizioni di area

                'USCITE DI AREA
                NodoOut = NodoArea.Nodes.Add("O" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1083)), 37 + 1) 'Uscite di area
                ' Folder layout by model: the two Defender models get area N and R folders,
                ' Solo_Defender and Defender_Md8 also a modules folder, and every other model one
                ' group per present expansion module.
                Select Case fmainform.Modello

                    Case Pelromex.Utils.PanelModel.Defender_Old, Pelromex.Utils.PanelModel.Defender

                        'NE LINEE DI AREA DI PROTOCOLLO
                        NodoModule = NodoArea.Nodes.Add("N" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1388)), 24 + 1) 'Linee N.O. Area
                        NodoModule = NodoArea.Nodes.Add("R" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1345)), 23 + 1) 'Linee N.C. Area

                    Case Pelromex.Utils.PanelModel.Solo_Defender, Pelromex.Utils.PanelModel.Defender_Md8

                        NodoModule = NodoArea.Nodes.Add("D" & Radice.Name, GetLocaleString(IDLingua, "str" & CStr(1414)), 19 + 1) 'Linee di Moduli di Espansione
                        NodoModule = NodoArea.Nodes.Add("N" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1388)), 24 + 1) 'Linee N.O. Area
                        NodoModule = NodoArea.Nodes.Add("R" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1345)), 23 + 1) 'Linee N.C. Area

                    Case Else

                        'LINEE DI MODULO DI ESPANSIONE
                        If mParent IsNot Nothing Then
                            'NE LE LINEE DEI MODULI
                            For Each EspC In mParent.ModuliEsterni
                                ' On hybrid models module 0 is skipped here, because it was
                                ' already shown above as the wireless unit.
                                If (EspC.Numero = 0) And Pelromex.Utils.Is_DEFENDER_HYBRID(fmainform.Modello) Then Continue For
                                If EspC.Presente Then

                                    ' Tipo picks the group. Types 0, 1 and 4 get N and R folders
                                    ' keyed with the module number (A03 and module 2 give NA032),
                                    ' 3 an audio node, 2 a wireless unit with its folders, and any
                                    ' other type a plain node.
                                    Select Case EspC.Tipo
                                        Case 0, 1, 4  'espansione base
                                            NodoGruppo = NodoArea.Nodes.Add("D" & Radice.Name & EspC.Numero, GetLocaleString(IDLingua, "str" & CStr(1414)) & ": " & EspC.Nome, 19 + 1) 'Linee di Modulo di Espansione
                                            NodoGruppo.Nodes.Add("N" & NodoArea.Name & EspC.Numero, GetLocaleString(IDLingua, "str" & CStr(1388)), 24 + 1) 'Linee N.O. Area
                                            NodoGruppo.Nodes.Add("R" & NodoArea.Name & EspC.Numero, GetLocaleString(IDLingua, "str" & CStr(1345)), 23 + 1) 'Linee N.C. Area

                                        Case 3  'Audio
                                            NodoGruppo = NodoArea.Nodes.Add("l" & Radice.Name & EspC.Numero, GetLocaleString(IDLingua, "str" & CStr(9020)) & ": " & EspC.Nome, 29 + 1) 'Modulo Audio

                                        Case 2 'WL
                                            ' Only wireless models 1 and 4 have a label number;
                                            ' any other model passes the key str???? to
                                            ' GetLocaleString.
                                            Select Case DirectCast(EspC, CModuloWL).Modello 'MODELLO WL
                                                Case 1 'MR24
                                                    NomeNodoWL = CStr(9149) 'MR24
                                                Case 4 'MR32
                                                    NomeNodoWL = CStr(9180) 'MR32
                                                Case Else
                                                    NomeNodoWL = "????"
                                            End Select

                                            NodoGruppo = NodoArea.Nodes.Add("w" & Radice.Name & EspC.Numero, GetLocaleString(IDLingua, "str" & NomeNodoWL) & ": " & EspC.Nome, 36 + 1) 'Centrale wireless
                                            NodoGruppoUtenti = NodoGruppo.Nodes.Add("s" & NodoArea.Name & "w" & EspC.Numero, GetLocaleString(IDLingua, "str" & CStr(9120)), 31) 'sensori
                                            DirectCast(EspC, CModuloWL).ImpostaSensori(NodoGruppoUtenti)
                                            NodoGruppoUtenti = NodoGruppo.Nodes.Add("u" & NodoArea.Name & "w" & EspC.Numero, GetLocaleString(IDLingua, "str" & CStr(1083)), 32) 'Uscite
                                            DirectCast(EspC, CModuloWL).ImpostaUscite(NodoGruppoUtenti)
                                            NodoGruppoUtenti = NodoGruppo.Nodes.Add("t" & NodoArea.Name & "w" & EspC.Numero, GetLocaleString(IDLingua, "str" & CStr(9121)), 33) 'Telecomandi
                                            DirectCast(EspC, CModuloWL).ImpostaTelecomandi(NodoGruppoUtenti)

                                            If DirectCast(EspC, CModuloWL).NumeroTastiere > 0 Then
                                                NodoGruppoUtenti = NodoGruppo.Nodes.Add("k" & NodoArea.Name & "w" & EspC.Numero, GetLocaleString(IDLingua, "str" & CStr(1080)), 34) 'Tastiere
                                                DirectCast(EspC, CModuloWL).ImpostaTastiere(NodoGruppoUtenti)
                                            End If

                                        Case Else
                                            NodoGruppo = NodoArea.Nodes.Add("W" & Radice.Name & EspC.Numero, GetLocaleString(IDLingua, "str" & CStr(9021)), 20) 'Moduli Espansione
                                    End Select


                                End If
                            Next
                        End If

                End Select

                'UTENTI DI AREA
                NodoModule = NodoArea.Nodes.Add("X" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1288)), 20 + 1) 'Utenti di area
                ' Admin and standard-user folders: Defender models always get G, Solo_Defender and
                ' Defender_Md8 also GY, and other models get both only when bit 0 of SchedaRTC is
                ' set.
                Select Case fmainform.Modello
                    Case Pelromex.Utils.PanelModel.Defender_Old, Pelromex.Utils.PanelModel.Defender
                        NodoModule = NodoArea.Nodes.Add("G" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1342)), 21 + 1) 'Admin di area(Senza Chiave)

                    Case Pelromex.Utils.PanelModel.Solo_Defender, Pelromex.Utils.PanelModel.Defender_Md8
                        NodoModule = NodoArea.Nodes.Add("G" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1342)), 21 + 1) 'Admin di area (tastiera standard)
                        NodoModule = NodoArea.Nodes.Add("GY", GetLocaleString(IDLingua, "str" & CStr(1344)), 22 + 1) 'Utente standard di Area 

                    Case Else
                        'per ora non abilito le chiavi su telegestione da rtc
                        If mParent IsNot Nothing Then
                            If ((mParent.SchedaRTC And 1) = 1) Then
                                NodoModule = NodoArea.Nodes.Add("G" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1342)), 21 + 1) 'Admin di area (tastiera standard)
                                NodoModule = NodoArea.Nodes.Add("GY", GetLocaleString(IDLingua, "str" & CStr(1344)), 22 + 1) 'Utente standard di Area 
                            End If
                        End If

                End Select


                If mParent IsNot Nothing Then
                    ' Partitions of this area go under PA plus the number, sorted by Ordine.
                    ' FindNode must find that folder here because FirstNode is read from it
                    ' directly; it exists, since this loop runs inside the same security-area
                    ' branch that added it.
                    For Each PartC In mParent.Partizioni
                        If PartC.Area = mArea.Numero Then
                            Dim NodoAreaCom As System.Windows.Forms.TreeNode = FindNode(tvwCorr.Nodes, "PA" & VB6.Format(mArea.Numero, "00"), True)
                            If NodoAreaCom.FirstNode Is Nothing Then
                                Call PartC.AggiungiNodo(tvwCorr, NodoAreaCom, CPartizione.Relationship.Child)
                            Else
                                Dim nodo As System.Windows.Forms.TreeNode = NodoAreaCom.FirstNode
                                ' Walks the siblings and inserts before the first one with a
                                ' higher Ordine, otherwise after the last; equal Ordine goes
                                ' after. With siblings of Ordine 1 and 4, a partition of Ordine 3
                                ' lands between them. Every sibling's Name must be a key of
                                ' mParent.Partizioni.
                                Do
                                    If PartC.Ordine < mParent.Partizioni(nodo.Name).Ordine Then
                                        Call PartC.AggiungiNodo(tvwCorr, nodo, CPartizione.Relationship.Previous)
                                        Exit Do
                                    ElseIf nodo.NextNode Is Nothing Then
                                        Call PartC.AggiungiNodo(tvwCorr, nodo, CPartizione.Relationship.Following)
                                        Exit Do
                                    Else
                                        nodo = nodo.NextNode
                                    End If
                                Loop Until nodo Is Nothing
                            End If
                        End If
                    Next PartC

                    For Each OutC In mParent.Uscite
                        ' Outputs with Area 0 never appear under any area; the rest are added only
                        ' under their own area's OA folder.
                        If OutC.Area <> 0 Then ' total output

                            Dim NodoOutCom As System.Windows.Forms.TreeNode = FindNode(tvwCorr.Nodes, "OA" & VB6.Format(mArea.Numero, "00"), True)
                            If NodoOutCom IsNot Nothing Then
                                If OutC.Area = mArea.Numero Then
                                    Call OutC.AggiungiNodo(tvwCorr, NodoOutCom)
                                End If
                            End If
                        End If
                    Next OutC

                    ' For CE64, channels and actions come from the panel itself. For Defender,
                    ' channels come from each combinator module's own list, and the folder key
                    ' also carries the module digit (NA03 and module 2 give NA032).
                    Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                        Case Pelromex.Utils.PanelFamily.CE64
                            For Each CanC In mParent.Canali
                                If CanC.Area <> 0 Then
                                    Dim NodoCanCom As System.Windows.Forms.TreeNode = FindNode(tvwCorr.Nodes, "NA" & VB6.Format(mArea.Numero, "00"), True)
                                    If NodoCanCom IsNot Nothing Then
                                        If CanC.Area = mArea.Numero Then
                                            ' Only channels whose Presente equals 1 are shown; any
                                            ' other value leaves the channel out of the tree.
                                            If (CanC.Presente = 1) Then
                                                'fix 5373
                                                Call CanC.AggiungiNodo(tvwCorr, NodoCanCom)
                                            End If
                                        End If
                                    End If
                                End If
                            Next CanC


                            For Each AzioneC In mParent.Azioni
                                ' An action appears only when it is Definita and assigned to this
                                ' area. It goes under GA plus the number, which exists only where
                                ' a G folder was created above.
                                If AzioneC.Definita And AzioneC.Area = mArea.Numero Then
                                    'se l'azione è definita nel protocollo
                                    'e se l'azione è abilitata per il Wireless come segnalazione
                                    Dim NodoAziCom As System.Windows.Forms.TreeNode = FindNode(tvwCorr.Nodes, "GA" & VB6.Format(mArea.Numero, "00"), True)
                                    If NodoAziCom IsNot Nothing Then
                                        Call AzioneC.AggiungiNodo(tvwCorr, NodoAziCom)
                                    End If

                                Else
                                    'non aggiungo questa azione sull'area
                                End If
                            Next
                        Case Pelromex.Utils.PanelFamily.Defender

                            'COMBINATORE MODULO ESPANSIONE
                            For Each EspC In mParent.ModuliEsterni
                                ' CType throws if a module reporting IsCombinatore is not a
                                ' CCTBUS, so the two must agree.
                                If EspC.IsCombinatore Then
                                    For Each CanC In CType(EspC, CCTBUS).Canali
                                        If CanC.Area <> 0 Then
                                            Dim NodoCanCom As System.Windows.Forms.TreeNode = FindNode(tvwCorr.Nodes, "NA" & VB6.Format(mArea.Numero, "00") & VB6.Format(EspC.Numero, "0"), True)
                                            If NodoCanCom IsNot Nothing Then
                                                If (CanC.Presente = 1) Then
                                                    'fix 5373
                                                    Call CanC.AggiungiNodo(tvwCorr, NodoCanCom)
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            Next EspC

                            ' Without bit 0 of SchedaRTC no Defender action is placed here. The
                            ' test inside the loop repeats the same bit check.
                            If (mParent.SchedaRTC And 1) = 1 Then
                                For Each AzioneC In mParent.Azioni
                                    If AzioneC.Definita And AzioneC.Area = mArea.Numero And (mParent.SchedaRTC And 1) = 1 Then
                                        'se l'azione è definita nel protocollo
                                        'e se l'azione è abilitata per il Wireless come segnalazione
                                        Dim NodoAziCom As System.Windows.Forms.TreeNode = FindNode(tvwCorr.Nodes, "GA" & VB6.Format(mArea.Numero, "00"), True)
                                        If NodoAziCom IsNot Nothing Then
                                            Call AzioneC.AggiungiNodo(tvwCorr, NodoAziCom)
                                        End If

                                    Else
                                        'non aggiungo questa azione sull'area
                                    End If
                                Next
                            End If
                    End Select
                End If

            End If

            'sono nel caso che c'è il secondo ramo (utenti di area e ordine al pannello)
            'oppure sono in configurazione e siccome ho l'area sempre visibile devo agganciare le uscite auilliarie e le linee.

            'UTENTI DI AREA
            If mParent IsNot Nothing Then
                ' Users are placed for every area type, under XA plus the number, when their
                ' number passes the model's rule and their Area equals this area. That folder is
                ' created only for security areas, so users of other areas are placed only if
                ' FindNode still returns a node for that key.
                For Each UtenteC In mParent.Utenti

                    ' Reset for each user, so a user whose number fits no rule finds no folder and
                    ' is skipped.
                    NodoModule = Nothing

                    ' Defender and Defender_Old take users up to NMAX_UTENTI + 8, and
                    ' Solo_Defender and Defender_Md8 also NMAX_UTENTI + 9. Every other model takes
                    ' users up to NMAX_UTENTI plus the two numbers right after
                    ' NMAX_UTENTI_PROTOCOLLO.
                    Select Case fmainform.Modello

                        Case Pelromex.Utils.PanelModel.Defender_Old, Pelromex.Utils.PanelModel.Defender

                            If UtenteC.Numero <= NMAX_UTENTI + 8 Then NodoModule = FindNode(tvwCorr.Nodes, "XA" & VB6.Format(mArea.Numero, "00"), True)

                        Case Pelromex.Utils.PanelModel.Solo_Defender, Pelromex.Utils.PanelModel.Defender_Md8

                            If UtenteC.Numero <= NMAX_UTENTI + 8 Then NodoModule = FindNode(tvwCorr.Nodes, "XA" & VB6.Format(mArea.Numero, "00"), True)

                            If UtenteC.Numero = NMAX_UTENTI + 9 Then
                                NodoModule = FindNode(tvwCorr.Nodes, "XA" & VB6.Format(mArea.Numero, "00"), True)
                            End If

                        Case Else
                            If UtenteC.Numero <= Costanti.NMAX_UTENTI Then NodoModule = FindNode(tvwCorr.Nodes, "XA" & VB6.Format(mArea.Numero, "00"), True)

                            If UtenteC.Numero = (NMAX_UTENTI_PROTOCOLLO + 1) Then
                                NodoModule = FindNode(tvwCorr.Nodes, "XA" & VB6.Format(mArea.Numero, "00"), True)
                            End If
                            If UtenteC.Numero = (NMAX_UTENTI_PROTOCOLLO + 2) Then
                                NodoModule = FindNode(tvwCorr.Nodes, "XA" & VB6.Format(mArea.Numero, "00"), True)
                            End If
                    End Select

                    If NodoModule IsNot Nothing Then
                        If UtenteC.Area = mArea.Numero Then
                            Call UtenteC.AggiungiNodo(tvwCorr, NodoModule)
                        End If
                    End If
                Next UtenteC

                Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)

                    Case Pelromex.Utils.PanelFamily.CE64
                        ' CE64 connections come from the panel and go under RA plus the number.
                        ' Defender connections come from each combinator module and are looked up
                        ' under RA plus the number plus the module digit.
                        For Each ConnC In mParent.Connessioni
                            If ConnC.Area <> 0 Then
                                NodoModule = FindNode(tvwCorr.Nodes, "RA" & VB6.Format(mArea.Numero, "00"), True)
                                If NodoModule IsNot Nothing Then
                                    If ConnC.Area = mArea.Numero Then
                                        Call ConnC.AggiungiNodo(tvwCorr, NodoModule)
                                    End If
                                End If
                            End If
                        Next ConnC

                    Case Pelromex.Utils.PanelFamily.Defender

                        'COMBINATORE MODULO ESPANSIONE
                        For Each EspC In mParent.ModuliEsterni
                            If EspC.IsCombinatore Then
                                For Each ConnC In CType(EspC, CCTBUS).Connessioni
                                    If ConnC.Area <> 0 Then
                                        NodoModule = FindNode(tvwCorr.Nodes, "RA" & VB6.Format(mArea.Numero, "00") & VB6.Format(EspC.Numero, "0"), True)
                                        If NodoModule IsNot Nothing Then
                                            ' Combinator connections must also be Definita. The
                                            ' CE64 loop above takes any connection whose
                                            ' Area matches.
                                            If ConnC.Area = mArea.Numero AndAlso ConnC.Definita Then
                                                Call ConnC.AggiungiNodo(tvwCorr, NodoModule)
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        Next

                End Select
            End If


        ElseIf opLivello = CE64TLivelli.CE64TAmministratore Or opLivello = CE64TLivelli.CE64TModificabile Then
            'utente è private per ora se sei go sei sempre go

            'sono in admin o utente 1
            If mArea.Dipendenza = 0 And Not mParent Is Nothing Then
                ' Area di sicurezza
                Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                    ' Administrator and editable levels reach this point only for a security area
                    ' with a parent. CE64 adds R, X and G folders. Defender adds one R folder per
                    ' present combinator, an X folder, and a G folder when bit 0 of SchedaRTC is
                    ' set. Actions, users and connections are then placed as in the installer
                    ' branch, but with this branch's own user rules.
                    Case Pelromex.Utils.PanelFamily.CE64
                        'NE LINEE DI AREA DI PROTOCOLLO
                        NodoModule = NodoArea.Nodes.Add("R" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1345)), 23 + 1) 'Linee N.C. Area

                        'UTENTI DI AREA
                        NodoModule = NodoArea.Nodes.Add("X" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1288)), 20 + 1) 'Utenti di area

                        NodoModule = NodoArea.Nodes.Add("G" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1342)), 21 + 1) 'Admin di area

                    Case Pelromex.Utils.PanelFamily.Defender
                        'NE LINEE DI AREA DI PROTOCOLLO
                        For Each EspC In mParent.ModuliEsterni
                            ' Only present combinators get a folder, while the connection loop
                            ' below checks IsCombinatore alone and skips any connection whose
                            ' folder lookup returns Nothing.
                            If EspC.IsCombinatore AndAlso EspC.Presente Then
                                NodoModule = NodoArea.Nodes.Add("R" & NodoArea.Name & EspC.Numero, GetLocaleString(IDLingua, "str" & CStr(1345)), 23 + 1) 'Linee N.C. Area
                            End If
                        Next EspC
                        NodoModule = NodoArea.Nodes.Add("X" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1288)), 20 + 1) 'Utenti di area

                        If ((mParent.SchedaRTC And 1) = 1) Then
                            NodoModule = NodoArea.Nodes.Add("G" & NodoArea.Name, GetLocaleString(IDLingua, "str" & CStr(1342)), 21 + 1) 'Admin di area (tastiera standard)
                        End If

                End Select

                'AZIONI
                Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                    Case Pelromex.Utils.PanelFamily.CE64
                        For Each AzioneC In mParent.Azioni
                            NodoModule = Nothing
                            If AzioneC.Definita And AzioneC.Area = mArea.Numero Then

                                NodoModule = FindNode(tvwCorr.Nodes, "GA" & VB6.Format(mArea.Numero, "00"), True)
                                If NodoModule IsNot Nothing Then
                                    Call AzioneC.AggiungiNodo(tvwCorr, NodoModule)
                                End If
                            End If

                        Next

                        'UTENTI
                        For Each UtenteC In mParent.Utenti
                            NodoModule = Nothing

                            ' At this level, CE64 accepts user numbers up to NMAX_UTENTI + 8 for
                            ' the XA folder.
                            If UtenteC.Numero <= NMAX_UTENTI + 8 Then NodoModule = FindNode(tvwCorr.Nodes, "XA" & VB6.Format(mArea.Numero, "00"), True)


                            If NodoModule IsNot Nothing Then
                                If UtenteC.Area = mArea.Numero Then
                                    Call UtenteC.AggiungiNodo(tvwCorr, NodoModule)
                                End If
                            End If
                        Next UtenteC

                        For Each ConnC In mParent.Connessioni
                            NodoModule = Nothing
                            If ConnC.Area <> 0 Then

                                NodoModule = FindNode(tvwCorr.Nodes, "RA" & VB6.Format(mArea.Numero, "00"), True)
                                If NodoModule IsNot Nothing Then
                                    If ConnC.Area = mArea.Numero Then
                                        Call ConnC.AggiungiNodo(tvwCorr, NodoModule)
                                    End If
                                End If

                            End If
                        Next ConnC

                    Case Pelromex.Utils.PanelFamily.Defender

                        For Each AzioneC In mParent.Azioni
                            NodoModule = Nothing
                            'gestisco il caso rtc applico l'azione agli utenti
                            If AzioneC.Definita And AzioneC.Area = mArea.Numero And (mParent.SchedaRTC And 1) = 1 Then

                                NodoModule = FindNode(tvwCorr.Nodes, "GA" & VB6.Format(mArea.Numero, "00"), True)
                                If NodoModule IsNot Nothing Then
                                    Call AzioneC.AggiungiNodo(tvwCorr, NodoModule)
                                End If
                            End If

                        Next

                        'UTENTI
                        For Each UtenteC In mParent.Utenti
                            NodoModule = Nothing

                            ' Defender accepts users up to NMAX_UTENTI plus the two numbers right
                            ' after NMAX_UTENTI_PROTOCOLLO; any other number finds no folder.
                            If UtenteC.Numero <= NMAX_UTENTI Then

                                NodoModule = FindNode(tvwCorr.Nodes, "XA" & VB6.Format(mArea.Numero, "00"), True)

                            ElseIf UtenteC.Numero = (NMAX_UTENTI_PROTOCOLLO + 1) Then
                                NodoModule = FindNode(tvwCorr.Nodes, "XA" & VB6.Format(mArea.Numero, "00"), True)
                            ElseIf UtenteC.Numero = (NMAX_UTENTI_PROTOCOLLO + 2) Then
                                NodoModule = FindNode(tvwCorr.Nodes, "XA" & VB6.Format(mArea.Numero, "00"), True)
                            End If

                            If NodoModule IsNot Nothing Then
                                If UtenteC.Area = mArea.Numero Then
                                    Call UtenteC.AggiungiNodo(tvwCorr, NodoModule)
                                End If
                            End If
                        Next UtenteC

                        For Each EspC In mParent.ModuliEsterni
                            If EspC.IsCombinatore Then
                                For Each ConnC In CType(EspC, CCTBUS).Connessioni
                                    If ConnC.Area <> 0 Then

                                        ' Rebuilds the key of the per-module R folder added above:
                                        ' area 3 and module 2 give RA032. A connection must also
                                        ' be Definita and belong to this area.
                                        NodoModule = FindNode(tvwCorr.Nodes, "RA" & VB6.Format(mArea.Numero, "00") & VB6.Format(EspC.Numero, "0"), True)
                                        If NodoModule IsNot Nothing Then
                                            If ConnC.Area = mArea.Numero AndAlso ConnC.Definita Then
                                                Call ConnC.AggiungiNodo(tvwCorr, NodoModule)
                                            End If
                                        End If

                                    End If
                                Next ConnC
                            End If
                        Next EspC

                End Select

            End If

        End If

        ' Lines are placed only for installers with a parent, after every folder in this method
        ' exists, so their lookups can find partition and area folders.
        If opLivello = CE64TLivelli.CE64TInstallatore And Not mParent Is Nothing Then
            'LINEE SU CENTRALE
            For Each LineaC In mParent.Linee
                NodoModule = Nothing
                NodoModule = FindNode(tvwCorr.Nodes, "LA" & VB6.Format(Left(mArea.Numero, 1), "00"), True)

                Select Case fmainform.Modello

                    ' Defender models place only this area's lines. Other models also place line
                    ' NMAX_LINEE + 1 under every area, whatever its Area.
                    Case Pelromex.Utils.PanelModel.Defender_Old, Pelromex.Utils.PanelModel.Defender
                        If LineaC.Area = mArea.Numero Then
                            Call LineaC.AggiungiNodo(tvwCorr, NodoModule)
                            If mArea.Dipendenza = 0 Then
                                ' In a security area, a line with a nonzero Partizione mask is
                                ' also added under each partition whose bit is set. A mask of 5
                                ' has bits 1 and 3, so the line also goes under P01 and P03.
                                If LineaC.Partizione Then
                                    For AreaComune = 1 To NMAX_PARTIZIONI
                                        mask = 2 ^ (AreaComune - 1)
                                        If (LineaC.Partizione And mask) = mask Then

                                            NodoModule = FindNode(tvwCorr.Nodes, "P" & VB6.Format(AreaComune, "00"), True)
                                            Call LineaC.AggiungiNodo(tvwCorr, NodoModule)
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Case Else

                        ' The extra line NMAX_LINEE + 1 gets the same partition handling as this
                        ' area's own lines when its mask is nonzero.
                        If (LineaC.Area = mArea.Numero) Or (LineaC.Numero = (NMAX_LINEE + 1)) Then
                            Call LineaC.AggiungiNodo(tvwCorr, NodoModule)

                            If mArea.Dipendenza = 0 Then

                                If LineaC.Partizione Then
                                    For AreaComune = 1 To NMAX_PARTIZIONI
                                        mask = 2 ^ (AreaComune - 1)
                                        If (LineaC.Partizione And mask) = mask Then

                                            NodoModule = FindNode(tvwCorr.Nodes, "P" & VB6.Format(AreaComune, "00"), True)
                                            Call LineaC.AggiungiNodo(tvwCorr, NodoModule)
                                        End If
                                    Next
                                End If
                            End If
                        End If
                End Select

            Next LineaC

        End If


        ' The result is always the area node itself, even when the level added no children.
        AggiungiNodo = NuovoNodo

    End Function


    ''' <summary>
    ''' Removes the given area node and its whole subtree from the tree. Only the tree changes; no
    ''' area data or panel collection is modified.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)

        'elimina dalla  treeview nodo area passati come riferimento
        Dim ParentNode As System.Windows.Forms.TreeNode

        ParentNode = Radice.Parent
        ' Matched by Name, so the selection is cleared only when Radice itself is selected; a
        ' selected descendant goes with the subtree without this step.
        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        Radice.Remove()


    End Sub

    ''' <summary>
    ''' Writes the area to section strSezione of an INI file, one key per field, with key names
    ''' taken from localized strings. Importa rebuilds the same keys, so a file read back under a
    ''' language with different labels finds none and falls back to defaults. IDChar and ToBeSend
    ''' are not exported. Defender panels also get seven extra keys, and the family check needs a
    ''' parent.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), CStr(mArea.Numero), NomeProFile) 'Numero di Area
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1055)), Trim(mArea.Nome), NomeProFile) 'Nome
        ' CStr of a Boolean writes True or False; Importa reads any trimmed text other than
        ' Falso.Value as True.
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1057)), CStr(mArea.Definita), NomeProFile) 'Definita
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1056)), Trim(mArea.Descrizione), NomeProFile) 'Descrizione
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1074)), CStr(mArea.Dipendenza), NomeProFile) 'Dipendenza
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1075)), CStr(mArea.MaxAllarmiLinea), NomeProFile) 'Max allarmi linea
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1076)), CStr(mArea.RitMancRete), NomeProFile) 'Tempo Ritardo mancanza Rete
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1089)), CStr(mArea.TempoAttivazione), NomeProFile) 'Tempo Attivazione
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1090)), CStr(mArea.MassimoStraordinario), NomeProFile) 'Massimo Straordinario
        ' The K and R prefixes keep the Key... and Rem... pairs apart, because both pairs share
        ' the labels str1198 and str1199.
        Call WritePrivateProfileString(strSezione, "K" & GetLocaleString(IDLingua, "str" & CStr(1198)), CStr(mArea.KeyNumTentativi), NomeProFile) 'Key N Tentativi 
        Call WritePrivateProfileString(strSezione, "K" & GetLocaleString(IDLingua, "str" & CStr(1199)), CStr(mArea.KeyLockTime), NomeProFile) 'Key Tempo Bloccato
        Call WritePrivateProfileString(strSezione, "R" & GetLocaleString(IDLingua, "str" & CStr(1198)), CStr(mArea.RemNumTentativi), NomeProFile) 'Remote N Tentativi
        Call WritePrivateProfileString(strSezione, "R" & GetLocaleString(IDLingua, "str" & CStr(1199)), CStr(mArea.RemLockTime), NomeProFile) 'Remote Tempo Bloccato
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1216)), Trim(mArea.CodiceConferma), NomeProFile) 'Codice Conferma
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1217)), CStr(mArea.Opzioni), NomeProFile) 'Opzioni
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1270)), CStr(mArea.UMRitMancRete), NomeProFile) 'UM Tempo Ritardo mancanza rete
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1846)), CStr(mArea.PartAreaComune), NomeProFile) 'Partizioni Area Comune  
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1963)), CStr(mArea.HaAreeComuni), NomeProFile) 'Ha Aree Comuni

        ' The seven Defender keys carry a trailing colon in their names (except IndCentrale), and
        ' Importa must build exactly the same names to find them.
        If Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.Defender Then

            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(5073)) & " :", CStr(mArea.Suoni), NomeProFile) 'Suoni 
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(5079)) & " :", CStr(mArea.TempoAndLinea), NomeProFile) 'Tempo And Linea
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(5080)) & " :", CStr(mArea.FineTempoUscita), NomeProFile) '"Fine Tempo Uscita"
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(5081)) & " " & GetLocaleString(IDLingua, "str" & CStr(5082)) & " :", CStr(mArea.TempoISF), NomeProFile) '"Tempo Inserimento Senza Finestra"
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(5081)) & " " & GetLocaleString(IDLingua, "str" & CStr(5083)) & " :", CStr(mArea.TempoRSF), NomeProFile) '"Tempo Ritardo Senza Finestra"
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1417)), CStr(mArea.IndCentrale), NomeProFile) '"Chiamata alla Centrale"
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1418)) & " :", CStr(mArea.OpzioniDialler), NomeProFile) '"Opzioni"

        End If


    End Sub

    ''' <summary>
    ''' Reads the section back straight into mArea, so no setter runs: nothing is marked for sending
    ''' and no CRC is reset. strSezione must already be set through Numero before the call. Each
    ''' missing key takes the fallback shown in its call, several of which differ from the
    ''' constructor defaults. Integer keys pass through CShort or CByte, so a stored 70000 or 300
    ''' raises OverflowException.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim Buf As New VB6.FixedLengthString(5)

        ' The number is read from the section chosen by the number set earlier; a missing key
        ' gives 1, and strSezione itself is not rebuilt here.
        mArea.Numero = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1067)), 1, NomeProFile)) 'Numero di Area
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1057)), Falso.Value, Buf.Value, Len(Buf.Value) + 1, NomeProFile) '"Definita"
        ' After trimming, only text equal to Falso.Value counts as False; any other text makes the
        ' flag True.
        mArea.Definita = CBool(IIf(Trim(Buf.Value) = Falso.Value, False, True))
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1055)), "", mArea.Nome, Len(mArea.Nome) + 1, NomeProFile) '"Nome"
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1056)), "", mArea.Descrizione, Len(mArea.Descrizione) + 1, NomeProFile) 'Descrizione
        mArea.Dipendenza = CByte(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1074)), 0, NomeProFile)) 'Dipendenza
        ' Fallbacks here include 3 for MaxAllarmiLinea, 2 for RitMancRete, 30 for TempoAttivazione
        ' and 55555 for CodiceConferma, so a sparse file does not reproduce a newly constructed
        ' area.
        mArea.MaxAllarmiLinea = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1075)), 3, NomeProFile)) 'Max allarmi linea
        mArea.RitMancRete = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1076)), 2, NomeProFile)) 'Tempo Ritardo mancanza Rete
        mArea.TempoAttivazione = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1089)), 30, NomeProFile)) 'Tempo Attivazione
        mArea.MassimoStraordinario = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1090)), 180, NomeProFile)) 'Massimo Straordinario
        mArea.KeyNumTentativi = CShort(GetPrivateProfileInt(strSezione, "K" & GetLocaleString(IDLingua, "str" & CStr(1198)), 5, NomeProFile)) 'Key N Tentativi 5
        mArea.KeyLockTime = CShort(GetPrivateProfileInt(strSezione, "K" & GetLocaleString(IDLingua, "str" & CStr(1199)), 30, NomeProFile)) 'Key Tempo Bloccato
        mArea.RemNumTentativi = CShort(GetPrivateProfileInt(strSezione, "R" & GetLocaleString(IDLingua, "str" & CStr(1198)), 5, NomeProFile)) 'Remote N Tentativi
        mArea.RemLockTime = CShort(GetPrivateProfileInt(strSezione, "R" & GetLocaleString(IDLingua, "str" & CStr(1199)), 30, NomeProFile)) 'Remote Tempo Bloccato
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1216)), "55555", mArea.CodiceConferma, Len(mArea.CodiceConferma) + 1, NomeProFile) 'Codice Conferma
        mArea.Opzioni = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1217)), 0, NomeProFile)) 'Opzioni
        mArea.UMRitMancRete = CByte(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1270)), 0, NomeProFile)) 'UM_Tempo Ritardo mancanza rete
        mArea.PartAreaComune = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1846)), 0, NomeProFile) 'Partizioni Area Comune  
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & CStr(1963)), Falso.Value, Buf.Value, Len(Buf.Value) + 1, NomeProFile) 'Ha Aree Comuni
        mArea.HaAreeComuni = IIf(Trim(Buf.Value) = Falso.Value, False, True)

        ' Defender-only keys, matching those Esporta writes. For other families these fields keep
        ' their current values.
        If Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.Defender Then

            mArea.Suoni = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(5073)) & " :", 0, NomeProFile)) 'Suoni
            mArea.TempoAndLinea = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(5079)) & " :", 0, NomeProFile)) 'Tempo And Linea
            mArea.FineTempoUscita = CShort(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(5080)) & " :", 0, NomeProFile))
            mArea.TempoISF = CByte(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(5081)) & " " & GetLocaleString(IDLingua, "str" & CStr(5082)) & " :", 0, NomeProFile)) 'Tempo Inserimento Senza Finestra
            mArea.TempoRSF = CByte(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(5081)) & " " & GetLocaleString(IDLingua, "str" & CStr(5083)) & " :", 0, NomeProFile)) 'Tempo Ritardo Senza Finestra
            mArea.IndCentrale = CByte(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1417)), 0, NomeProFile)) 'Chiamata alla Centrale
            mArea.OpzioniDialler = CByte(GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & CStr(1418)) & " :", 0, NomeProFile)) 'Opzioni

        End If

    End Sub

    ''' <summary>
    ''' Upserts this area's row, keyed by Numero, in the report's rkAree table, and one
    ''' rkLineePartizioni row for each partition bit set in PartAreaComune. The primary keys are set
    ''' on every call so Rows.Find can match. Only CE64 and Defender fill the detail columns and add
    ''' a new area row; for other families a new row stays detached and is not added.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim j As Short
        Dim NuovoRecord As Boolean = False
        Dim Maschera As Long
        Dim RigaAreeNew As DataRow
        Dim RigaLinePartNew As DataRow

        ' An existing row is edited in place, so running the report twice updates this area's row
        ' instead of adding a second one.
        With modADOReport.rkAree.Table
            .PrimaryKey = New DataColumn() {.Columns("Numero")}
            If .Rows.Count = 0 Then
                RigaAreeNew = .NewRow
                NuovoRecord = True
            Else

                RigaAreeNew = .Rows.Find(mArea.Numero)
                If RigaAreeNew Is Nothing Then
                    RigaAreeNew = .NewRow
                    NuovoRecord = True
                End If
            End If

            RigaAreeNew.Item("IDChar") = "A"
            RigaAreeNew.Item("Numero") = mArea.Numero

            If mParent IsNot Nothing Then
                RigaAreeNew.Item("IdCentrale") = mParent.IDChar
            End If

            RigaAreeNew.Item("Nome") = Trim(mArea.Nome)
            RigaAreeNew.Item("Descrizione") = Trim(mArea.Descrizione)
            RigaAreeNew.Item("Definita") = mArea.Definita

            Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                Case Pelromex.Utils.PanelFamily.CE64

                    RigaAreeNew.Item("MaxAllarmiLinea") = mArea.MaxAllarmiLinea
                    RigaAreeNew.Item("RitardoMancanzaRete") = mArea.RitMancRete
                    RigaAreeNew.Item("TempoAttivazione") = mArea.TempoAttivazione
                    RigaAreeNew.Item("MassimoStraordinario") = mArea.MassimoStraordinario
                    RigaAreeNew.Item("KeyNumeroTentativi") = mArea.KeyNumTentativi
                    RigaAreeNew.Item("KeyTempoBlocco") = mArea.KeyLockTime
                    RigaAreeNew.Item("RemNumeroTentativi") = mArea.RemNumTentativi
                    RigaAreeNew.Item("RemTempoBlocco") = mArea.RemLockTime
                    RigaAreeNew.Item("CodiceConferma") = mArea.CodiceConferma
                    RigaAreeNew.Item("Dipendenza") = mArea.Dipendenza
                    RigaAreeNew.Item("UMRitMancRete") = mArea.UMRitMancRete
                    RigaAreeNew.Item("PartAreaComune") = mArea.PartAreaComune
                    ' Column Opzione n shows x when bit n of Opzioni is set. The CE64 default 160
                    ' is 128 + 32, so Opzione5 and Opzione7 get x and the rest stay empty.
                    RigaAreeNew.Item("Opzione0") = IIf((mArea.Opzioni And 1) = 1, "x", "")
                    RigaAreeNew.Item("Opzione1") = IIf((mArea.Opzioni And 2) = 2, "x", "")
                    RigaAreeNew.Item("Opzione2") = IIf((mArea.Opzioni And 4) = 4, "x", "")
                    RigaAreeNew.Item("Opzione3") = IIf((mArea.Opzioni And 8) = 8, "x", "")
                    RigaAreeNew.Item("Opzione4") = IIf((mArea.Opzioni And 16) = 16, "x", "")
                    RigaAreeNew.Item("Opzione5") = IIf((mArea.Opzioni And 32) = 32, "x", "")
                    RigaAreeNew.Item("Opzione6") = IIf((mArea.Opzioni And 64) = 64, "x", "")
                    RigaAreeNew.Item("Opzione7") = IIf((mArea.Opzioni And 128) = 128, "x", "")
                    RigaAreeNew.Item("Opzione8") = IIf((mArea.Opzioni And 256) = 256, "x", "")
                    RigaAreeNew.Item("Opzione9") = IIf((mArea.Opzioni And 512) = 512, "x", "")
                    RigaAreeNew.Item("Opzione10") = IIf((mArea.Opzioni And 1024) = 1024, "x", "")
                    RigaAreeNew.Item("Opzione11") = IIf((mArea.Opzioni And 2048) = 2048, "x", "")
                    RigaAreeNew.Item("Opzione12") = IIf((mArea.Opzioni And 4096) = 4096, "x", "")
                    RigaAreeNew.Item("Opzione13") = IIf((mArea.Opzioni And 8192) = 8192, "x", "")
                    If NuovoRecord Then .Rows.Add(RigaAreeNew)

                Case Pelromex.Utils.PanelFamily.Defender
                    RigaAreeNew.Item("MaxAllarmiLinea") = mArea.MaxAllarmiLinea
                    RigaAreeNew.Item("RitardoMancanzaRete") = mArea.RitMancRete
                    RigaAreeNew.Item("TempoAttivazione") = mArea.TempoAttivazione
                    RigaAreeNew.Item("MassimoStraordinario") = mArea.MassimoStraordinario
                    RigaAreeNew.Item("KeyNumeroTentativi") = mArea.KeyNumTentativi
                    RigaAreeNew.Item("KeyTempoBlocco") = mArea.KeyLockTime
                    ' For Defender the Rem columns hold TempoISF and TempoRSF, not the Rem
                    ' settings.
                    RigaAreeNew.Item("RemNumeroTentativi") = mArea.TempoISF
                    RigaAreeNew.Item("RemTempoBlocco") = mArea.TempoRSF
                    RigaAreeNew.Item("CodiceConferma") = mArea.CodiceConferma
                    RigaAreeNew.Item("Dipendenza") = mArea.Dipendenza
                    RigaAreeNew.Item("UMRitMancRete") = mArea.UMRitMancRete
                    RigaAreeNew.Item("PartAreaComune") = mArea.PartAreaComune
                    RigaAreeNew.Item("TempoAnd") = mArea.TempoAndLinea
                    RigaAreeNew.Item("FineTempoUscita") = mArea.FineTempoUscita
                    RigaAreeNew.Item("Opzione0") = IIf((mArea.Opzioni And 1) = 1, "x", "")
                    RigaAreeNew.Item("Opzione1") = IIf((mArea.Opzioni And 2) = 2, "x", "")
                    RigaAreeNew.Item("Opzione2") = IIf((mArea.Opzioni And 4) = 4, "x", "")
                    RigaAreeNew.Item("Opzione3") = IIf((mArea.Opzioni And 8) = 8, "x", "")
                    RigaAreeNew.Item("Opzione4") = IIf((mArea.Opzioni And 16) = 16, "x", "")
                    RigaAreeNew.Item("Opzione5") = IIf((mArea.Opzioni And 32) = 32, "x", "")
                    RigaAreeNew.Item("Opzione6") = IIf((mArea.Opzioni And 64) = 64, "x", "")
                    If mParent IsNot Nothing Then
                        ' Opzione7 and Opzione9 to 11 come from the parent: Opzione7 from bit 0 of
                        ' SchedaRTC, and 9, 10 and 11 from parent Opzioni bits 1, 4 and 2.
                        ' Opzione8 holds IndCentrale as one digit.
                        RigaAreeNew.Item("Opzione7") = IIf((mParent.SchedaRTC And 1) = 1, "x", "")
                    End If
                    RigaAreeNew.Item("Opzione8") = VB6.Format(mArea.IndCentrale, "0")
                    If mParent IsNot Nothing Then
                        RigaAreeNew.Item("Opzione9") = IIf((mParent.Opzioni And 1) = 1, "x", "") ' chiamata telefonica
                        RigaAreeNew.Item("Opzione10") = IIf((mParent.Opzioni And 4) = 4, "x", "") ' chiamata DTMF
                        RigaAreeNew.Item("Opzione11") = IIf((mParent.Opzioni And 2) = 2, "x", "") ' impulso DTMF
                    End If
                    RigaAreeNew.Item("Opzione12") = IIf((mArea.Opzioni And 4096) = 4096, "x", "")
                    RigaAreeNew.Item("Opzione13") = IIf((mArea.Opzioni And 8192) = 8192, "x", "")


                    If NuovoRecord Then .Rows.Add(RigaAreeNew)

            End Select

        End With

        modADOReport.rkAree.UpdateData()

        With modADOReport.rkLineePartizioni.Table
            .PrimaryKey = New DataColumn() {.Columns("IDLineaPart")}
            ' Row id is Numero * 100 + j, so area 3 with PartAreaComune 6 (bits 2 and 3) writes
            ' rows 302 and 303. A clear bit leaves any row written earlier for that partition in
            ' place.
            For j = 1 To NMAX_PARTIZIONI
                Maschera = 2 ^ (j - 1)
                If (mArea.PartAreaComune And Maschera) = Maschera Then
                    If .Rows.Count = 0 Then
                        RigaLinePartNew = .NewRow
                    Else
                        RigaLinePartNew = .Rows.Find(mArea.Numero * 100 + j)
                        If RigaLinePartNew Is Nothing Then RigaLinePartNew = .NewRow
                    End If


                    RigaLinePartNew.Item("IDLineaPart") = mArea.Numero * 100 + j
                    RigaLinePartNew.Item("linea") = mArea.Numero
                    RigaLinePartNew.Item("Partizione") = j
                    RigaLinePartNew.Item("Tipo") = GetLocaleString(IDLingua, "str" & CStr(1838))
                    RigaLinePartNew.Item("Descrizione") = "A" & VB6.Format(mArea.Numero, "0") & " - " & Trim(mArea.Nome)
                    ' Detached means the row came from NewRow and is not yet in the table; a found
                    ' row is already attached. UpdateData runs once per written row.
                    If RigaLinePartNew.RowState = DataRowState.Detached Then .Rows.Add(RigaLinePartNew)
                    modADOReport.rkLineePartizioni.UpdateData()
                End If

            Next j

        End With

    End Sub

    ''' <summary>
    ''' Detaches from this area every panel item bound to it: partitions, users, keypads, inserters,
    ''' outputs, audio modules, channels and connections, each through its own release method.
    ''' Without a parent it returns at once. The area's own fields are left unchanged.
    ''' </summary>
    Public Sub SvuotaArea()
        Dim NumOut As Byte
        Dim ID As Short
        Dim ProgC As CMicrofono
        Dim CanC As CCanale
        Dim ConnC As CConnessione
        Dim TastiC As CInseritore
        Dim KeyC As CTastiera = Nothing
        Dim PartC As CPartizione
        Dim OutC As CUscita
        Dim UtenteC As CUtente

        If mParent Is Nothing Then Exit Sub

        For Each PartC In mParent.Partizioni
            If PartC.Area = mArea.Numero Then Call PartC.SganciaAreaComune()
        Next PartC

        ' Users 1 to NMAX_UTENTI are keyed XU plus two digits (XU01). The next eight are keyed XM
        ' plus one digit, so ID NMAX_UTENTI + 2 looks up XM2.
        For ID = 1 To NMAX_UTENTI + 8
            If ID <= NMAX_UTENTI Then
                UtenteC = CType(mParent.Utenti("XU" & VB6.Format(ID, "00")), CUtente)
            Else
                UtenteC = CType(mParent.Utenti("XM" & VB6.Format(ID - NMAX_UTENTI, "0")), CUtente)

            End If
            If UtenteC IsNot Nothing Then
                If UtenteC.Area = mArea.Numero Then Call UtenteC.SganciaAreaComune()
            End If

        Next ID


        For ID = 0 To NMAX_TASTIERE - 1
            KeyC = CType(mParent.Tastiere("T" & VB6.Format(ID, "00")), CTastiera)
            If KeyC IsNot Nothing Then
                ' Keypads hold a bit mask with bit Numero - 1 for this area: area 3 tests 4 and
                ' area 8 tests &H80, 128. The call gets the zero-based index, 2 for area 3.
                If mArea.Numero = 8 Then
                    NumOut = &H80
                Else
                    NumOut = 2 ^ (mArea.Numero - 1)
                End If
                If (KeyC.AreeTastiera And NumOut) = NumOut Then Call KeyC.SgianciaAreaComune(mArea.Numero - 1)
            End If
        Next ID

        For ID = 0 To NMAX_INSERITORI - 1
            TastiC = CType(mParent.Inseritori("C" & VB6.Format(ID, "00")), CInseritore)
            If TastiC IsNot Nothing Then
                ' Inserters use the same mask on their Area field, which here is a bit set rather
                ' than a single area number.
                If mArea.Numero = 8 Then
                    NumOut = &H80
                Else
                    NumOut = 2 ^ (mArea.Numero - 1)
                End If
                If (TastiC.Area And NumOut) = NumOut Then Call TastiC.SgianciaAreaComune(mArea.Numero - 1)
            End If
        Next ID


        ' Outputs, audio modules, channels and connections hold a plain area number, so they match
        ' by equality, not by bit.
        For Each OutC In mParent.Uscite

            If OutC.Area = mArea.Numero Then
                Call OutC.SganciaAreaComune()
            End If

        Next OutC

        For Each ProgC In mParent.ModuliAudio
            If ProgC.Area = mArea.Numero Then
                Call ProgC.SganciaAreaComune()
            End If
        Next ProgC

        For Each CanC In mParent.Canali
            If CanC.Area = mArea.Numero Then
                Call CanC.SganciaAreaComune()
            End If
        Next CanC

        For Each ConnC In mParent.Connessioni
            If ConnC.Area = mArea.Numero Then
                Call ConnC.SganciaAreaComune()
            End If
        Next ConnC

    End Sub

    ''' <summary>
    ''' Loads into mArea in place through the structure's own method, with its partial-load and
    ''' False-on-failure behavior. No setter runs, so nothing is marked for sending.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean

        LoadFromXml = mArea.LoadFromXml(root)

    End Function

    ''' <summary>
    ''' Shared, so it works without an instance; it only forwards to the structure's test on the
    ''' AREA element name.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean

        IsValidNode = rkAreaVO.IsValidNode(root)

    End Function


End Class
