' Holds one alarm-panel output in two shapes and moves it between flash, memory and XML. rkUscita
' is the packed, fixed-size record as laid out in the device file, and rkUscitaVO is the working
' copy, with strings and booleans; each has an init that fills it from the other. The class keeps
' its working copy in mUscita and saves or loads it as a USCITA XML element. It also keeps the
' output's event codes in EvUscita, using EvAnomalie(0) as their count and EvAnomalie(1) as a
' more-events flag. LetEventiUscita marks the output to be sent and asks the parent to reset its
' CRC after each change.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils

Partial Friend Class CUscita
    '-- 120 eventi array per uscita

    '-- Dichiarazione della struttura dati del dispositivo cosi come è nel file/flash
    '-- la struttura dovra avere le stesse dimensioni a calcolo del Crc (disable 753)
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure rkUscita
        ''' <summary>
        ''' Sequential layout with Pack:=1 puts the fields back to back with no padding, so field
        ''' order and each SizeConst fix every offset and the total size. VBFixedArray(n) declares
        ''' n+1 elements, matching SizeConst: Nome has bound 24 and 25 bytes.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1), VBFixedArray(0)> Public IDChar As Byte()
        Public ModuloUscite As Short                       'modulo di appartenenza
        Public Morsetto As Short
        Public Numero As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=25), VBFixedArray(24)> Public Nome As Byte()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=50), VBFixedArray(49)> Public Descrizione As Byte()
        Public Area As Byte                                'area di appartenenza
        Public Definita As Short                           'parametri modificabili
        Public Assegnata As Short
        Public Tipo As Byte                                'allarme intrusione/aggressione/ 3-Tecnologico 4-Acustico 5-normale 6-inserito o disinserito
        Public Stato As Byte                               'ON,OFF,LAMPEGGIO
        Public Sicurezza As Byte                           'normale/silenziosa/muta
        Public RitardoAttivazione As Short                 'ritardo attivazione in secondi
        Public UMRitardoAttivazione As Byte
        Public Durata As Short                             'durata in secondi
        Public UMDurata As Byte
        Public Manuale As Short
        Public IgnoraTempoPartSet As Short                 'se settato l'uscita non verra aggiornata anche se in FULL il tempo di parziale è settato
        <VBFixedArray(7)> Public EvLinee() As Byte                   'limite lunghezza record, puntatori eventi sulla memoria eventi
        <VBFixedArray(15)> Public EvAnomalie() As Short   'limite lunghezza record, puntatori eventi sulla memoria eventi
        Public Esclusa As Short
        Public ToBeSend As Short
        Public NomeModificato As Short  '1 se l'uscita ha un nome personalizzato
        ''' <summary>
        ''' Trailing filler of 86 - 17 = 69 bytes, the same count as VBFixedArray(68), keeps the
        ''' record at its fixed length.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=86 - 17), VBFixedArray(68)> Public Void As Byte()

        ''' <summary>
        ''' Builds the flash form from the working copy. Strings become byte arrays through
        ''' StringToBytesArray, each Boolean becomes a Short flag through BooleanToUInt16, and
        ''' numeric fields are copied as they are.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkUscitaVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            Definita = BooleanToUInt16(valueObject.Definita)
            Assegnata = BooleanToUInt16(valueObject.Assegnata)
            Manuale = BooleanToUInt16(valueObject.Manuale)
            IgnoraTempoPartSet = BooleanToUInt16(valueObject.IgnoraTempoPartSet)
            Esclusa = BooleanToUInt16(valueObject.Esclusa)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
            'campi numerici
            ModuloUscite = valueObject.ModuloUscite
            Morsetto = valueObject.Morsetto
            Numero = valueObject.Numero
            Area = valueObject.Area
            Tipo = valueObject.Tipo 'allarme intrusione/aggressione/ 3-Tecnologico 4-Acustico 5-normale 6-inserito o disinserito
            Stato = valueObject.Stato 'ON,OFF,LAMPEGGIO
            Sicurezza = valueObject.Sicurezza 'normale/silenziosa/muta
            RitardoAttivazione = valueObject.RitardoAttivazione 'ritardo attivazione in secondi
            UMRitardoAttivazione = valueObject.UMRitardoAttivazione
            Durata = valueObject.Durata  'durata in secondi
            UMDurata = valueObject.UMDurata
            NomeModificato = BooleanToUInt16(valueObject.NomeModificato)

            ' Arrays are reference types, so this assignment shares the working copy's event
            ' arrays rather than copying them, and a later change through one is seen through the
            ' other.
            EvLinee = valueObject.EvLinee
            EvAnomalie = valueObject.EvAnomalie
        End Sub
    End Structure

    ''' <summary>
    ''' Working copy of one output as it is edited in memory and in XML. It has the same fields as
    ''' rkUscita, with text as String and flags as Boolean. Its arrays stay Nothing until Initialize
    ''' or init sets them, and LoadFromXml needs them set.
    ''' </summary>
    Private Structure rkUscitaVO
        Public IDChar As String
        Public ModuloUscite As Short                       'modulo di appartenenza
        Public Morsetto As Short
        Public Numero As Short
        Public Nome As String
        Public Descrizione As String
        Public Area As Byte                                'area di appartenenza
        Public Definita As Boolean                          'parametri modificabili
        Public Assegnata As Boolean
        Public Tipo As Byte                                'allarme intrusione/aggressione/ 3-Tecnologico 4-Acustico 5-normale 6-inserito o disinserito
        Public Stato As Byte                               'ON,OFF,LAMPEGGIO
        Public Sicurezza As Byte                           'normale/silenziosa/muta
        Public RitardoAttivazione As Short                 'ritardo attivazione in secondi
        Public UMRitardoAttivazione As Byte
        Public Durata As Short                             'durata in secondi
        Public UMDurata As Byte
        Public Manuale As Boolean
        Public IgnoraTempoPartSet As Boolean
        Public EvLinee() As Byte                   'limite lunghezza record, puntatori eventi sulla memoria eventi
        Public EvAnomalie() As Short   'limite lunghezza record, puntatori eventi sulla memoria eventi
        Public Esclusa As Boolean
        Public ToBeSend As Boolean
        Public NomeModificato As Boolean  '1 se l'uscita ha un nome personalizzato
        '----------
        Public Sub Initialize()
            'modellate sulla dimensione della flash del TS
            ReDim EvLinee(7)
            ' Upper bounds 7 and 15 give 8 and 16 elements, the same counts as the record's
            ' VBFixedArray bounds, so loaded values fit the flash layout.
            ReDim EvAnomalie(15)
        End Sub

        ''' <summary>
        ''' Reverse of rkUscita.init. Byte arrays become strings through BytesArrayToString, Short
        ''' flags become Booleans through UInt16ToBoolean, and numbers are copied unchanged.
        ''' </summary>
        Public Sub init(ByVal record As rkUscita)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            Definita = UInt16ToBoolean(record.Definita)
            Assegnata = UInt16ToBoolean(record.Assegnata)
            Manuale = UInt16ToBoolean(record.Manuale)
            IgnoraTempoPartSet = UInt16ToBoolean(record.IgnoraTempoPartSet)
            Esclusa = UInt16ToBoolean(record.Esclusa)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
            'campi numerici
            ModuloUscite = record.ModuloUscite
            Morsetto = record.Morsetto
            Numero = record.Numero
            Area = record.Area
            Tipo = record.Tipo 'allarme intrusione/aggressione/ 3-Tecnologico 4-Acustico 5-normale 6-inserito o disinserito
            Stato = record.Stato 'ON,OFF,LAMPEGGIO
            Sicurezza = record.Sicurezza 'normale/silenziosa/muta
            RitardoAttivazione = record.RitardoAttivazione 'ritardo attivazione in secondi
            UMRitardoAttivazione = record.UMRitardoAttivazione
            Durata = record.Durata  'durata in secondi
            UMDurata = record.UMDurata
            ' Any nonzero flag reads as True: 1 or -1 both give True, and only 0 gives False.
            NomeModificato = record.NomeModificato <> 0

            ' As in rkUscita.init, the arrays are shared with the record, not copied.
            EvLinee = record.EvLinee
            EvAnomalie = record.EvAnomalie
        End Sub

        ''' <summary>
        ''' Appends a USCITA element under xoutput with one child per field, each named after the
        ''' field and holding its ToString text. LoadFromXml matches these children by name, so
        ''' their order does not matter when reading back.
        ''' </summary>
        Public Sub SaveXml(ByVal xoutput As Xml.XmlNode)
            Dim xNode As Xml.XmlNode
            Dim xFolder As Xml.XmlNode
            ' With no target node nothing is written and no error is raised.
            If xoutput Is Nothing Then Exit Sub
            xFolder = xoutput.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "USCITA", "")
            xoutput.AppendChild(xFolder)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            xNode.InnerText = IDChar.ToString
            xFolder.AppendChild(xNode)


            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            xNode.InnerText = Nome.ToString
            xFolder.AppendChild(xNode)


            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Descrizione", "")
            xNode.InnerText = Descrizione.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Definita", "")
            ' Boolean.ToString writes True or False, which Convert.ToBoolean in LoadFromXml reads
            ' back.
            xNode.InnerText = Definita.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Assegnata", "")
            xNode.InnerText = Assegnata.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Manuale", "")
            xNode.InnerText = Manuale.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IgnoraTempoPartSet", "")
            xNode.InnerText = IgnoraTempoPartSet.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Esclusa", "")
            xNode.InnerText = Esclusa.ToString
            xFolder.AppendChild(xNode)


            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "ModuloUscite", "")
            xNode.InnerText = ModuloUscite.ToString
            xFolder.AppendChild(xNode)


            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Morsetto", "")
            xNode.InnerText = Morsetto.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            xNode.InnerText = Numero.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Area", "")
            xNode.InnerText = Area.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Tipo", "")
            xNode.InnerText = Tipo.ToString
            xFolder.AppendChild(xNode)


            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Stato", "")
            xNode.InnerText = Stato.ToString
            xFolder.AppendChild(xNode)


            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Sicurezza", "")
            xNode.InnerText = Sicurezza.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "RitardoAttivazione", "")
            xNode.InnerText = RitardoAttivazione.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "UMRitardoAttivazione", "")
            xNode.InnerText = UMRitardoAttivazione.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Durata", "")
            xNode.InnerText = Durata.ToString
            xFolder.AppendChild(xNode)

            xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "UMDurata", "")
            xNode.InnerText = UMDurata.ToString
            xFolder.AppendChild(xNode)

            ' Each array becomes a container element whose children carry the index in their
            ' names, for example EvLinee0 to EvLinee7 for 8 elements. A Nothing or empty array
            ' writes no container.
            If Not EvLinee Is Nothing AndAlso EvLinee.Length > 0 Then
                xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "EvLinee", "")
                xFolder.AppendChild(xNode)
                For i As Int32 = 0 To EvLinee.Length - 1
                    Dim xch As Xml.XmlNode
                    xch = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "EvLinee" & i.ToString, "")
                    xch.InnerText = EvLinee(i).ToString
                    xNode.AppendChild(xch)
                Next
            End If
            If Not EvAnomalie Is Nothing AndAlso EvAnomalie.Length > 0 Then
                xNode = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "EvAnomalie", "")
                xFolder.AppendChild(xNode)
                For i As Int32 = 0 To EvAnomalie.Length - 1
                    Dim xch As Xml.XmlNode
                    xch = xFolder.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "EvAnomalie" & i.ToString, "")
                    xch.InnerText = EvAnomalie(i).ToString
                    xNode.AppendChild(xch)
                Next
            End If

        End Sub

        ''' <summary>
        ''' Recognises an output element by its name alone; its children are not checked.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As Xml.XmlNode) As Boolean
            If node.Name = "USCITA" Then Return True Else Return False
        End Function
        ''' <summary>
        ''' Fills this working copy from the children of a USCITA element and returns True only if
        ''' every child was read without an exception. Fields are assigned as their nodes are met,
        ''' so a failure part way leaves earlier fields changed and later ones as they were.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim i As Int32
            Dim xnode As Xml.XmlNode
            Dim tmp As String = String.Empty
            Dim result As Boolean

            result = False
            Try
                ' Children with other names, such as EvUscita, are skipped. A field whose element
                ' is absent keeps its current value.
                For Each xnode In root.ChildNodes

                    tmp = xnode.Name
                    Select Case xnode.Name
                        Case "IDChar"
                            Me.IDChar = xnode.InnerText
                        Case "Nome"
                            Me.Nome = xnode.InnerText
                        Case "Definita"
                            Me.Definita = Convert.ToBoolean(xnode.InnerText)
                        Case "Descrizione"
                            Me.Descrizione = xnode.InnerText
                        Case "ModuloUscite"
                            ' The parsed Int32 is narrowed into the Short or Byte field. Text that
                            ' is not a number throws FormatException, and the load returns False.
                            Me.ModuloUscite = Convert.ToInt32(xnode.InnerText)
                        Case "Numero"
                            Me.Numero = Convert.ToInt32(xnode.InnerText)
                        Case "Area"
                            Me.Area = Convert.ToInt32(xnode.InnerText)
                        Case "Tipo"
                            ' Convert.ToByte accepts only 0 to 255; any other number throws
                            ' OverflowException, and the load returns False.
                            Me.Tipo = Convert.ToByte(xnode.InnerText)
                        Case "Morsetto"
                            Me.Morsetto = Convert.ToInt32(xnode.InnerText)
                        Case "Stato"
                            Me.Stato = Convert.ToByte(xnode.InnerText)
                        Case "Sicurezza"
                            Me.Sicurezza = Convert.ToByte(xnode.InnerText)
                        Case "RitardoAttivazione"
                            Me.RitardoAttivazione = Convert.ToInt32(xnode.InnerText)
                        Case "UMRitardoAttivazione"
                            Me.UMRitardoAttivazione = Convert.ToByte(xnode.InnerText)
                        Case "Durata"
                            Me.Durata = Convert.ToInt32(xnode.InnerText)
                        Case "UMDurata"
                            Me.UMDurata = Convert.ToByte(xnode.InnerText)
                        Case "EvLinee"
                            ' Children are taken by position, not by the index in their names.
                            ' Reading stops once the array is full, so extra children are ignored.
                            ' The array must already be sized by Initialize or init, because the
                            ' length check reads it.
                            For i = 0 To xnode.ChildNodes.Count
                                If i > Me.EvLinee.Length - 1 Then Exit For
                                Me.EvLinee(i) = Convert.ToInt16(xnode.ChildNodes(i).InnerText)

                            Next
                        Case "EvAnomalie"
                            ' Same positional read as EvLinee, bounded by the 16 elements of
                            ' EvAnomalie.
                            For i = 0 To xnode.ChildNodes.Count
                                If i > Me.EvAnomalie.Length - 1 Then Exit For
                                Me.EvAnomalie(i) = Convert.ToInt16(xnode.ChildNodes(i).InnerText)
                            Next
                        Case "Esclusa"
                            ' Convert.ToBoolean takes True or False in any letter case; other text
                            ' throws FormatException, which is caught below.
                            Me.Esclusa = Convert.ToBoolean(xnode.InnerText)
                        Case "Manuale"
                            Me.Manuale = Convert.ToBoolean(xnode.InnerText)
                        Case "Assegnata"
                            Me.Assegnata = Convert.ToBoolean(xnode.InnerText)
                        Case "IgnoraTempoPartSet"
                            Me.IgnoraTempoPartSet = Convert.ToBoolean(xnode.InnerText)

                    End Select

                Next
                result = True
            Catch ex As Exception
                ' The exception is swallowed and its message only kept in tmp, so callers see
                ' nothing but the False result.
                tmp = ex.Message
            End Try

            Return result
        End Function

    End Structure 'temporanea in lettura da file

#Region "Commands"
    ''' <summary>
    ''' Detaches the output from its area by setting area 0 and clearing Assegnata. Only the working
    ''' copy changes; ToBeSend and the parent CRC are left as they are.
    ''' </summary>
    Public Sub SganciaAreaComune()
        mUscita.Area = 0
        mUscita.Assegnata = False
    End Sub
#End Region

    ''' <summary>
    ''' Ritorna il riferimento all'i-esimo evento relativo all'uscita
    ''' </summary>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function GetEventiUscita(ByVal Index As Int16) As String
        ' Index is zero-based into EvUscita, whose length follows the count in EvAnomalie(0).
        Return EvUscita(Index)
    End Function

    ''' <summary>
    ''' Ritorna se il canale abbia ulteriori eventi
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MoreEvents() As Boolean
        ' EvAnomalie(1) holds the flag stored by the last add in LetEventiUscita; only the value 1
        ' reads as True.
        Return mUscita.EvAnomalie(1) = 1
    End Function

    ''' <summary>
    ''' Stores a code at a zero-based slot and grows the list when the slot lies past its end.
    ''' Example: with a count of 3 and pos 5, the count becomes 6 and EvUscita is resized to indices
    ''' 0 to 5 with old entries kept, while slots 3 and 4 stay Nothing. It neither marks the output
    ''' to be sent nor touches the parent CRC.
    ''' </summary>
    Private Sub SetEventoUscita(ByVal Valore As String, ByVal pos As Int32)
        If mUscita.EvAnomalie(0) < pos + 1 Then
            mUscita.EvAnomalie(0) = CType(pos + 1, Int16)
            ReDim Preserve EvUscita(mUscita.EvAnomalie(0) - 1)
        End If
        EvUscita(pos) = Valore
    End Sub
    ''' <summary>
    ''' Setta o toglie un evento ad un canale
    ''' </summary>
    ''' <param name="Valore"></param>
    ''' <param name="Aggiungi"></param>
    ''' <remarks></remarks>
    Public Sub LetEventiUscita(ByVal Valore As String, ByVal Aggiungi As Boolean, Optional ByVal MoreEvents As Int32 = 0)
        Dim newevents() As String = Nothing
        Dim k As Int16
        Dim p As Int16
        ' Adding grows the count by one and resizes EvUscita with its old entries kept, so 3
        ' entries (0 to 2) become 4, with the new code at index 3.
        If Aggiungi Then
            '-- se lo devo aggiungere lo inserisco in fondo!!
            mUscita.EvAnomalie(0) = mUscita.EvAnomalie(0) + 1
            '-- allungo di 1 la lista degli eventi di questo canale
            ReDim Preserve EvUscita(mUscita.EvAnomalie(0) - 1)
            EvUscita(mUscita.EvAnomalie(0) - 1) = Valore
            ' Every add overwrites the more-events flag read by MoreEvents; removal leaves it
            ' unchanged.
            mUscita.EvAnomalie(1) = MoreEvents
        Else
            '-- cerco il contenuto dell'evento Valore 
            If mUscita.EvAnomalie(0) > 0 Then
                '-- cerco l'indice dove è l'evento da cancellare
                For k = 0 To CType(mUscita.EvAnomalie(0) - 1, Int16)
                    ' Only the first entry equal to Valore is removed; later duplicates stay.
                    If StrComp(EvUscita(k), Valore) = 0 Then
                        '-- evento trovato a posizione k
                        mUscita.EvAnomalie(0) = mUscita.EvAnomalie(0) - 1
                        ' When the removed code was the only one, EvUscita is replaced from
                        ' newevents, which is still Nothing at this point.
                        If mUscita.EvAnomalie(0) = 0 Then
                            '-- caso particolare: era l'unico evento
                            EvUscita = VB6.CopyArray(newevents)
                            If Not mParent Is Nothing Then
                                mParent.AzzeraCRC(11)
                            End If
                            mUscita.ToBeSend = True
                            Exit Sub
                        Else
                            '-- devo copiare gli eventi solo dopo lo spazio lasciato libero

                            '-- estendo array degli eventi ( -1 per via che gli indici partono da 0)
                            ReDim Preserve newevents(mUscita.EvAnomalie(0) - 1)

                        End If
                        ' Leaving here keeps k at the matching index. If the loop ends with no
                        ' match, k ends one past the last index and newevents stays Nothing.
                        Exit For

                    End If
                Next
                ' A value the list does not hold leaves it as it is.
                If newevents Is Nothing Then Exit Sub
                ' The count was already decremented, so it now equals the old last index. A k
                ' equal to it means the removed code was the last entry, and copying indices 0 to
                ' k - 1 is enough.
                If k = mUscita.EvAnomalie(0) Then
                    '-- caso particolare, l'evento è l'ultimo in ordine
                    For p = 0 To k - 1
                        newevents(p) = EvUscita(p)
                    Next
                    '
                    EvUscita = VB6.CopyArray(newevents)
                    If Not mParent Is Nothing Then
                        mParent.AzzeraCRC(11)
                    End If
                    mUscita.ToBeSend = True
                    Exit Sub
                Else
                    ' Otherwise, entries before k are copied as they are and the rest move down
                    ' one place. Example: removing B from A, B, C, D gives k = 1 and a new count
                    ' of 3. Index 0 keeps A, and indices 1 and 2 receive C and D, giving A, C, D.
                    If k <> 0 Then
                        ' -- riverso gli eventi precedenti all'ind "k"
                        For p = 0 To k - 1
                            newevents(p) = EvUscita(p)
                        Next
                    End If
                    ' -- shifto di una posizione indietro da k a mUscita.EvAnomalie(0)
                    For p = k To mUscita.EvAnomalie(0) - 1
                        ' Because the new count is one less than the old, p + 1 reaches at most
                        ' the old last index.
                        newevents(p) = EvUscita(p + 1)
                    Next
                End If
            End If
            ' aggiorno nella variabile globale
            EvUscita = VB6.CopyArray(newevents)
        End If
        ' Reached on every add, on a removal that finds its value, and on one from an empty list.
        ' Each of these marks the output to be sent and resets the parent CRC.
        If Not mParent Is Nothing Then
            mParent.AzzeraCRC(11)
        End If
        mUscita.ToBeSend = True
    End Sub

    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        ' Event codes are read first, from the text of an EvUscita child passed to
        ' LeggiCodiciEventi, and then the record fields. The record loader skips that child, and
        ' the result reflects only the record fields.
        If root("EvUscita") IsNot Nothing Then LeggiCodiciEventi(root("EvUscita").InnerText)
        Return mUscita.LoadFromXml(root)
    End Function
    Public Shared Function IsValidNode(ByVal root As Xml.XmlNode) As Boolean
        ' Delegates so that the class and its working copy use the same USCITA test.
        Return rkUscitaVO.IsValidNode(root)
    End Function
    Public Function IsEventGroupToBeSent(ByVal nGruppo As Integer) As Boolean
        ' Events go in groups of 120, and a group is due while the count extends past its start.
        ' Example: with 130 events, groups 0 and 1 return True (130 and 10 remain) and group 2
        ' returns False (-110).
        If mUscita.EvAnomalie(0) - (120 * nGruppo) > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Picks a built-in name from the panel family and the output number. Families other than
    ''' Spectra and Defender get an empty string.
    ''' </summary>
    Public Function GetDefaultName(ByVal ModelloCentrale As Byte) As String

        Select Case GetFamigliaCentrale(ModelloCentrale)

            Case PanelFamily.Spectra ' SPECTRA--------------------------------------------
                ' Outputs 1 to 4 have fixed labels. Every other number, 5 to 8 included, gets the
                ' localized output prefix in upper case, then OUT and the number padded to two
                ' digits: 7 gives the prefix followed by OUT 07.
                Select Case mUscita.Numero
                    Case 1
                        Return "C/NC/NA_AL"
                    Case 2
                        Return "C/NC/NA_PA" '"uscita allarme"
                    Case 3
                        Return "R_ALL"
                    Case 4
                        Return "+ALL"
                    Case 5 To 8
                        Return UCase(GetLocaleString(IDLingua, "str" & StringRes.PREFISSO_USCITA)) & " OUT " & mUscita.Numero.ToString("00")
                        'ALL 09 TECN 10 ECON 11 PULS 12 A24
                    Case Else
                        Return UCase(GetLocaleString(IDLingua, "str" & StringRes.PREFISSO_USCITA)) & " OUT " & mUscita.Numero.ToString("00")
                End Select
            Case PanelFamily.Defender
                ' Hybrid and other Defender models share the labels for outputs 1 to 6. They
                ' differ only in the resource key used for higher numbers.
                If Is_DEFENDER_HYBRID(CType(ModelloCentrale, PanelModel)) Then
                    Select Case mUscita.Numero
                        Case 1
                            Return "Uscite Allarme"
                        Case 2
                            Return "TECN"
                        Case 3
                            Return "PON"
                        Case 4
                            Return "ESC"
                        Case 5
                            Return "MEA"
                        Case 6
                            Return "A24h"
                        Case Else
                            ' Format 0 adds no padding, so output 12 gives the nUscita text, a
                            ' space and 12.
                            Return GetLocaleString(IDLingua, "nUscita") & " " & mUscita.Numero.ToString("0")
                    End Select
                Else
                    Select Case mUscita.Numero
                        Case 1
                            Return "Uscite Allarme"
                        Case 2
                            Return "TECN"
                        Case 3
                            Return "PON"
                        Case 4
                            Return "ESC"
                        Case 5
                            Return "MEA"
                        Case 6
                            Return "A24h"
                        Case Else
                            Return GetLocaleString(IDLingua, "str" & StringRes.USCITA) & " " & mUscita.Numero.ToString("0")
                    End Select
                End If



            Case Else
                Return ""
        End Select
    End Function
End Class
