' Holds the configuration of one line (Linea) for its parent CCentrale and moves it between four
' forms: a fixed 215-byte binary record, XML nodes, localized INI sections and report DataTables.
' All live data sits in one rkLineaVO value (mLinea); rkLinea is only the on-disk layout, built in
' Salva and unpacked in Carica. When a property setter sees a changed value, it flags the line or
' related parent objects for resending and clears CRC slots through the parent. The load paths
' (Carica, LoadFromXml, Importa) write mLinea directly and trigger none of that. strSezione, the
' INI section name, is set only when Numero is read or written, so that must happen before Esporta
' or Importa. Defaults, CRC slots and report columns differ between the CE64 and DEFENDER
' families.
#Region " Imports "

Imports System.IO
Imports System.Xml
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

#End Region

''' <summary>
''' Each instance owns one mLinea value and a reference to its CCentrale. The parent's
''' ModelloCentrale picks family-specific defaults, CRC slots and report columns. Its collections
''' (Aree, Partizioni, ModuliInput, Utenti, Uscite, Linee) are where change flags are raised and
''' where names are looked up.
''' </summary>
Friend Class CLinea


#Region " rkLinea (struct for 215 byte sequential file) "

    ''' <summary>
    ''' Sequential layout with pack 1 leaves no padding, so the fields add up to exactly 215 bytes:
    ''' the named fields reach 130 bytes, counting Partizione as an 8-byte VB.NET Long and each flag
    ''' as 2 bytes, and Void's 85 bytes fill the rest. Class_Initialize_Renamed checks this size at
    ''' run time. Adding, removing or resizing a field changes the on-disk record and has to be
    ''' offset in Void.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, pack:=1)> _
    Private Structure rkLinea
        ''' <summary>
        ''' VBFixedArray gives the upper bound and MarshalAs gives the element count: 0 here means
        ''' one byte, 24 means 25 bytes and 49 means 50. The two must stay in step so that the VB
        ''' file functions and the marshaller see the same sizes.
        ''' </summary>
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=1)> Dim IDChar() As Byte
        Dim ModuloIngressi As Short
        Dim Ingresso As Short
        Dim Numero As Short
        <VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=25)> Dim Nome() As Byte
        <VBFixedArray(49), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=50)> Dim Descrizione() As Byte
        ''' <summary>
        ''' Used as a bit mask of partitions: bit i stands for partition i + 1, as both the
        ''' Partizione setter and CreaDBReport read it.
        ''' </summary>
        Dim Partizione As Long
        Dim Area As Short
        ''' <summary>
        ''' Definita, Assegnata, InTest, Esclusa, ToBeSend and NomeModificato are Booleans in
        ''' rkLineaVO but take two bytes each here. They are converted by BooleanToUInt16 on save
        ''' and by UInt16ToBoolean on load.
        ''' </summary>
        Dim Definita As Short
        Dim Assegnata As Short
        Dim TipoRFL As Short
        Dim Tipo As Byte
        Dim TIngresso As Byte
        Dim Sensibilità As Short
        Dim MaxDurataViolazione As Byte
        Dim MaxDurataSupervisione As Byte
        Dim Opzioni As Byte
        Dim OptChiave As Byte
        Dim OptSens As Byte
        Dim Impulsi As Short
        Dim TempoIntegrazione As Short
        Dim InAndCon As Byte
        Dim TUscita As Byte
        Dim TRitardo As Byte
        Dim UtenteChiave As Byte
        Dim UtenteCMD As Byte
        Dim InTest As Short
        Dim Esclusa As Short
        Dim ToBeSend As Short
        Dim TAllarme As Short
        Dim MaxAllLinea As Byte
        Dim UscitaChiave As Byte
        Dim ImpulsiConferma As Byte
        Dim TempoConferma As Byte
        Dim NomeModificato As Short
        ''' <summary>
        ''' Filler that brings the record to 215 bytes; init never assigns it.
        ''' </summary>
        <VBFixedArray(84), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, sizeconst:=85)> Dim Void() As Byte

        ''' <summary>
        ''' Packs the persistence value into this record for Salva. The three strings go through
        ''' StringToBytesArray into the fixed byte arrays, and the six Boolean flags go through
        ''' BooleanToUInt16. Every other field is copied as is.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkLineaVO)

            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            ModuloIngressi = valueObject.ModuloIngressi
            Ingresso = valueObject.Ingresso
            Numero = valueObject.Numero
            Partizione = valueObject.Partizione
            Area = valueObject.Area
            TipoRFL = valueObject.TipoRFL
            Tipo = valueObject.Tipo
            TIngresso = valueObject.TIngresso
            Sensibilità = valueObject.Sensibilità
            MaxDurataViolazione = valueObject.MaxDurataViolazione
            MaxDurataSupervisione = valueObject.MaxDurataSupervisione
            Opzioni = valueObject.Opzioni
            OptChiave = valueObject.OptChiave
            OptSens = valueObject.OptSens
            Impulsi = valueObject.Impulsi
            TempoIntegrazione = valueObject.TempoIntegrazione
            InAndCon = valueObject.InAndCon
            TUscita = valueObject.TUscita
            TRitardo = valueObject.TRitardo
            UtenteChiave = valueObject.UtenteChiave
            UtenteCMD = valueObject.UtenteCMD
            TAllarme = valueObject.TAllarme
            MaxAllLinea = valueObject.MaxAllLinea
            UscitaChiave = valueObject.UscitaChiave
            ImpulsiConferma = valueObject.ImpulsiConferma
            TempoConferma = valueObject.TempoConferma
            Definita = BooleanToUInt16(valueObject.Definita)
            Assegnata = BooleanToUInt16(valueObject.Assegnata)
            InTest = BooleanToUInt16(valueObject.InTest)
            Esclusa = BooleanToUInt16(valueObject.Esclusa)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
            NomeModificato = BooleanToUInt16(valueObject.NomeModificato)

        End Sub

    End Structure

#End Region

#Region " rkLineaVO (struct for XML persistence) "
    ''' <summary>
    ''' Working form of a line, used for everything except the binary file: properties, XML, INI
    ''' export and import, and reports all read or write this form. Strings are ordinary .NET
    ''' strings here and flags are Booleans.
    ''' </summary>
    Private Structure rkLineaVO

        ''' <summary>
        ''' Stored as text here but as a single byte in the record; the constructor sets it to "L".
        ''' </summary>
        Public IDChar As String
        Public ModuloIngressi As Short
        Public Ingresso As Short
        Public Numero As Short
        Public Nome As String
        Public Descrizione As String
        Public Partizione As Long
        Public Area As Short
        Public Definita As Boolean
        Public Assegnata As Boolean
        Public TipoRFL As Short
        Public Tipo As Byte
        Public TIngresso As Byte
        Public Sensibilità As Short
        Public MaxDurataViolazione As Byte
        Public MaxDurataSupervisione As Byte
        Public Opzioni As Byte
        Public OptChiave As Byte
        Public OptSens As Byte
        Public Impulsi As Short
        Public TempoIntegrazione As Short
        Public InAndCon As Byte
        Public TUscita As Byte
        Public TRitardo As Byte
        Public UtenteChiave As Byte
        Public UtenteCMD As Byte
        Public InTest As Boolean
        Public Esclusa As Boolean
        Public ToBeSend As Boolean
        Public NomeModificato As Boolean

        ' Campi 12MAX
        Public TAllarme As Short
        Public MaxAllLinea As Byte
        Public UscitaChiave As Byte
        Public ImpulsiConferma As Byte
        Public TempoConferma As Byte


        ''' <summary>
        ''' Reverse of rkLinea.init, used by Carica: byte arrays become strings through
        ''' BytesArrayToString, and the 16-bit flags become Booleans through UInt16ToBoolean. Every
        ''' field is overwritten, ToBeSend included, so a loaded line starts with the send flag
        ''' stored in the file.
        ''' </summary>
        Public Sub init(ByVal record As rkLinea)

            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            ModuloIngressi = record.ModuloIngressi
            Ingresso = record.Ingresso
            Numero = record.Numero
            Partizione = record.Partizione
            Area = record.Area
            TipoRFL = record.TipoRFL
            Tipo = record.Tipo
            TIngresso = record.TIngresso
            Sensibilità = record.Sensibilità
            MaxDurataViolazione = record.MaxDurataViolazione
            MaxDurataSupervisione = record.MaxDurataSupervisione
            Opzioni = record.Opzioni
            OptChiave = record.OptChiave
            OptSens = record.OptSens
            Impulsi = record.Impulsi
            TempoIntegrazione = record.TempoIntegrazione
            InAndCon = record.InAndCon
            TUscita = record.TUscita
            TRitardo = record.TRitardo
            UtenteChiave = record.UtenteChiave
            UtenteCMD = record.UtenteCMD
            TAllarme = record.TAllarme
            MaxAllLinea = record.MaxAllLinea
            UscitaChiave = record.UscitaChiave
            ImpulsiConferma = record.ImpulsiConferma
            TempoConferma = record.TempoConferma
            Definita = UInt16ToBoolean(record.Definita)
            Assegnata = UInt16ToBoolean(record.Assegnata)
            InTest = UInt16ToBoolean(record.InTest)
            Esclusa = UInt16ToBoolean(record.Esclusa)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
            NomeModificato = UInt16ToBoolean(record.NomeModificato)

        End Sub

        ''' <summary>
        ''' Appends one LINEA element to xarea, with one child element per field. Child nodes are
        ''' created through OwnerDocument, so xarea must be a node inside a document; an XmlDocument
        ''' passed as xarea has no OwnerDocument. A Nothing xarea writes nothing and raises no
        ''' error.
        ''' </summary>
        Public Sub SaveXml(ByVal xarea As XmlNode)

            If xarea Is Nothing Then
                Return
            End If

            Dim xDeserialization As XmlNode
            Dim xchild As XmlNode

            ' The LINEA element is attached before its children are built, so an exception part
            ' way through leaves a LINEA node in xarea with only some of its children.
            xDeserialization = xarea.OwnerDocument.CreateNode(XmlNodeType.Element, "LINEA", "")
            xarea.AppendChild(xDeserialization)

            ' Values are written with ToString and read back by name in LoadFromXml, so element
            ' order here does not matter. Each element name must match its Case label there
            ' exactly, including the accented Sensibilità.
            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "IDChar", "")
            xchild.InnerText = IDChar.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Nome", "")
            xchild.InnerText = Nome.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Descrizione", "")
            xchild.InnerText = Descrizione.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "ModuloIngressi", "")
            xchild.InnerText = ModuloIngressi.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Ingresso", "")
            xchild.InnerText = Ingresso.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Numero", "")
            xchild.InnerText = Numero.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Partizione", "")
            xchild.InnerText = Partizione.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Area", "")
            xchild.InnerText = Area.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "TipoRFL", "")
            xchild.InnerText = TipoRFL.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Tipo", "")
            xchild.InnerText = Tipo.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "MaxAllLinea", "")
            xchild.InnerText = MaxAllLinea.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "TIngresso", "")
            xchild.InnerText = TIngresso.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Sensibilità", "")
            xchild.InnerText = Sensibilità.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "MaxDurataViolazione", "")
            xchild.InnerText = MaxDurataViolazione.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "MaxDurataSupervisione", "")
            xchild.InnerText = MaxDurataSupervisione.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Opzioni", "")
            xchild.InnerText = Opzioni.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "OptChiave", "")
            xchild.InnerText = OptChiave.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "OptSens", "")
            xchild.InnerText = OptSens.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Impulsi", "")
            xchild.InnerText = Impulsi.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "TempoIntegrazione", "")
            xchild.InnerText = TempoIntegrazione.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "InAndCon", "")
            xchild.InnerText = InAndCon.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "TUscita", "")
            xchild.InnerText = TUscita.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "TRitardo", "")
            xchild.InnerText = TRitardo.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "UtenteChiave", "")
            xchild.InnerText = UtenteChiave.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "UtenteCMD", "")
            xchild.InnerText = UtenteCMD.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "TAllarme", "")
            xchild.InnerText = TAllarme.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "UscitaChiave", "")
            xchild.InnerText = UscitaChiave.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "ImpulsiConferma", "")
            xchild.InnerText = ImpulsiConferma.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "TempoConferma", "")
            xchild.InnerText = TempoConferma.ToString
            xDeserialization.AppendChild(xchild)

            ' Boolean.ToString yields "True" or "False", which Convert.ToBoolean in LoadFromXml
            ' parses back. ToBeSend and NomeModificato get no element, so a load from XML leaves
            ' them as they were.
            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Definita", "")
            xchild.InnerText = Definita.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Assegnata", "")
            xchild.InnerText = Assegnata.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "InTest", "")
            xchild.InnerText = InTest.ToString
            xDeserialization.AppendChild(xchild)

            xchild = xDeserialization.OwnerDocument.CreateNode(XmlNodeType.Element, "Esclusa", "")
            xchild.InnerText = Esclusa.ToString
            xDeserialization.AppendChild(xchild)

        End Sub

        ''' <summary>
        ''' Recognises the element SaveXml writes. The name test is case-sensitive, so "linea" is
        ''' rejected.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean

            If node.Name = "LINEA" Then
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Fills the fields from the children of a LINEA element, matching each child by name.
        ''' Unknown names are skipped and a missing element leaves its field unchanged. Numbers are
        ''' converted to Int32 or Int64 and narrowed into Short fields, so text such as "40000" or
        ''' "abc" for a Short raises an exception. Any exception ends the loop and returns False.
        ''' Fields whose elements came earlier in the node have already been changed by then.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
            Dim commandName As String = String.Empty
            Dim retVal As Boolean = False
            Dim xchild As XmlNode

            Try
                ' ChildNodes also yields text and comment nodes; their names match no Case, so
                ' they have no effect.
                For Each xchild In root.ChildNodes
                    commandName = xchild.Name

                    Select Case xchild.Name

                        Case "IDChar"
                            IDChar = xchild.InnerText
                        Case "Nome"
                            Nome = xchild.InnerText
                        Case "Descrizione"
                            Descrizione = xchild.InnerText
                        Case "ModuloIngressi"
                            ModuloIngressi = Convert.ToInt32(xchild.InnerText)
                        Case "Ingresso"
                            Ingresso = Convert.ToInt32(xchild.InnerText)
                        Case "Numero"
                            Numero = Convert.ToInt32(xchild.InnerText)
                        Case "Partizione"
                            Partizione = Convert.ToInt64(xchild.InnerText)
                        Case "Area"
                            Area = Convert.ToInt32(xchild.InnerText)
                        Case "TipoRFL"
                            TipoRFL = Convert.ToInt32(xchild.InnerText)
                        Case "Tipo"
                            Tipo = Convert.ToByte(xchild.InnerText)
                        Case "MaxAllLinea"
                            MaxAllLinea = Convert.ToByte(xchild.InnerText)
                        Case "TIngresso"
                            TIngresso = Convert.ToByte(xchild.InnerText)
                        Case "Sensibilità"
                            Sensibilità = Convert.ToInt32(xchild.InnerText)
                        Case "MaxDurataViolazione"
                            MaxDurataViolazione = Convert.ToByte(xchild.InnerText)
                        Case "MaxDurataSupervisione"
                            MaxDurataSupervisione = Convert.ToByte(xchild.InnerText)
                        Case "Opzioni"
                            Opzioni = Convert.ToByte(xchild.InnerText)
                        Case "OptChiave"
                            OptChiave = Convert.ToByte(xchild.InnerText)
                        Case "OptSens"
                            OptSens = Convert.ToByte(xchild.InnerText)
                        Case "Impulsi"
                            Impulsi = Convert.ToInt32(xchild.InnerText)
                        Case "TempoIntegrazione"
                            TempoIntegrazione = Convert.ToInt32(xchild.InnerText)
                        Case "InAndCon"
                            InAndCon = Convert.ToByte(xchild.InnerText)
                        Case "TUscita"
                            TUscita = Convert.ToByte(xchild.InnerText)
                        Case "TRitardo"
                            TRitardo = Convert.ToByte(xchild.InnerText)
                        Case "UtenteChiave"
                            UtenteChiave = Convert.ToByte(xchild.InnerText)
                        Case "UtenteCMD"
                            UtenteCMD = Convert.ToByte(xchild.InnerText)

                        Case "TAllarme"
                            TAllarme = Convert.ToInt32(xchild.InnerText)
                        Case "UscitaChiave"
                            UscitaChiave = Convert.ToByte(xchild.InnerText)
                        Case "ImpulsiConferma"
                            ImpulsiConferma = Convert.ToByte(xchild.InnerText)
                        Case "TempoConferma"
                            TempoConferma = Convert.ToByte(xchild.InnerText)

                        Case "Definita"
                            Definita = Convert.ToBoolean(xchild.InnerText)
                        Case "Assegnata"
                            Assegnata = Convert.ToBoolean(xchild.InnerText)
                        Case "InTest"
                            InTest = Convert.ToBoolean(xchild.InnerText)
                        Case "Esclusa"
                            Esclusa = Convert.ToBoolean(xchild.InnerText)

                    End Select
                Next

                ' Reached only when every child converted, so True means the whole node was
                ' applied.
                retVal = True
            Catch ex As Exception
                commandName = ex.Message
            End Try

            Return retVal

        End Function

    End Structure
#End Region

    ''' <summary>
    ''' Owning panel, fixed at construction. The constructor already reads ModelloCentrale from it,
    ''' so a Nothing parent fails there.
    ''' </summary>
    Private mParent As CCentrale
    Private xmlParentNode As XmlNode
    ''' <summary>
    ''' INI section name used by Esporta and Importa. It is rebuilt from the localized line label
    ''' and Numero whenever the Numero property is read or written: Numero 7 gives the str1053 text,
    ''' a space and "7", with no padding. It stays Nothing until then.
    ''' </summary>
    Private strSezione As String
    ''' <summary>
    ''' All of the line's state; the properties below wrap its fields. Being a structure field, it
    ''' is changed in place by calls such as mLinea.LoadFromXml and mLinea.init.
    ''' </summary>
    Private mLinea As rkLineaVO

    Property XNode() As XmlNode
        Get
            Return xmlParentNode
        End Get

        Set(ByVal value As XmlNode)
            xmlParentNode = value
        End Set
    End Property

    ReadOnly Property IDChar() As String
        Get
            Return mLinea.IDChar
        End Get
    End Property

    Property Descrizione() As String
        Get
            ' Reads trim surrounding spaces. Writes store the text unchanged and, unlike most
            ' setters, neither flag the line nor clear a CRC slot.
            Return Trim(mLinea.Descrizione)
        End Get
        Set(ByVal Value As String)
            mLinea.Descrizione = Value
        End Set
    End Property

    Property Nome() As String
        Get
            Return Trim(mLinea.Nome)
        End Get
        Set(ByVal Value As String)

            ' A rename counts only if the trimmed old and new names differ under StrComp, so
            ' changing "Door " to "Door" flags nothing. A real change made while the parent allows
            ' editing marks the parent's first ToBeSent_Nomi entry and clears the family's names
            ' CRC slot. The line's own ToBeSend and NomeModificato are left untouched.
            If StrComp(Trim(mLinea.Nome), Trim(Value)) <> 0 Then
                If Not mparent Is Nothing Then
                    If mparent.EditEnabled Then
                        mParent.ToBeSent_Nomi(0) = True

                        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Pelromex.Utils.PanelFamily.CE64
                                ' These are the names-group CRC slots: 5 * 11 = 55 on
                                ' PanelFamily.CE64 and 5 * 9 + 2 = 47 on PanelFamily.DEFENDER.
                                mParent.AzzeraCRC(5 * 11)
                            Case Pelromex.Utils.PanelFamily.DEFENDER
                                mParent.AzzeraCRC(5 * 9 + 2)
                        End Select

                    End If
                End If
            End If

            ' Stored untrimmed, even though the comparison above ignored surrounding spaces.
            mLinea.Nome = Value

        End Set
    End Property

    Property NomeModificato() As Boolean
        Get
            ' Plain flag with no side effects; the Nome setter does not change it.
            Return mLinea.NomeModificato
        End Get
        Set(ByVal Value As Boolean)
            mLinea.NomeModificato = Value
        End Set
    End Property

    ''' <summary>
    ''' Clears the CRC slot of the lines group for the parent's family, but only while the parent
    ''' allows editing; for families other than CE64 and DEFENDER it clears nothing. Most setters
    ''' call it when a line field changes; ModuloIngressi calls it on every write.
    ''' </summary>
    Private Sub AzzeraCRCLinea()
        If Not mparent Is Nothing Then
            If mparent.EditEnabled Then
                ' Azzero I valore CRC relativo al gruppo di file
                ' "Configurazione Linee"

                Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                    Case Pelromex.Utils.PanelFamily.CE64
                        mParent.AzzeraCRC(17)  'Linee
                    Case Pelromex.Utils.PanelFamily.DEFENDER
                        mParent.AzzeraCRC(7) 'Lee
                End Select
            End If
        End If
    End Sub

    Property Numero() As Short
        Get
            Numero = mLinea.Numero

            ' Reading Numero also rebuilds strSezione, which is how Esporta and Importa get their
            ' section name. Dropping this side effect would leave them without a section unless
            ' strSezione were set elsewhere.
            strSezione = GetLocaleString(IDLingua, "str" & 1053) & " " & mLinea.Numero
        End Get
        Set(ByVal Value As Short)
            ' Only a real change flags the line and clears the lines CRC. Writing the same number
            ' still refreshes strSezione.
            If mLinea.Numero <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str" & 1053) & " " & mLinea.Numero
        End Set
    End Property

    Property Definita() As Boolean
        Get
            Return mLinea.Definita
        End Get
        Set(ByVal Value As Boolean)
            mLinea.Definita = Value
            ' Definita is stored first. Turning it off also forces Assegnata to False by writing
            ' the field directly, so the Assegnata setter's side effects (line and state flags,
            ' area resend) do not run. Turning it on clears no CRC slot.
            If Value = False Then
                mLinea.Assegnata = False
                Call AzzeraCRCLinea()
            End If
        End Set
    End Property

    Property Partizione() As Long
        Get
            Return mLinea.Partizione
        End Get
        Set(ByVal Value As Long)
            Dim i As Byte
            Dim tmpPartizione As CPartizione

            ' Beyond storing, only a changed mask has any effect. With editing enabled, the lines
            ' and partitions CRC slots are cleared, and on CE64 so is the slot of the line's
            ' current area.
            If mLinea.Partizione <> Value Then
                If Not mparent Is Nothing Then
                    If mparent.EditEnabled Then
                        ' Azzero i valori CRC relativi alle linee, partizioni, aree collegate

                        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Pelromex.Utils.PanelFamily.CE64
                                mParent.AzzeraCRC(17)  'Linee
                                mParent.AzzeraCRC(23)  'Partizioni
                                If mLinea.Area > 0 Then
                                    ' On PanelFamily.CE64 an area's CRC slot is Area * 2 - 1, so
                                    ' area 3 clears slot 5.
                                    mParent.AzzeraCRC(mLinea.Area * 2 - 1)
                                End If
                            Case Pelromex.Utils.PanelFamily.DEFENDER
                                mParent.AzzeraCRC(7) 'Lee
                                mParent.AzzeraCRC(5) 'Lpa
                                mParent.AzzeraCRC(3)  'Area

                        End Select

                        ' Marks for resending every partition whose bit is set in either the old
                        ' or the new mask. Example: old mask 5 (partitions 1 and 3) and new mask 6
                        ' (partitions 2 and 3) flag P01, P02 and P03. A lookup that returns
                        ' Nothing is skipped, and bits at or above NMAX_PARTIZIONI are not
                        ' examined.
                        For i = 0 To NMAX_PARTIZIONI - 1
                            If ((Value <> 0) And (Value And Math.Pow(2, i))) Or (mLinea.Partizione And Math.Pow(2, i)) Then
                                tmpPartizione = mParent.Partizioni("P" & VB6.Format(i + 1, "00"))
                                If Not tmpPartizione Is Nothing Then
                                    tmpPartizione.ToBeSend = True
                                End If
                                tmpPartizione = Nothing
                            End If
                        Next i
                    End If
                End If

            End If
            ' The new mask is stored even when there is no parent or editing is off; in that case
            ' nothing is flagged.
            mLinea.Partizione = Value
        End Set
    End Property

    Property Area() As Short
        Get
            Return mLinea.Area
        End Get
        Set(ByVal Value As Short)
            Dim tmpArea As CArea

            If (mLinea.Area <> Value) Then
                If Not mparent Is Nothing Then
                    If mparent.EditEnabled Then
                        ' Azzero il valore CRC relativo all'area collegata

                        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Pelromex.Utils.PanelFamily.CE64
                                ' On PanelFamily.CE64 both the old and the new area's CRC slot
                                ' (Area * 2 - 1) are cleared. Area 0 means no area and has no
                                ' slot.
                                If Value > 0 Then
                                    mParent.AzzeraCRC(Value * 2 - 1)
                                End If
                                If mLinea.Area > 0 Then
                                    mParent.AzzeraCRC(mLinea.Area * 2 - 1)
                                End If
                            Case Pelromex.Utils.PanelFamily.DEFENDER
                                mParent.AzzeraCRC(3)  'Area
                        End Select
                    End If

                    ' Setto la vecchia area in ToBeSend in modo da poterla rispedire
                    If (mLinea.Area <> 0) And Not mparent Is Nothing Then
                        ' Whenever the area changes and a parent exists, both the old and the new
                        ' area (keys A01, A02 …) are flagged for resending, even when editing is
                        ' off. Area 0 is skipped on either side. Moving from area 2 to area 5
                        ' flags A02 and A05.
                        tmpArea = mParent.Aree("A" & VB6.Format(mLinea.Area, "00"))
                        tmpArea.ToBeSend = True
                    End If

                    ' Setto la nuova area in ToBeSend in modo da poterla rispedire
                    If (Value <> 0) And Not mparent Is Nothing Then
                        tmpArea = mParent.Aree("A" & VB6.Format(Value, "00"))
                        tmpArea.ToBeSend = True
                    End If
                End If
            End If
            ' Stored last, so the branches above can still read the old area from mLinea.Area.
            mLinea.Area = Value
        End Set
    End Property

    Property ModuloIngressi() As Short
        Get
            Return mLinea.ModuloIngressi
        End Get
        Set(ByVal Value As Short)
            Dim strTmp As String
            Dim tmpModulo As CModuloInOut

            ' With editing enabled and a real change, both the new and the old input module (keys
            ' I01, I02 …) are flagged for resending if the parent's ModuliInput holds them. Moving
            ' from module 1 to module 3 flags I03 and I01. The line's own ToBeSend is not set.
            strTmp = "I" & VB6.Format(Value, "00")

            If Not mparent Is Nothing Then
                If mparent.EditEnabled Then
                    If mParent.ModuliInput.Contains(strTmp) Then
                        tmpModulo = mParent.ModuliInput.Item(strTmp)
                        If (Not tmpModulo Is Nothing) _
                        And (mLinea.ModuloIngressi <> Value) Then
                            tmpModulo.ToBeSend = True
                        End If
                    End If

                    strTmp = "I" & VB6.Format(mLinea.ModuloIngressi, "00")

                    If mParent.ModuliInput.Contains(strTmp) Then
                        tmpModulo = mParent.ModuliInput.Item(strTmp)
                        If (Not tmpModulo Is Nothing) _
                        And (mLinea.ModuloIngressi <> Value) Then
                            tmpModulo.ToBeSend = True
                        End If
                    End If
                End If
            End If

            ' Unlike the other setters, this clears the lines CRC on every write, changed or not,
            ' still subject to AzzeraCRCLinea's parent and edit checks.
            Call AzzeraCRCLinea()

            mLinea.ModuloIngressi = Value
        End Set
    End Property

    Property Ingresso() As Short
        Get
            Return mLinea.Ingresso
        End Get
        Set(ByVal Value As Short)
            ' Together with ModuloIngressi this locates the line on the input tree, where
            ' AggiungiNodo builds the key from ModuloIngressi × 100 + Ingresso.
            If mLinea.Ingresso <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.Ingresso = Value
        End Set
    End Property

    Property Assegnata() As Boolean
        Get
            Return mLinea.Assegnata
        End Get
        Set(ByVal Value As Boolean)
            ' A change flags the line, the parent's line-state send flag and, if the line has an
            ' area, that area (key Axx) for resending. The lines CRC is then cleared through
            ' AzzeraCRCLinea, which applies its own parent and edit checks.
            If mLinea.Assegnata <> Value Then
                mLinea.ToBeSend = True
                If Not mparent Is Nothing Then
                    mParent.ToBeSent_StatoLinee = True
                    ' Setto l'area in ToBeSend in modo da poterla rispedire
                    If mLinea.Area Then
                        Dim tmpArea As CArea
                        ' The Short area is used as the condition above: any non-zero area counts,
                        ' so area 0 skips this lookup.
                        tmpArea = mParent.Aree("A" & VB6.Format(mLinea.Area, "00"))
                        tmpArea.ToBeSend = True
                    End If
                End If
                ' Mi serve per i controlli in enableFields
                Call AzzeraCRCLinea()
            End If

            mLinea.Assegnata = Value
        End Set
    End Property

    Property TipoRFL() As Short
        Get
            Return mLinea.TipoRFL
        End Get
        Set(ByVal Value As Short)
            ' Like most scalar setters below, a change sets the line's ToBeSend and clears the
            ' lines CRC slot, and the value is stored either way. TipoRFL also picks the tree
            ' image (TipoRFL + 4) in AggiungiNodo. When it is 4, the sensitivity columns of a
            ' DEFENDER report are blanked.
            If mLinea.TipoRFL <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.TipoRFL = Value
        End Set
    End Property

    Property Tipo() As Byte
        Get
            Return mLinea.Tipo
        End Get
        Set(ByVal Value As Byte)
            ' Tipo 8 is the value for which CreaDBReport fills the OptChiave and UtenteChiave
            ' columns; on DEFENDER it also fills UscitaChiave and UtenteCMD.
            If mLinea.Tipo <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.Tipo = Value
        End Set
    End Property

    Property TIngresso() As Byte
        Get
            Return mLinea.TIngresso
        End Get
        Set(ByVal Value As Byte)
            ' Defaults to 30 on CE64 and 20 on DEFENDER; Esporta writes it padded to five digits.
            If mLinea.TIngresso <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.TIngresso = Value
        End Set
    End Property

    Property Sensibilità() As Short
        Get
            Return mLinea.Sensibilità
        End Get
        Set(ByVal Value As Short)
            ' Defaults to 40 on CE64 and 10 on DEFENDER. The accented name is also the XML element
            ' and the report column name, so they must change together.
            If mLinea.Sensibilità <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.Sensibilità = Value
        End Set
    End Property

    Property MaxDurataViolazione() As Byte
        Get
            Return mLinea.MaxDurataViolazione
        End Get
        Set(ByVal Value As Byte)
            ' On DEFENDER the report's MaxDurataViolazione column carries TAllarme instead, so
            ' this value reaches reports only on CE64.
            If mLinea.MaxDurataViolazione <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.MaxDurataViolazione = Value
        End Set
    End Property

    Property MaxDurataSupervisione() As Byte
        Get
            Return mLinea.MaxDurataSupervisione
        End Get
        Set(ByVal Value As Byte)
            ' On DEFENDER the report's MaxDurataSupervisione column carries ImpulsiConferma
            ' instead.
            If mLinea.MaxDurataSupervisione <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.MaxDurataSupervisione = Value
        End Set
    End Property

    Property Opzioni() As Byte
        Get
            Return mLinea.Opzioni
        End Get
        Set(ByVal Value As Byte)
            ' Bit mask read by CreaDBReport: &H2, &H4 and &H8 on both families, &H1 and &H10 only
            ' on CE64, and &H20 only on DEFENDER. Esporta writes it as an eight-digit decimal, so
            ' 5 becomes 00000005.
            If mLinea.Opzioni <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.Opzioni = Value
        End Set
    End Property

    Property OptChiave() As Byte
        Get
            Return mLinea.OptChiave
        End Get
        Set(ByVal Value As Byte)
            ' CE64 reports read OptChiave as a single value from 0 to 7; DEFENDER reports treat it
            ' as a bit mask over bits 0 to 7.
            If mLinea.OptChiave <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.OptChiave = Value
        End Set
    End Property

    Property OptSens() As Byte
        Get
            Return mLinea.OptSens
        End Get
        Set(ByVal Value As Byte)
            If mLinea.OptSens <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            ' A new sensitivity option resets Impulsi by writing the field rather than the Impulsi
            ' property: 0 gives 0 pulses, 1 gives 5, and 2 gives 8 on CE64 and 5 on DEFENDER. Any
            ' other value shows a message box and is replaced by 1 before storing, while Impulsi
            ' keeps its old value.
            If Value <> mLinea.OptSens Then
                Select Case Value
                    Case 0
                        mLinea.Impulsi = 0
                    Case 1
                        mLinea.Impulsi = 5
                    Case 2
                        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case Pelromex.Utils.PanelFamily.CE64
                                mLinea.Impulsi = 8
                            Case Pelromex.Utils.PanelFamily.DEFENDER
                                mLinea.Impulsi = 5
                        End Select
                    Case Else
                        Value = 1
                        MsgBox("ERROR OptSens")
                End Select
            End If
            mLinea.OptSens = Value
        End Set
    End Property

    Property Impulsi() As Short
        Get
            Return mLinea.Impulsi
        End Get
        Set(ByVal Value As Short)
            ' Also written by OptSens, which goes to the field and bypasses this setter.
            If mLinea.Impulsi <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.Impulsi = Value
        End Set
    End Property

    Property TempoIntegrazione() As Short
        Get
            Return mLinea.TempoIntegrazione
        End Get
        Set(ByVal Value As Short)
            ' Defaults to 30 on CE64 and 10 on DEFENDER; Importa falls back to 100 when the key is
            ' missing.
            If mLinea.TempoIntegrazione <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.TempoIntegrazione = Value
        End Set
    End Property

    Property InAndCon() As Byte
        Get
            Return mLinea.InAndCon
        End Get
        Set(ByVal Value As Byte)
            ' Zero means no linked line. Any other value is a line number that CreaDBReport looks
            ' up as Lxx in the parent's Linee, so 12 becomes L12.
            If mLinea.InAndCon <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.InAndCon = Value
        End Set
    End Property

    Property TUscita() As Byte
        Get
            Return mLinea.TUscita
        End Get
        Set(ByVal Value As Byte)
            ' Defaults to 30 on CE64 and 20 on DEFENDER, and 0 for other families.
            If mLinea.TUscita <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.TUscita = Value
        End Set
    End Property

    Property TRitardo() As Byte
        Get
            Return mLinea.TRitardo
        End Get
        Set(ByVal Value As Byte)
            ' Defaults to 30 on CE64 and 20 on DEFENDER; Esporta writes it with no padding.
            If mLinea.TRitardo <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.TRitardo = Value
        End Set
    End Property

    Property UtenteChiave() As Byte
        Get
            Return mLinea.UtenteChiave
        End Get
        Set(ByVal Value As Byte)
            ' Reports read it as a user number: up to NMAX_UTENTI it names user XUnn, and above
            ' that XM followed by the excess.
            If mLinea.UtenteChiave <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.UtenteChiave = Value
        End Set
    End Property

    Property UtenteCMD() As Byte
        Get
            Return mLinea.UtenteCMD
        End Get
        Set(ByVal Value As Byte)
            ' Reports only distinguish zero from non-zero, choosing between two localized strings.
            If mLinea.UtenteCMD <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.UtenteCMD = Value
        End Set
    End Property

    Property InTest() As Boolean
        Get
            Return mLinea.InTest
        End Get
        Set(ByVal Value As Boolean)
            ' A change flags only the parent's line-state send. The line's ToBeSend and the CRC
            ' slots stay as they are, and without a parent the value is simply stored.
            If Not mParent Is Nothing Then
                If mLinea.InTest <> Value Then
                    mParent.ToBeSent_StatoLinee = True
                End If
            End If

            mLinea.InTest = Value
        End Set
    End Property

    Property Esclusa() As Boolean
        Get
            Return mLinea.Esclusa
        End Get
        Set(ByVal Value As Boolean)
            ' Same rule as InTest: state changes go through the parent's ToBeSent_StatoLinee, not
            ' through the line's configuration flag.
            If Not mParent Is Nothing Then
                If mLinea.Esclusa <> Value Then
                    mParent.ToBeSent_StatoLinee = True
                End If
            End If
            mLinea.Esclusa = Value
        End Set
    End Property

    Property ToBeSend() As Boolean
        Get
            Return mLinea.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            ' Direct access to the send flag, with no side effects. The setters above only ever
            ' raise it, so clearing it is up to the caller.
            mLinea.ToBeSend = Value
        End Set
    End Property

    '*****************  IRIS 2.00  ******************

    Property TAllarme() As Short
        Get
            Return mLinea.TAllarme
        End Get
        Set(ByVal Value As Short)
            ' Default 180 on DEFENDER and 0 otherwise. Together with MaxAllLinea, UscitaChiave,
            ' ImpulsiConferma and TempoConferma, it is exported and imported only for DEFENDER.
            If Value <> mLinea.TAllarme Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.TAllarme = Value
        End Set
    End Property

    Property MaxAllLinea() As Byte
        Get
            Return mLinea.MaxAllLinea
        End Get
        Set(ByVal Value As Byte)
            ' Default 0; DEFENDER reports show it in the LineaComune column.
            If Value <> mLinea.MaxAllLinea Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.MaxAllLinea = Value
        End Set
    End Property

    Property UscitaChiave() As Byte
        Get
            Return mLinea.UscitaChiave
        End Get
        Set(ByVal Value As Byte)
            ' An output number. When OptChiave bit 2 or 3 is set, DEFENDER reports name it as Unn
            ' from the parent's Uscite.
            If Value <> mLinea.UscitaChiave Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.UscitaChiave = Value
        End Set
    End Property

    Property ImpulsiConferma() As Byte
        Get
            Return mLinea.ImpulsiConferma
        End Get
        Set(ByVal Value As Byte)
            ' Default 1 on DEFENDER, where reports put it in the MaxDurataSupervisione column.
            If Value <> mLinea.ImpulsiConferma Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.ImpulsiConferma = Value
        End Set
    End Property

    Property TempoConferma() As Byte
        Get
            Return mLinea.TempoConferma
        End Get
        Set(ByVal Value As Byte)
            ' Default 0; DEFENDER reports write it to its own TempoConferma column.
            If mLinea.TempoConferma <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If

            mLinea.TempoConferma = Value
        End Set
    End Property

    '*****************

    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As XmlNode) As Integer
        Dim tmpLinea As rkLinea

        ' Writes the line twice: as a 215-byte record at pos in the already open file FileNr, and
        ' as a LINEA element appended under the xmlParentNode argument. That argument hides the
        ' field of the same name behind XNode, so the XML goes under the node passed in. Returns
        ' the marshalled record size, 215 bytes.
        tmpLinea = New rkLinea()
        ' init runs on the local copy, converting strings and flags into the fixed layout; mLinea
        ' itself is not changed.
        tmpLinea.init(mLinea)
        'writes a record (tmpLinea) to the specified position (pos) in a file (FileNr)
        Microsoft.VisualBasic.FilePut(FileNr, tmpLinea, pos)

        mLinea.SaveXml(xmlParentNode)

        'restituisce la lunghezza del record salvato su file
        Return System.Runtime.InteropServices.Marshal.SizeOf(tmpLinea)
    End Function

    ''' <summary>
    ''' Reads record RkNr from the open file FileNr and replaces mLinea with it, ToBeSend included.
    ''' The fields are written directly, so no setter side effects run: nothing is flagged and no
    ''' CRC slot is cleared. strSezione is not refreshed until Numero is next accessed.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim MyLinea As rkLinea

        MyLinea = New rkLinea()
        Microsoft.VisualBasic.FileGet(FileNr, MyLinea, RkNr)

        mLinea.init(MyLinea)

        'restituisce la lunghezza del record letto da file
        Return Len(MyLinea)
    End Function

    ''' <summary>
    ''' Checks the marshalled record size against 215 and shows a message box on a mismatch, but
    ''' carries on. It then sets the defaults shared by all families and the timing defaults of CE64
    ''' or DEFENDER, chosen from the parent's model; for other families those timing fields stay 0.
    ''' Numero is not set, so strSezione stays Nothing until Numero is accessed.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)

        Dim structSize As Integer

        structSize = System.Runtime.InteropServices.Marshal.SizeOf(New rkLinea())

        mParent = parent

        If structSize <> 215 Then
            MessageBox.Show(Me.ToString + " record size invalid " + structSize.ToString())
        End If

        mLinea.NomeModificato = False

        mLinea.Nome = ""
        mLinea.Descrizione = ""
        mLinea.IDChar = "L"

        mLinea.Area = 0
        mLinea.Assegnata = False

        mLinea.TipoRFL = 1
        mLinea.Tipo = 0

        mLinea.InAndCon = 0
        mLinea.Opzioni = 0
        mLinea.OptSens = 0

        mLinea.ToBeSend = False

        ' Defaults are written to the fields, not through the properties, so construction flags
        ' nothing and clears no CRC slot.
        Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
            Case Pelromex.Utils.PanelFamily.CE64
                mLinea.TUscita = 30
                mLinea.TIngresso = 30
                mLinea.Sensibilità = 40
                mLinea.TempoIntegrazione = 30
                mLinea.TRitardo = 30
            Case Pelromex.Utils.PanelFamily.DEFENDER
                ' apro con chiave da 2 sec
                mLinea.TUscita = 20
                ' chiudo con chiave da 2 sec
                mLinea.TIngresso = 20
                mLinea.Sensibilità = 10
                mLinea.TempoIntegrazione = 10

                mLinea.TRitardo = 20
                mLinea.TAllarme = 180
                mLinea.MaxAllLinea = 0
                mLinea.ImpulsiConferma = 1
                mLinea.TempoConferma = 0

                mLinea.Impulsi = 5

        End Select
    End Sub


    Public Sub New(ByRef Parent As CCentrale)
        MyBase.New()
        ' Parent must not be Nothing, because initialisation reads its ModelloCentrale at once.
        Class_Initialize_Renamed(Parent)
    End Sub



    Public Sub AggiungiNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)

        Dim strKey As String
        Dim strTesto As String
        Dim newNodo As TreeNode
        Dim bolInserisci As Boolean

        If Radice Is Nothing Then
            Exit Sub
        End If

        If tvwCorr.Name = "trvwCentrale" Then
            bolInserisci = mLinea.Assegnata

            ' Se il parent è una partizione, creo la chiave dei figli in sua funzione
            'Radice.Name se è partizione valore .Name="Pxx"
            If Strings.Left(Radice.Name, 1) = "P" Then
                strKey = mLinea.IDChar & Right(Radice.Name, 2) & VB6.Format(mLinea.Numero, "00")
            Else
                strKey = mLinea.IDChar & VB6.Format(mLinea.Numero, "00")
            End If

            strTesto = mLinea.IDChar & VB6.Format(mLinea.Numero, "00") & ": " & Trim(mLinea.Nome) & " - " & mLinea.IDChar & VB6.Format(mLinea.Numero, "00")

        Else
            bolInserisci = mLinea.Definita

            strKey = mLinea.IDChar & VB6.Format(mLinea.ModuloIngressi * 100 + mLinea.Ingresso, "0000")

            strTesto = GetLocaleString(IDLingua, "str" & 1159) & " " & VB6.Format(mLinea.Ingresso, "00") & ": " & Trim(mLinea.Nome) & " - " & mLinea.IDChar & VB6.Format(mLinea.Numero, "00")

        End If

        If bolInserisci Then
            newNodo = Radice.Nodes.Add(strKey, strTesto, mLinea.TipoRFL + 4)
        End If

    End Sub

    '****************************************************************************************

    Public Sub EliminaNodo(ByRef tvwCorr As System.Windows.Forms.TreeView, ByRef Radice As System.Windows.Forms.TreeNode)

        Dim bolElimina As Boolean


        ' Here Radice is the line's own node, not its parent, and it is removed rather than
        ' searched. The selection is cleared first if it points at a node with the same name.
        ' Removal uses the same flag test as AggiungiNodo: Assegnata for trvwCentrale, Definita
        ' otherwise.
        If Radice Is Nothing Then
            Exit Sub
        End If

        If Not tvwCorr.SelectedNode Is Nothing Then
            If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
                tvwCorr.SelectedNode = Nothing
            End If
        End If

        If tvwCorr.Name = "trvwCentrale" Then
            bolElimina = mLinea.Assegnata
        Else
            bolElimina = mLinea.Definita
        End If

        If bolElimina Then
            Radice.Remove()
        End If

    End Sub

    '****************************************************************************************

    Public Sub Esporta(ByRef NomeProFile As String)

        ' Per info su protocolli vedere RM0016

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1067), _
            VB6.Format(mLinea.Numero, "00"), _
            NomeProFile)

        ' Every key name comes from GetLocaleString for the current IDLingua, so Importa can read
        ' an exported file back only under the same language. All values go under strSezione,
        ' which must already have been set by reading or writing Numero; each line's Numero gives
        ' it its own section in a shared file.
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1158), _
            VB6.Format(mLinea.ModuloIngressi, "00"), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1159), _
            VB6.Format(mLinea.Ingresso, "00"), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1148), _
            Trim(mLinea.Nome), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1149), _
            Trim(mLinea.Descrizione), _
            NomeProFile)

        ' Booleans are passed as they are and become text through VB's implicit conversion.
        ' Importa compares them with Falso.Value, and any other text counts as True.
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1057), _
            mLinea.Definita, _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1068), _
            mLinea.Assegnata, _
            NomeProFile)

        ' The partition mask is written as a decimal with at least two digits, so mask 5 becomes
        ' 05 and mask 300 stays 300.
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1156), _
            VB6.Format(mLinea.Partizione, "00"), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1051), _
            VB6.Format(mLinea.Area, "00"), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1150), _
            VB6.Format(mLinea.Tipo, "00"), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1151), _
            VB6.Format(mLinea.TipoRFL, "00"), _
            NomeProFile)

        ' SE TIPO = PR
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1152), _
            VB6.Format(mLinea.TIngresso, "00000"), _
            NomeProFile)

        ' SE TIPO = PR  AP/CH
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1276), _
            VB6.Format(mLinea.TUscita, "0"), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1279), _
            VB6.Format(mLinea.TRitardo, "0"), _
            NomeProFile)

        ' Se Tipo RFL <> LEE e Tipo <> vedisopra
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1153), _
            VB6.Format(mLinea.Sensibilità, "00000"), _
            NomeProFile)

        ' Se Tipo RFL <> LEE
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1221), _
            VB6.Format(mLinea.Impulsi, "000"), _
            NomeProFile)

        ' Widths differ per key, from one to eight digits. VB6.Format only pads and never cuts a
        ' longer number.
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1222), _
            VB6.Format(mLinea.TempoIntegrazione, "00000"), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1154), _
            VB6.Format(mLinea.MaxDurataViolazione, "00000"), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1155), _
            VB6.Format(mLinea.MaxDurataSupervisione, "00000"), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1157), _
            VB6.Format(mLinea.Opzioni, "00000000"), _
            NomeProFile)

        ' Se TIPO=PR/CH/AP/UP
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1275), _
            VB6.Format(mLinea.OptChiave, "00000000"), _
            NomeProFile)

        ' Se TIPO=PR/CH/AP/UP
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1207), _
            VB6.Format(mLinea.OptSens, "0"), _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1208), _
            VB6.Format(mLinea.InAndCon, "0"), _
            NomeProFile)

        ' SE TIPO=CH OPTCHIAVE= 1,4,5 =CH/AP/UP !!!
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1277), _
            VB6.Format(mLinea.UtenteChiave, "0"), _
            NomeProFile)

        'SE BIT_CMD SETTATO= 1(non Bloccante), 2(bloccante)
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 1278), _
            VB6.Format(mLinea.UtenteCMD, "0"), _
            NomeProFile)

        ' Introdotti per INI Manager - Conf. Centrale
        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 3540), _
            mLinea.Esclusa, _
            NomeProFile)

        WritePrivateProfileString( _
            strSezione, _
            GetLocaleString(IDLingua, "str" & 3541), _
            mLinea.InTest, _
            NomeProFile)

        ' The five extra fields are written only for PanelFamily.DEFENDER, and Importa reads them
        ' back under the same test.
        If Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.DEFENDER Then

            ' The TAllarme key carries a trailing " :" after the localized label. Importa appends
            ' the same suffix, so both must change together.
            WritePrivateProfileString( _
                strSezione, _
                GetLocaleString(IDLingua, "str" & 5096) & " :", _
                mLinea.TAllarme, _
                NomeProFile)

            WritePrivateProfileString( _
                strSezione, _
                GetLocaleString(IDLingua, "str" & 1075), _
                mLinea.MaxAllLinea, _
                NomeProFile)

            WritePrivateProfileString( _
                strSezione, _
                GetLocaleString(IDLingua, "str" & 5606), _
                mLinea.UscitaChiave, _
                NomeProFile)

            WritePrivateProfileString( _
                strSezione, _
                GetLocaleString(IDLingua, "str" & 5604), _
                mLinea.ImpulsiConferma, _
                NomeProFile)

            WritePrivateProfileString( _
                strSezione, _
                GetLocaleString(IDLingua, "str" & 5605), _
                mLinea.TempoConferma, _
                NomeProFile)

        End If

    End Sub


    '****************************************************************************************

    Public Sub Importa(ByRef NomeProFile As String)

        ' Reads the line's fields from section strSezione of the INI file straight into mLinea, so
        ' no setter side effects run and nothing is flagged or CRC-cleared. Missing numeric keys
        ' fall back to the default given in each call: 1 for Numero, ModuloIngressi, Ingresso,
        ' OptSens, Impulsi and Area, 3 for TipoRFL, 100 for TempoIntegrazione, and 0 for the rest.
        Dim I As Short
        Dim tmpFixStr As VB6.FixedLengthString
        Dim tmpFixStr2 As VB6.FixedLengthString
        Dim tmpNome As String

        ' The five-character buffer receives the flag text for Definita, Assegnata, Esclusa and
        ' InTest; the fifteen-character buffer receives the partition mask as text.
        tmpFixStr = New VB6.FixedLengthString(5)
        tmpFixStr2 = New VB6.FixedLengthString(15)
        tmpNome = ""


        ' strSezione still names the section of the Numero held before the import. Because the
        ' field is written directly, the Numero read here does not rebuild it.
        mLinea.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)

        mLinea.ModuloIngressi = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1158), 1, NomeProFile)
        mLinea.Ingresso = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1159), 1, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1057), "", tmpFixStr.Value, Len(tmpFixStr.Value) + 1, NomeProFile)
        ' Any text other than Falso.Value counts as True.
        mLinea.Definita = IIf(tmpFixStr.Value = Falso.Value, False, True)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1068), "", tmpFixStr.Value, Len(tmpFixStr.Value) + 1, NomeProFile)
        mLinea.Assegnata = IIf(tmpFixStr.Value = Falso.Value, False, True)

        ' The name is read into mLinea.Nome itself, with the buffer size taken from its current
        ' length plus one.
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1148), "", mLinea.Nome, Len(mLinea.Nome) + 1, NomeProFile)

        ' Tolgo gli spazi inseriti al posto dei NULL
        For I = 1 To Len(mLinea.Nome)
            ' Asc returns 0 for a NUL character, which is False in this If, so NULs are dropped
            ' and every other character kept: "AB" followed by two NULs becomes "AB".
            If Asc(Mid(mLinea.Nome, I, 1)) Then
                tmpNome = tmpNome & Mid(mLinea.Nome, I, 1)
            End If
        Next I

        mLinea.Nome = Trim(tmpNome)

        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1149), "", mLinea.Descrizione, Len(mLinea.Descrizione) + 1, NomeProFile)
        mLinea.Tipo = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1150), 0, NomeProFile)
        mLinea.TipoRFL = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1151), 3, NomeProFile)
        mLinea.TIngresso = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1152), 0, NomeProFile)
        mLinea.TUscita = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1276), 0, NomeProFile)
        mLinea.TRitardo = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1279), 0, NomeProFile)
        mLinea.OptSens = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1207), 1, NomeProFile)
        mLinea.Sensibilità = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1153), 0, NomeProFile)
        mLinea.Impulsi = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1221), 1, NomeProFile)
        mLinea.TempoIntegrazione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1222), 100, NomeProFile)
        mLinea.MaxDurataViolazione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1154), 0, NomeProFile)
        mLinea.MaxDurataSupervisione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1155), 0, NomeProFile)

        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1156), "", tmpFixStr2.Value, Len(tmpFixStr2.Value) + 1, NomeProFile)
        ' The mask arrives as text of up to 15 characters and is trimmed and converted with CInt.
        mLinea.Partizione = CInt(Trim(tmpFixStr2.Value))
        mLinea.Area = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1051), 1, NomeProFile)
        mLinea.Opzioni = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1157), 0, NomeProFile)
        mLinea.OptChiave = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1275), 0, NomeProFile)
        mLinea.InAndCon = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1208), 0, NomeProFile)
        mLinea.UtenteChiave = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1277), 0, NomeProFile)
        mLinea.UtenteCMD = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1278), 0, NomeProFile)
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 3540), "", tmpFixStr.Value, Len(tmpFixStr.Value) + 1, NomeProFile)
        mLinea.Esclusa = IIf(tmpFixStr.Value = Falso.Value, False, True)

        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 3541), "", tmpFixStr.Value, Len(tmpFixStr.Value) + 1, NomeProFile)
        mLinea.InTest = IIf(tmpFixStr.Value = Falso.Value, False, True)

        If Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale) = Pelromex.Utils.PanelFamily.DEFENDER Then
            mLinea.TAllarme = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5096) & " :", 0, NomeProFile)
            mLinea.MaxAllLinea = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1075), 0, NomeProFile)
            mLinea.UscitaChiave = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5606), 0, NomeProFile)
            mLinea.ImpulsiConferma = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5604), 0, NomeProFile)
            mLinea.TempoConferma = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5605), 0, NomeProFile)
        End If

    End Sub

    ''' <summary>
    ''' Upserts this line into two report tables: one row in rkLinee keyed by Numero, and one row in
    ''' rkLineePartizioni for every partition bit set in Partizione. An existing row is found by
    ''' primary key and updated in place; otherwise a new row is filled and added. Localized texts
    ''' are chosen by adding field values to base string ids, so TipoRFL 1 gives str1132. Column
    ''' meanings and bit positions differ between CE64 and DEFENDER.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim I As Short
        Dim nuovoRecord As Boolean
        Dim conc As String
        Dim bit As Long
        Dim RigaT As DataRow
        Dim chiaveL As Integer
        Dim RigaL As DataRow
        Dim tmpDataTable As DataTable

        nuovoRecord = False

        tmpDataTable = modADOReport.rkLinee.Table
        With tmpDataTable
            ' The key is set on every call so that Rows.Find works by Numero. The empty-table
            ' branch only skips the lookup and ends the same way as a miss.
            .PrimaryKey = New DataColumn() {.Columns("Numero")}

            If .Rows.Count = 0 Then
                RigaT = .NewRow
                nuovoRecord = True
            Else
                RigaT = .Rows.Find(mLinea.Numero)
                If RigaT Is Nothing Then
                    RigaT = .NewRow
                    nuovoRecord = True
                End If
            End If

            ' IDChar is always written as "L" here, whatever mLinea.IDChar holds.
            RigaT("IDChar") = CStr("L")
            RigaT("ModuloIngressi") = mLinea.ModuloIngressi
            RigaT("Ingresso") = mLinea.Ingresso
            RigaT("Numero") = mLinea.Numero
            RigaT("Nome") = Trim(mLinea.Nome)
            RigaT("Descrizione") = Trim(mLinea.Descrizione)
            RigaT("Partizione") = mLinea.Partizione
            RigaT("Definita") = mLinea.Definita
            RigaT("Area") = mLinea.Area
            RigaT("Assegnata") = mLinea.Assegnata
            RigaT("TipoRFL") = GetLocaleString(IDLingua, "str" & (1131 + mLinea.TipoRFL))

            Select Case Pelromex.Utils.GetFamigliaCentrale(mParent.ModelloCentrale)
                Case Pelromex.Utils.PanelFamily.CE64
                    RigaT("Tipo") = GetLocaleString(IDLingua, "str" & (1180 + mLinea.Tipo))
                    RigaT("Sensibilità") = mLinea.Sensibilità
                    RigaT("MaxDurataViolazione") = mLinea.MaxDurataViolazione
                    RigaT("MaxDurataSupervisione") = mLinea.MaxDurataSupervisione
                    ' Each Opzioni bit becomes "x" or an empty cell; Opzioni 5 marks
                    ' PercorsoIngresso and AutoEsclusione.
                    RigaT("PercorsoIngresso") = IIf((mLinea.Opzioni And &H1) = &H1, "x", "")
                    RigaT("TerminazioneUscita") = IIf((mLinea.Opzioni And &H2) = &H2, "x", "")
                    RigaT("AutoEsclusione") = IIf((mLinea.Opzioni And &H4) = &H4, "x", "")
                    RigaT("Campanello") = IIf((mLinea.Opzioni And &H8) = &H8, "x", "")
                    RigaT("LineaComune") = IIf((mLinea.Opzioni And &H10) = &H10, "x", "")

                    If mLinea.Tipo = 8 Then
                        Select Case mLinea.OptChiave
                            ' On PanelFamily.CE64 OptChiave is a single value, not a mask. Each
                            ' range maps to its own block of string ids: 0–2 go to 1213–1215, 3–4
                            ' to 1211–1212, and 5–7 to 1250–1252.
                            Case 0 To 2
                                ' Se Utente è: XM01
                                If mLinea.UtenteChiave <= NMAX_UTENTI Then
                                    ' UtenteChiave 3 gives XU03, and NMAX_UTENTI + 2 gives XM2.
                                    ' The parent's Utenti then supplies the name.
                                    conc = "XU" & VB6.Format(mLinea.UtenteChiave, "00")
                                Else
                                    conc = "XM" & VB6.Format(mLinea.UtenteChiave - NMAX_UTENTI, "0")
                                End If
                                If Not mParent Is Nothing Then
                                    RigaT("UtenteChiave") = conc & " - " & mParent.Utenti(conc).Nome
                                End If

                                RigaT("OptChiave") = GetLocaleString(IDLingua, "str" & (1213 + mLinea.OptChiave))

                            Case 3, 4
                                RigaT("UtenteChiave") = ""
                                RigaT("OptChiave") = GetLocaleString(IDLingua, "str" & (1208 + mLinea.OptChiave))

                            Case 5 To 7
                                ' Options 5 to 7 read UtenteChiave as an output number, looked up
                                ' as Unn in the parent's Uscite.
                                conc = "U" & VB6.Format(mLinea.UtenteChiave, "00")

                                If Not mParent Is Nothing Then
                                    RigaT("UtenteChiave") = conc & " - " & mParent.Uscite(conc).Nome
                                End If
                                RigaT("OptChiave") = GetLocaleString(IDLingua, "str" & (1245 + mLinea.OptChiave))

                        End Select
                    Else
                        RigaT("OptChiave") = ""
                        RigaT("UtenteChiave") = ""
                    End If

                    ' OptSens 0 to 2 maps to str1218 through str1220.
                    RigaT("OptSens") = GetLocaleString(IDLingua, "str" & (1218 + mLinea.OptSens))
                    RigaT("Impulsi") = mLinea.Impulsi
                    RigaT("TempoIntegrazione") = mLinea.TempoIntegrazione

                    If mLinea.InAndCon = 0 Then
                        RigaT("InAndCon") = GetLocaleString(IDLingua, "str" & 1936)
                    Else
                        conc = "L" & VB6.Format(mLinea.InAndCon, "00")
                        If Not mParent Is Nothing Then
                            RigaT("InAndCon") = conc & " - " & mParent.Linee(conc).Nome
                        End If
                    End If

                    RigaT("TIngresso") = mLinea.TIngresso
                    RigaT("TUscita") = mLinea.TUscita
                    RigaT("TRitardo") = mLinea.TRitardo

                    If mLinea.UtenteCMD = 0 Then
                        RigaT("UtenteCMD") = GetLocaleString(IDLingua, "str" & 1280)
                    Else
                        RigaT("UtenteCMD") = GetLocaleString(IDLingua, "str" & 1341)
                    End If

                Case Pelromex.Utils.PanelFamily.DEFENDER
                    ' Select Case takes the first matching branch, so Tipo 9 and 10 reach their
                    ' own strings only when N_TIPI_LINEA is below 9. A Tipo that matches no branch
                    ' leaves the Tipo cell as it was.
                    Select Case mLinea.Tipo
                        Case 0 To N_TIPI_LINEA
                            RigaT("Tipo") = GetLocaleString(IDLingua, "str" & (1180 + mLinea.Tipo))
                            ' 2.00
                        Case 9
                            RigaT("Tipo") = GetLocaleString(IDLingua, "str" & 5269)
                        Case 10
                            RigaT("Tipo") = GetLocaleString(IDLingua, "str" & 5095)
                    End Select

                    ' PanelFamily.DEFENDER reuses the violation and supervision columns for
                    ' TAllarme and ImpulsiConferma. Report layouts read those columns differently
                    ' for each family.
                    RigaT("MaxDurataViolazione") = mLinea.TAllarme
                    RigaT("MaxDurataSupervisione") = mLinea.ImpulsiConferma
                    RigaT("TempoConferma") = mLinea.TempoConferma


                    ' The entry-path flag is bit &H20 here and &H1 on PanelFamily.CE64.
                    RigaT("PercorsoIngresso") = IIf((mLinea.Opzioni And &H20) = &H20, "x", "")
                    RigaT("TerminazioneUscita") = IIf((mLinea.Opzioni And &H2) = &H2, "x", "")
                    RigaT("AutoEsclusione") = IIf((mLinea.Opzioni And &H4) = &H4, "x", "")
                    RigaT("Campanello") = IIf((mLinea.Opzioni And &H8) = &H8, "x", "")

                    ' On PanelFamily.DEFENDER this column shows the MaxAllLinea count instead of
                    ' the Opzioni bit &H10.
                    RigaT("LineaComune") = mLinea.MaxAllLinea

                    If mLinea.Tipo = 8 Then
                        RigaT("OptChiave") = ""
                        RigaT("UtenteChiave") = ""
                        For I = 0 To 7
                            If (mLinea.OptChiave And Math.Pow(2, I)) = Math.Pow(2, I) Then
                                If RigaT("OptChiave") = "" Then
                                    RigaT("OptChiave") = GetLocaleString(IDLingua, "str" & 1157) & VB6.Format(I + 1, "0")
                                Else
                                    RigaT("OptChiave") = RigaT("OptChiave") & ", " & VB6.Format(I + 1, "0")
                                End If
                                Select Case I
                                    Case 0, 1
                                        If mLinea.UtenteChiave <= NMAX_UTENTI Then
                                            conc = "XU" & VB6.Format(mLinea.UtenteChiave, "00")
                                        Else
                                            conc = "XM" & VB6.Format(mLinea.UtenteChiave - NMAX_UTENTI, "0")
                                        End If
                                        If Not mParent Is Nothing Then
                                            RigaT("UtenteChiave") = conc & " - " & mParent.Utenti(conc).Nome
                                        End If
                                    Case 2, 3
                                        conc = "U" & VB6.Format(mLinea.UscitaChiave, "00")
                                        If Not mParent Is Nothing Then
                                            RigaT("UscitaChiave") = conc & " - " & mParent.Uscite(conc).Nome
                                        End If
                                End Select
                            End If
                        Next I
                        If mLinea.UtenteCMD = 0 Then
                            RigaT("UtenteCMD") = GetLocaleString(IDLingua, "str" & 1280)
                        Else
                            RigaT("UtenteCMD") = GetLocaleString(IDLingua, "str" & 1341)
                        End If
                    Else
                        RigaT("OptChiave") = ""
                        RigaT("UtenteChiave") = ""
                        RigaT("UscitaChiave") = ""
                        RigaT("UtenteCMD") = ""
                    End If

                    ' TipoRFL 4 blanks OptSens and zeroes the pulse, integration and sensitivity
                    ' columns.
                    If mLinea.TipoRFL <> 4 Then
                        RigaT("OptSens") = GetLocaleString(IDLingua, "str" & (1218 + mLinea.OptSens))
                        RigaT("Impulsi") = mLinea.Impulsi
                        RigaT("TempoIntegrazione") = mLinea.TempoIntegrazione
                        RigaT("Sensibilità") = mLinea.Sensibilità
                    Else
                        RigaT("OptSens") = ""
                        RigaT("Impulsi") = 0
                        RigaT("TempoIntegrazione") = 0
                        RigaT("Sensibilità") = 0
                    End If

                    If mLinea.InAndCon = 0 Then
                        RigaT("InAndCon") = GetLocaleString(IDLingua, "str" & 1936)
                    Else
                        conc = "L" & VB6.Format(mLinea.InAndCon, "00")
                        If Not mParent Is Nothing Then
                            RigaT("InAndCon") = conc & " - " & mParent.Linee(conc).Nome
                        End If
                    End If

                    RigaT("TIngresso") = mLinea.TIngresso
                    RigaT("TUscita") = mLinea.TUscita
                    RigaT("TRitardo") = mLinea.TRitardo

            End Select

            RigaT("Esclusa") = mLinea.Esclusa
            RigaT("InTest") = mLinea.InTest

            ' A new row is added only now, after every column is set; an existing row was edited
            ' in place. UpdateData is called in both cases.
            If nuovoRecord Then
                .Rows.Add(RigaT)
            End If
            rkLinee.UpdateData()
        End With
        tmpDataTable = Nothing
        nuovoRecord = False

        tmpDataTable = rkLineePartizioni.Table
        With tmpDataTable
            .PrimaryKey = New DataColumn() {.Columns("IDLineaPart")}

            For I = 1 To NMAX_PARTIZIONI
                ' Partition I, from 1 to NMAX_PARTIZIONI, is bit I − 1 of the mask.
                bit = Math.Pow(2, I - 1)

                If (mLinea.Partizione And bit) = bit Then
                    nuovoRecord = False
                    chiaveL = mLinea.Numero
                    chiaveL = chiaveL * 1000 + I

                    If .Rows.Count = 0 Then
                        RigaL = .NewRow
                        nuovoRecord = True
                    Else
                        RigaL = .Rows.Find(chiaveL)
                        If RigaL Is Nothing Then
                            RigaL = .NewRow
                            nuovoRecord = True
                        End If
                    End If
                    RigaL("IDLineaPart") = chiaveL
                    RigaL("linea") = mLinea.Numero
                    RigaL("Partizione") = I

                    RigaL("Tipo") = GetLocaleString(IDLingua, "str" & 1053)
                    RigaL("Descrizione") = "L" & VB6.Format(mLinea.Numero, "00") & " - " & Trim(mLinea.Nome)

                    If nuovoRecord Then
                        .Rows.Add(RigaL)
                    End If
                    rkLineePartizioni.UpdateData()
                End If
            Next I
        End With
        tmpDataTable = Nothing

    End Sub

    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        ' Delegates to the structure's parser. The mLinea field is updated in place, with no
        ' setter side effects.
        Return mLinea.LoadFromXml(root)
    End Function

    Public Shared Function IsValidNode(ByVal root As XmlNode) As Boolean
        ' Shared, so a node can be tested without an instance; it only checks the element name.
        Return rkLineaVO.IsValidNode(root)
    End Function

    ''' <summary>
    ''' Takes the model as an argument instead of reading it from the parent. PanelFamily.DEFENDER
    ''' numbers are unpadded ("7") and other families use two digits ("07").
    ''' </summary>
    Public Function GetDefaultName(ByVal ModelloCentrale As Byte) As String
        Dim retVal As String
        Dim fc As Pelromex.Utils.PanelFamily

        fc = Pelromex.Utils.GetFamigliaCentrale(ModelloCentrale)
        If fc = Pelromex.Utils.PanelFamily.DEFENDER Then
            ' Defender Hybrid has a specific label for Zone
            If Pelromex.Utils.Is_DEFENDER_HYBRID(ModelloCentrale) Then
                retVal = modMain.GetLocaleString(modMain.IDLingua, "str" & 9150) & " " & mLinea.Numero.ToString("0")
            Else
                retVal = modMain.GetLocaleString(modMain.IDLingua, "str" & 1053) & " " & mLinea.Numero.ToString("0")
            End If
        Else
            retVal = modMain.GetLocaleString(modMain.IDLingua, "str" & 1053) & " " & mLinea.Numero.ToString("00")
        End If

        Return retVal
    End Function

End Class
