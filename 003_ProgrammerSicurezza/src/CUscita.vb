' Holds one output of a panel configuration and keeps the panel's change tracking in step with it.
' Every field lives in the mUscita record. Most setters compare the new value with the stored one.
' On a real change they set the record's ToBeSend flag and ask the parent CCentrale to reset a CRC
' index, chosen by panel family (CE64 or DEFENDER) and by output number. The record moves between
' a fixed-length binary file (Salva, Carica, CaricaEvento), an XML node and an INI section
' (Esporta, Importa), and DEFENDER outputs also keep fault events in EvUscita, counted by
' EvAnomalie(0). Numero must be read or set before Esporta or Importa, because only Numero fills
' the INI section name, and AggiungiNodo and EliminaNodo show or remove the output in the panel
' tree or a module tree.
#Region "Imports"

Imports <xmlns:ns="panelsettings.xsd">
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6


#End Region
Partial Friend Class CUscita

#Region "Dichiarazioni interne"

    Private xmlParentNode As Xml.XmlNode
    Public Property XNode() As Xml.XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(ByVal value As Xml.XmlNode)
            xmlParentNode = value
        End Set
    End Property

    ''' <summary>
    ''' Owning panel. It may be Nothing, and the setters that touch it check for that, but Salva,
    ''' Carica and AggiungiNodo read it directly, so those need it set.
    ''' </summary>
    Dim mParent As CCentrale
    ''' <summary>
    ''' INI section name, made of a localized label and the output number. It stays unset until
    ''' Numero is read or assigned.
    ''' </summary>
    Private strSezione As String
    ''' <summary>
    ''' DEFENDER fault events, each a two-character string. Carica sizes the array to EvAnomalie(0)
    ''' and LeggiCodiciEventi rebuilds it from an import. It is Nothing when neither has run.
    ''' </summary>
    Private EvUscita() As String
    ''' <summary>
    ''' All persisted state lives here. The properties below read and write it, and Salva copies it
    ''' into the binary buffer.
    ''' </summary>
    Private mUscita As rkUscitaVO

    ''' <summary>
    ''' Passes straight through to the record, with no change flag or CRC reset.
    ''' </summary>
    Public Property NomeModificato() As Boolean
        Get
            Return mUscita.NomeModificato
        End Get
        Set(ByVal value As Boolean)
            mUscita.NomeModificato = value
        End Set
    End Property
#End Region

#Region "Funzioni per la gestione del file"

    ''' <summary>
    ''' Writes the fixed 215-byte record at pos. For DEFENDER panels it then writes one 8-byte event
    ''' entry per fault event. It returns the number of bytes written so the caller can advance.
    ''' Example: pos 1 with 3 events writes entries at 216, 224 and 232 and returns 239. The
    ''' xmlParentNode parameter hides the field of the same name, so the XML goes under the node
    ''' passed in, not under XNode.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As Xml.XmlNode) As Integer
        Dim ris As Integer
        Dim Buffer As rkUscita = New rkUscita
        ' Buffer.init copies the current record into the fixed-layout structure that FilePut
        ' writes.
        Buffer.init(mUscita)

        ris = pos
        ' ris advances by Len(Buffer), which is 215, so the event entries start right after the
        ' record.
        FilePut(FileNr, Buffer, ris) : ris = ris + Len(Buffer)
        ' Event entries are written only for DEFENDER and only when EvAnomalie(0) is positive. The
        ' XML below is written for every family.
        If GetFamigliaCentrale(mParent.ModelloCentrale) = PanelFamily.DEFENDER AndAlso (mUscita.EvAnomalie(0) > 0) Then
            ' i and j are Short so FilePut writes each as two bytes. A wider type would shift
            ' every later field of the entry.
            Dim i As Short, j As Short
            For i = 0 To mUscita.EvAnomalie(0) - 1
                ' Entry layout: byte 0 'e', bytes 1-2 the index, byte 3 'U', bytes 4-5 the output
                ' number, bytes 6-7 the event string. The False argument writes a string without a
                ' length prefix. CaricaEvento reads back only the index and the event.
                FilePut(FileNr, "e", ris, False)
                FilePut(FileNr, i, ris + 1)
                FilePut(FileNr, "U", ris + 3, False)
                j = mUscita.Numero
                FilePut(FileNr, j, ris + 4)
                FilePut(FileNr, GetEventiUscita(i), ris + 6, False)
                ris += 8
            Next i
        End If

        'Salvataggio su file xml
        mUscita.SaveXml(xmlParentNode)
        ' A DEFENDER's events go in the element just written, which LoadFromXml reads them from.
        If xmlParentNode IsNot Nothing AndAlso EvUscita IsNot Nothing Then
            xmlParentNode.LastChild.AppendChild(xmlParentNode.OwnerDocument.CreateElement("EvUscita")).InnerText = CodiciEventi()
        End If

        Salva = (ris - pos)

    End Function

    ''' <summary>
    ''' Reads the 215-byte record at RkNr and returns its length. The DEFENDER event entries after
    ''' it are not read here but by one CaricaEvento call each, after this method has sized
    ''' EvUscita.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim ris As Integer
        Dim Buffer As rkUscita = New rkUscita

        FileGet(FileNr, Buffer, RkNr)
        mUscita.init(Buffer)
        If GetFamigliaCentrale(mParent.ModelloCentrale) = PanelFamily.DEFENDER AndAlso (mUscita.EvAnomalie(0) > 0) Then
            ' ReDim Preserve keeps any strings already held, up to the new length. For example, 3
            ' events gives EvUscita(0 To 2).
            ReDim Preserve EvUscita(0 To mUscita.EvAnomalie(0) - 1)
        End If
        Carica = Len(Buffer)
    End Function

    ''' <summary>
    ''' Reads one 8-byte entry written by Salva: the Short index at pos+1 and the two-character
    ''' event at pos+6. The marker characters and the number are skipped. It returns 8 so the caller
    ''' steps to the next entry.
    ''' </summary>
    Public Function CaricaEvento(ByVal FileNr As Short, ByVal pos As Integer) As Integer
        Dim Arg As Short
        Dim Evento As New VB6.FixedLengthString(2)
        FileGet(FileNr, Arg, pos + 1)
        FileGet(FileNr, Evento.Value, pos + 6, False)
        SetEventoUscita(Evento.Value, Arg)
        CaricaEvento = 8
    End Function

    ''' <summary>
    ''' Writes the output to the INI file under strSezione ("Uscita N"), one key per field: flags
    ''' as 0 or -1, the event slots as lists, a DEFENDER's events as CodiciEventi gives them.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        ' Name and description are trimmed, so padding held in the record is not exported.
        ' strSezione must already be set through Numero.
        WritePrivateProfileString(strSezione, "Nome", Trim(mUscita.Nome), NomeProFile)
        WritePrivateProfileString(strSezione, "Descrizione", Trim(mUscita.Descrizione), NomeProFile)
        WritePrivateProfileString(strSezione, "Definita", CStr(CInt(mUscita.Definita)), NomeProFile)
        WritePrivateProfileString(strSezione, "Assegnata", CStr(CInt(mUscita.Assegnata)), NomeProFile)
        WritePrivateProfileString(strSezione, "Manuale", CStr(CInt(mUscita.Manuale)), NomeProFile)
        WritePrivateProfileString(strSezione, "IgnoraTempoPartSet", CStr(CInt(mUscita.IgnoraTempoPartSet)), NomeProFile)
        WritePrivateProfileString(strSezione, "Esclusa", CStr(CInt(mUscita.Esclusa)), NomeProFile)
        WritePrivateProfileString(strSezione, "ModuloUscite", CStr(mUscita.ModuloUscite), NomeProFile)
        WritePrivateProfileString(strSezione, "Morsetto", CStr(mUscita.Morsetto), NomeProFile)
        WritePrivateProfileString(strSezione, "Area", CStr(mUscita.Area), NomeProFile)
        WritePrivateProfileString(strSezione, "Tipo", CStr(mUscita.Tipo), NomeProFile)
        WritePrivateProfileString(strSezione, "Stato", CStr(mUscita.Stato), NomeProFile)
        WritePrivateProfileString(strSezione, "Sicurezza", CStr(mUscita.Sicurezza), NomeProFile)
        WritePrivateProfileString(strSezione, "RitardoAttivazione", CStr(mUscita.RitardoAttivazione), NomeProFile)
        WritePrivateProfileString(strSezione, "UMRitardoAttivazione", CStr(mUscita.UMRitardoAttivazione), NomeProFile)
        WritePrivateProfileString(strSezione, "Durata", CStr(mUscita.Durata), NomeProFile)
        WritePrivateProfileString(strSezione, "UMDurata", CStr(mUscita.UMDurata), NomeProFile)
        WritePrivateProfileString(strSezione, "EvLinee", String.Join(",", mUscita.EvLinee), NomeProFile)
        WritePrivateProfileString(strSezione, "EvAnomalie", String.Join(",", mUscita.EvAnomalie), NomeProFile)
        ' This is empty when EvUscita is Nothing, and Importa then leaves the events untouched.
        WritePrivateProfileString(strSezione, "EvUscita", CodiciEventi(), NomeProFile)
    End Sub

    ''' <summary>
    ''' Reads the section Esporta wrote, named by the number the output has (CCentrale creates its
    ''' outputs numbered). Fields are written directly: ToBeSend is not raised and no CRC is cleared.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        Dim s As String = ""
        Dim v() As String
        Dim i As Integer
        GetPrivateProfileString(strSezione, "Nome", "", s, 0, NomeProFile)
        mUscita.Nome = s
        GetPrivateProfileString(strSezione, "Descrizione", "", s, 0, NomeProFile)
        mUscita.Descrizione = s
        ' Flags and Area default to 0, so a missing key clears them. The other numeric fields
        ' default to their current value and keep it.
        mUscita.Definita = GetPrivateProfileInt(strSezione, "Definita", 0, NomeProFile) <> 0
        mUscita.Assegnata = GetPrivateProfileInt(strSezione, "Assegnata", 0, NomeProFile) <> 0
        mUscita.Manuale = GetPrivateProfileInt(strSezione, "Manuale", 0, NomeProFile) <> 0
        mUscita.IgnoraTempoPartSet = GetPrivateProfileInt(strSezione, "IgnoraTempoPartSet", 0, NomeProFile) <> 0
        mUscita.Esclusa = GetPrivateProfileInt(strSezione, "Esclusa", 0, NomeProFile) <> 0
        mUscita.ModuloUscite = GetPrivateProfileInt(strSezione, "ModuloUscite", mUscita.ModuloUscite, NomeProFile)
        mUscita.Morsetto = GetPrivateProfileInt(strSezione, "Morsetto", mUscita.Morsetto, NomeProFile)
        mUscita.Area = GetPrivateProfileInt(strSezione, "Area", 0, NomeProFile)
        mUscita.Tipo = GetPrivateProfileInt(strSezione, "Tipo", mUscita.Tipo, NomeProFile)
        mUscita.Stato = GetPrivateProfileInt(strSezione, "Stato", mUscita.Stato, NomeProFile)
        mUscita.Sicurezza = GetPrivateProfileInt(strSezione, "Sicurezza", mUscita.Sicurezza, NomeProFile)
        mUscita.RitardoAttivazione = GetPrivateProfileInt(strSezione, "RitardoAttivazione", mUscita.RitardoAttivazione, NomeProFile)
        mUscita.UMRitardoAttivazione = GetPrivateProfileInt(strSezione, "UMRitardoAttivazione", mUscita.UMRitardoAttivazione, NomeProFile)
        mUscita.Durata = GetPrivateProfileInt(strSezione, "Durata", mUscita.Durata, NomeProFile)
        mUscita.UMDurata = GetPrivateProfileInt(strSezione, "UMDurata", mUscita.UMDurata, NomeProFile)
        ' The slots keep their lengths (the record's): a missing list leaves them as they are.
        GetPrivateProfileString(strSezione, "EvLinee", "", s, 0, NomeProFile)
        v = s.Split(","c)
        ' Math.Min caps the copy at the record's slot count, so extra items are ignored and a
        ' short list fills only the first slots.
        For i = 0 To Math.Min(v.Length, mUscita.EvLinee.Length) - 1
            ' CByte throws on text that is not a number or lies outside 0-255, and CShort below
            ' does the same outside its range.
            If v(i) <> "" Then mUscita.EvLinee(i) = CByte(v(i))
        Next
        GetPrivateProfileString(strSezione, "EvAnomalie", "", s, 0, NomeProFile)
        v = s.Split(","c)
        For i = 0 To Math.Min(v.Length, mUscita.EvAnomalie.Length) - 1
            If v(i) <> "" Then mUscita.EvAnomalie(i) = CShort(v(i))
        Next
        GetPrivateProfileString(strSezione, "EvUscita", "", s, 0, NomeProFile)
        LeggiCodiciEventi(s)
    End Sub

    ''' <summary>A DEFENDER's events (EvUscita) as the codes of their two characters: "5,0,7,0".</summary>
    Private Function CodiciEventi() As String
        Dim Codici As New List(Of String)
        If EvUscita IsNot Nothing Then
            For Each e As String In EvUscita
                ' Asc of the first and the last character, so an event "AB" becomes "65,66".
                Codici.Add(Asc(Left(e, 1)) & "," & Asc(Right(e, 1)))
            Next
        End If
        Return String.Join(",", Codici)
    End Function

    ''' <summary>Sets EvUscita from the codes CodiciEventi gives; the count stays EvAnomalie(0)'s.</summary>
    Private Sub LeggiCodiciEventi(ByVal Codici As String)
        ' An empty string keeps the current events.
        If Codici = "" Then Exit Sub
        Dim c() As String = Codici.Split(","c)
        ' Two codes make one event: "5,0,7,0" gives EvUscita(0 To 1). An odd trailing code is
        ' dropped, and a single code gives an empty array.
        ReDim EvUscita(c.Length \ 2 - 1)
        For i As Integer = 0 To UBound(EvUscita)
            ' Chr turns each code back into a character, so the list round-trips with
            ' CodiciEventi.
            EvUscita(i) = Chr(CInt(c(2 * i))) & Chr(CInt(c(2 * i + 1)))
        Next
    End Sub

#End Region

#Region "Proprieta' e metodi accessibili con indice"

#End Region

#Region "Funzioni deprecate - lasciate solo per compatibilita"

#End Region

#Region "Proprieta' e metodi"
    ''' <summary>
    ''' The getter trims. The setter stores the text as given and, unlike most setters, raises no
    ''' flag and resets no CRC.
    ''' </summary>
    Public Property Descrizione() As String
        Get
            Descrizione = Trim(mUscita.Descrizione)
        End Get
        Set(ByVal value As String)
            mUscita.Descrizione = value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Nome = Trim(mUscita.Nome)
        End Get
        Set(ByVal Value As String)
            ' Compares trimmed text with StrComp's default binary compare, so "uscita" to "Uscita"
            ' counts as a change but a trailing space does not. A change flags the names table,
            ' not the record's ToBeSend, and resets CRC 57 on CE64 or 47 on DEFENDER. The name is
            ' stored in every case.
            If StrComp(Trim(mUscita.Nome), Trim(Value)) <> 0 AndAlso mParent IsNot Nothing Then
                If mParent.EditEnabled Then
                    mParent.ToBeSent_Nomi(1) = True
                    Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                        Case PanelFamily.CE64
                            mParent.AzzeraCRC(57)
                        Case PanelFamily.DEFENDER
                            mParent.AzzeraCRC(47)
                        Case Else
                    End Select
                End If
            End If
            mUscita.Nome = Value
        End Set
    End Property

    Public Property Numero() As Short
        Get
            Numero = mUscita.Numero
            ' Reading the number also refreshes strSezione, which is one of the two ways Esporta
            ' and Importa get their section name.
            strSezione = GetLocaleString(IDLingua, "str" & 1160) & " " & mUscita.Numero
        End Get
        Set(ByVal Value As Short)
            If mUscita.Numero <> Value Then
                mUscita.ToBeSend = True
                ' This runs before the new number is stored, so on CE64 the CRC reset is
                ' the one chosen by the old number.
                AzzeraCRCUscita()
            End If
            mUscita.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str" & 1160) & " " & mUscita.Numero
        End Set
    End Property

    Public Property Definita() As Boolean
        Get
            Definita = mUscita.Definita
        End Get
        Set(ByVal Value As Boolean)
            If mUscita.Definita <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.Definita = Value
            ' Undefining clears Assegnata directly in the record, bypassing the Assegnata setter,
            ' so no area is flagged by this.
            If Value = False Then
                mUscita.Assegnata = False
            End If
        End Set
    End Property

    Public ReadOnly Property Parent() As CCentrale
        Get
            Parent = mParent
        End Get
    End Property

    Public Property Area() As Byte
        Get
            Area = mUscita.Area
        End Get
        Set(ByVal Value As Byte)
            ' Everything in this branch reads mUscita.Area before it is overwritten below, which
            ' is how both the old and the new area get flagged; the output's own record carries
            ' its area, so the output is flagged too.
            If mUscita.Area <> Value AndAlso mParent IsNot Nothing Then
                mUscita.ToBeSend = True
                ' Without edit mode only the record's flag is set, and areas and CRCs are left
                ' alone.
                If mParent.EditEnabled Then
                    Dim tmpArea As CArea
                    Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                        Case PanelFamily.CE64
                            ' A value of 255 on either side resets index 1 instead of the per-area
                            ' indexes.
                            If Value = 255 Or mUscita.Area = 255 Then
                                MsgBox("??")
                                mParent.AzzeraCRC(1)
                            Else
                                ' On CE64 the CRC index for an area is area*2-1, so area 3
                                ' resets index 5. Area 0 resets nothing here.
                                If Value > 0 Then mParent.AzzeraCRC(Value * 2 - 1)
                                If mUscita.Area > 0 Then mParent.AzzeraCRC(mUscita.Area * 2 - 1)
                            End If
                        Case PanelFamily.DEFENDER
                            ' DEFENDER resets the same index 3 for any area change.
                            mParent.AzzeraCRC(3)
                    End Select
                    If (mUscita.Area <> 0) And (mUscita.Area <> 255) Then
                        ' Area keys are "A" plus two digits, so area 4 is "A04". Areas 0 and 255
                        ' have no record.
                        tmpArea = mParent.Aree.Item("A" & VB6.Format(mUscita.Area, "00"))
                        tmpArea.ToBeSend = True
                    End If
                    If (Value <> 0) And (Value <> 255) Then
                        tmpArea = mParent.Aree.Item("A" & VB6.Format(Value, "00"))
                        tmpArea.ToBeSend = True
                    End If
                    If Value = 255 Or mUscita.Area = 255 Then
                        ' A value of 255 on either side flags every area from 1 to NMAX_AREE.
                        For Ind As Short = 1 To NMAX_AREE
                            tmpArea = mParent.Aree.Item("A" & VB6.Format(Ind, "00"))
                            tmpArea.ToBeSend = True
                        Next Ind
                    End If
                End If
            End If
            mUscita.Area = Value
        End Set
    End Property

    Public Property ModuloUscite() As Short
        Get
            ModuloUscite = mUscita.ModuloUscite
        End Get
        Set(ByVal Value As Short)
            Dim modOut As CModuloInOut = Nothing
            ' The module key is "O" plus two digits, so module 3 is "O03". Nothing is flagged
            ' unless the parent is editable and that module exists. The new module is flagged, not
            ' the old one, and the record's own ToBeSend is not set here.
            If mParent IsNot Nothing AndAlso mParent.EditEnabled AndAlso mParent.ModuliOutput.Contains(("O" & VB6.Format(Value, "00"))) Then
                modOut = DirectCast(mParent.ModuliOutput("O" & VB6.Format(Value, "00")), CModuloInOut)
            End If
            If modOut IsNot Nothing AndAlso mUscita.ModuloUscite <> Value Then
                modOut.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.ModuloUscite = Value
        End Set
    End Property
    Public Property Morsetto() As Short
        Get
            Morsetto = mUscita.Morsetto
        End Get
        Set(ByVal Value As Short)
            ' Like the setters that follow, a real change flags the record and resets the output
            ' CRC through AzzeraCRCUscita. Assigning the same value only stores it.
            If mUscita.Morsetto <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.Morsetto = Value
        End Set
    End Property
    Public Property Assegnata() As Boolean
        Get
            Assegnata = mUscita.Assegnata
        End Get
        Set(ByVal Value As Boolean)

            If mUscita.Assegnata <> Value Then
                mUscita.ToBeSend = True
                If mParent IsNot Nothing Then
                    ' Area 0 means no area and 255 all areas (no area record), so there is nothing to flag.
                    If (mUscita.Area <> 0) And (mUscita.Area <> 255) Then
                        Dim tmpArea As CArea = mParent.Aree.Item("A" & VB6.Format(mUscita.Area, "00"))
                        tmpArea.ToBeSend = True
                    End If
                End If
                ' The CRC reset is called even without a parent, because AzzeraCRCUscita checks
                ' for one itself.
                AzzeraCRCUscita()
            End If
            mUscita.Assegnata = Value

        End Set
    End Property
    Public Property Tipo() As Byte
        Get
            Tipo = mUscita.Tipo
        End Get
        Set(ByVal Value As Byte)
            If mUscita.Tipo <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.Tipo = Value
        End Set
    End Property
    Public Property Stato() As Byte
        Get
            Stato = mUscita.Stato
        End Get
        Set(ByVal Value As Byte)
            If mUscita.Stato <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.Stato = Value
        End Set
    End Property
    Public Property Sicurezza() As Byte
        Get
            Sicurezza = mUscita.Sicurezza
        End Get
        Set(ByVal Value As Byte)
            If mUscita.Sicurezza <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.Sicurezza = Value
        End Set
    End Property
    Public Property RitardoAttivazione() As Short
        Get
            RitardoAttivazione = mUscita.RitardoAttivazione
        End Get
        Set(ByVal Value As Short)

            If mUscita.RitardoAttivazione <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.RitardoAttivazione = Value

        End Set
    End Property

    ''' <summary>
    ''' On CE64, outputs 1–20 and 21–40 map to different CRC indexes, and numbers outside
    ''' these ranges reset none. DEFENDER uses a single index for output configuration.
    ''' </summary>
    Private Sub AzzeraCRCUscita()
        If mParent IsNot Nothing AndAlso mParent.EditEnabled Then
            Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                Case PanelFamily.CE64
                    ' For example, output 25 on CE64 resets index 21, while output 45 resets
                    ' nothing.
                    Dim n As Short = mUscita.Numero
                    If (n >= 1 AndAlso n <= 20) Then
                        mParent.AzzeraCRC(19) 'stato uscita
                    ElseIf (n >= 21 AndAlso n <= 40) Then
                        mParent.AzzeraCRC(21) 'stato uscita
                    End If
                Case PanelFamily.DEFENDER
                    mParent.AzzeraCRC(11) 'configurazione uscite
            End Select
        End If
    End Sub

    Public Property UMRitardoAttivazione() As Byte
        Get
            UMRitardoAttivazione = mUscita.UMRitardoAttivazione
        End Get
        Set(ByVal Value As Byte)
            If mUscita.UMRitardoAttivazione <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.UMRitardoAttivazione = Value
        End Set
    End Property
    Public Property Durata() As Short
        Get
            Durata = mUscita.Durata
        End Get
        Set(ByVal Value As Short)
            If mUscita.Durata <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.Durata = Value
        End Set
    End Property
    Public Property UMDurata() As Byte
        Get
            UMDurata = mUscita.UMDurata
        End Get
        Set(ByVal Value As Byte)
            If mUscita.UMDurata <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.UMDurata = Value
        End Set
    End Property
    ''' <summary>
    ''' Default indexed property. Slot 0 also serves as the DEFENDER event count that Salva and
    ''' Carica use, so changing it changes how many entries Salva writes. An Ind outside the
    ''' record's array throws.
    ''' </summary>
    Default Public Property EvAnomalie(ByVal Ind As Short) As Short
        Get
            Return mUscita.EvAnomalie(Ind)
        End Get
        Set(ByVal Value As Short)
            If mUscita.EvAnomalie(Ind) <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.EvAnomalie(Ind) = Value
        End Set
    End Property
    ''' <summary>
    ''' Indexed like EvAnomalie, over the record's byte array. Importa fills the same slots from a
    ''' comma list.
    ''' </summary>
    Public Property EvLinee(ByVal Ind As Short) As Byte
        Get
            EvLinee = mUscita.EvLinee(Ind)
        End Get
        Set(ByVal Value As Byte)

            If mUscita.EvLinee(Ind) <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.EvLinee(Ind) = Value

        End Set
    End Property

    ''' <summary>
    ''' The constructor sets this to "U", and AggiungiNodo uses it as the prefix of node keys and
    ''' text.
    ''' </summary>
    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mUscita.IDChar
        End Get
    End Property

    Public Property Manuale() As Boolean
        Get
            Manuale = mUscita.Manuale
        End Get
        Set(ByVal Value As Boolean)
            If mUscita.Manuale <> Value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.Manuale = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps to the record's IgnoraTempoPartSet field, which is the key Esporta and Importa use.
    ''' </summary>
    Public Property IngnoraPartSet() As Boolean
        Get
            IngnoraPartSet = mUscita.IgnoraTempoPartSet
        End Get
        Set(ByVal value As Boolean)
            If mUscita.IgnoraTempoPartSet <> value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.IgnoraTempoPartSet = value
        End Set
    End Property

    Public Property Esclusa() As Boolean
        Get
            Return mUscita.Esclusa
        End Get
        Set(ByVal value As Boolean)
            If mUscita.Esclusa <> value Then
                mUscita.ToBeSend = True
                AzzeraCRCUscita()
            End If
            mUscita.Esclusa = value
        End Set
    End Property

    ''' <summary>
    ''' Assigns the flag directly, with no CRC reset, so a caller can clear it without marking
    ''' anything as changed.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            Return mUscita.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            mUscita.ToBeSend = Value
        End Set
    End Property
#End Region

#Region "Gestione della parte grafica"

    ''' <summary>
    ''' Adds a node only when the output is visible in this tree. Families other than CE64
    ''' and DEFENDER add nothing. mParent must be set.
    ''' </summary>
    Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Radice Is Nothing Then Exit Sub

        Dim NomeNodo As String
        Dim TxtNodo As String
        Dim IndImage As Short
        Dim Visibile As Boolean
        Dim curNode As TreeNode
        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
            Case PanelFamily.CE64
                ' Panel tree: the key is IDChar plus the two-digit number, e.g. "U05". Other
                ' trees: the key is IDChar plus module*100+terminal in three digits, so module 2
                ' terminal 4 gives "U204".
                If tvwCorr.Name = "trvwCentrale" Then
                    Visibile = mUscita.Assegnata
                    NomeNodo = mUscita.IDChar & VB6.Format(mUscita.Numero, "00")
                    TxtNodo = mUscita.IDChar & VB6.Format(mUscita.Numero, "00") & ": " & Trim(mUscita.Nome) & " - " & mUscita.IDChar & VB6.Format(mUscita.Numero, "00")
                Else
                    Visibile = mUscita.Definita
                    NomeNodo = mUscita.IDChar & VB6.Format(mUscita.ModuloUscite * 100 + mUscita.Morsetto, "000")
                    TxtNodo = GetLocaleString(IDLingua, "str" & 1165) & " " & VB6.Format(mUscita.Morsetto, "00") & ": " & Trim(mUscita.Nome) & " - " & mUscita.IDChar & VB6.Format(mUscita.Numero, "00")
                End If
                ' Image index: Tipo 2 gives 13 whatever Sicurezza is. Otherwise it is
                ' 2*Tipo+Sicurezza+9, so Tipo 1 with Sicurezza 1 gives 12.
                If mUscita.Tipo = 2 Then
                    IndImage = 2 * mUscita.Tipo + 9
                Else
                    IndImage = 2 * mUscita.Tipo + mUscita.Sicurezza + 9
                End If
                If Visibile Then
                    curNode = Radice.Nodes.Add(NomeNodo, TxtNodo, CInt(IndImage))
                End If
            Case PanelFamily.DEFENDER
                If tvwCorr.Name = "trvwCentrale" Then
                    ' On DEFENDER the panel tree also requires Definita.
                    Visibile = (mUscita.Assegnata And mUscita.Definita)
                    NomeNodo = mUscita.IDChar & VB6.Format(mUscita.Numero, "00")
                    TxtNodo = mUscita.IDChar & VB6.Format(mUscita.Numero, "00") & ": " & Trim(mUscita.Nome) & " - " & mUscita.IDChar & VB6.Format(mUscita.Numero, "00")
                Else
                    Visibile = mUscita.Definita
                    NomeNodo = mUscita.IDChar & VB6.Format(mUscita.ModuloUscite * 100 + mUscita.Morsetto, "000")
                    TxtNodo = GetLocaleString(IDLingua, "str" & 1165) & " " & VB6.Format(mUscita.Morsetto, "00") & ": " & Trim(mUscita.Nome) & " - " & mUscita.IDChar & VB6.Format(mUscita.Numero, "00")
                End If
                ' A module number equal to NMAX_MODULI_OUTPUT marks an output on the panel itself.
                ' Any other number must be a key present in ModuliOutput.
                If mUscita.ModuloUscite <> NMAX_MODULI_OUTPUT Then 'uscita Vulcano su modulo uscite
                    Dim modOut As CModuloInOut = DirectCast(mParent.ModuliOutput("O" & mUscita.ModuloUscite.ToString("00")), CModuloInOut)
                    ' Wireless modules use image 8 whatever the type and security.
                    If modOut.Wireless Then 'uscita Vulcano wireless su modulo uscite
                        'uscita DEFENDER wireless (++)
                        IndImage = 8
                    Else 'uscita Vulcano non wireless su modulo uscite
                        If mUscita.Tipo = 2 Then
                            IndImage = 2 * mUscita.Tipo + 9
                        Else
                            IndImage = 2 * mUscita.Tipo + mUscita.Sicurezza + 9
                        End If
                    End If
                Else ' uscite su centrale
                    If mUscita.Tipo = 2 Then
                        IndImage = 2 * mUscita.Tipo + 9
                    Else
                        IndImage = 2 * mUscita.Tipo + mUscita.Sicurezza + 9
                    End If
                End If
                If Visibile Then
                    curNode = Radice.Nodes.Add(NomeNodo, TxtNodo, CInt(IndImage))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Radice here is the output's own node. The selection is cleared first when it has the same
    ''' name. The node is removed only if Assegnata is set for the panel tree, or Definita for any
    ''' other tree.
    ''' </summary>
    Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Radice Is Nothing Then Exit Sub

        If tvwCorr.SelectedNode IsNot Nothing AndAlso tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If
        If tvwCorr.Name = "trvwCentrale" Then
            If mUscita.Assegnata = True Then
                Radice.Remove()
            End If
        Else
            If mUscita.Definita = True Then
                Radice.Remove()
            End If
        End If
    End Sub

#End Region

#Region "Collection e QueryInterface tra classi"

    Public Sub New(ByVal parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Defaults go straight into the record, so no setter flags anything or resets CRCs during
    ''' construction, and ToBeSend ends False. The 215-byte check guards the binary layout that
    ''' Salva and Carica assume, and a wrong size is only reported.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)

        Dim vTestStringa As rkUscita = New rkUscita
        mParent = parent
        If Len(vTestStringa) <> 215 Then
            Call MessageBox.Show(CStr(Me.ToString & " record size invalid " & Len(vTestStringa)))
        End If
        mUscita.Nome = ""
        mUscita.NomeModificato = False
        mUscita.Descrizione = ""
        mUscita.Initialize()
        mUscita.IDChar = "U"
        mUscita.Tipo = 2 'allarme
        mUscita.Stato = 0 'normale
        mUscita.IgnoraTempoPartSet = False
        mUscita.Sicurezza = 0 'normale (inserimento immediato)
        mUscita.RitardoAttivazione = 0
        mUscita.UMRitardoAttivazione = 1
        ' Defaults are alarm type 2, normal state and security, no activation delay, and a
        ' duration of 3 with unit code 1.
        mUscita.Durata = 3
        mUscita.UMDurata = 1
        mUscita.Manuale = False
        mUscita.ToBeSend = False

    End Sub
#End Region

End Class
