' Shows a panel's event log in a grid, read from one binary driver file per area.
' RiempiGrigliaEventi decodes fixed-size records from a file whose page marker is &H16.
' RiempiGrigliaEventiNP decodes variable-length events, ten per group file marked &H88, and
' appends each group below the previous one. Both write rows through add_events and use the shared
' mEvArea to choose which events to show. The area radio buttons set mEvArea and refill the grid,
' the load handler limits those buttons to the session user's area, and a double-click passes a
' row's code columns to frmAdvanceEventi.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports CE64TDriver.Costanti
Imports System.Math
Imports Pelromex.Utils
Partial Friend Class frmEventi
    Inherits System.Windows.Forms.Form
    '-----------------------------------------------------------------------------------
    '   ---- Routine per la Gestione Eventi
    '-----------------------------------------------------------------------------------

    Private Sub fgrdEventi_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fgrdEventi.DoubleClick
        ' Any failure while reading the row goes to the Catch and suppresses the dialog, including
        ' having no current row or clicking a "!" padding row whose cells cannot convert to Byte.
        Dim row As DataGridViewRow = fgrdEventi.CurrentRow()
        Dim j As Short
        Dim descrEvento As String
        Dim Err As Boolean
        Dim area As Byte
        Dim par1 As Byte
        Dim par2(7) As Byte
        Dim s As String
        Err = False
        Try
            ' The row header holds the label set by add_events; cells 3 and 4 are the code pair
            ' handed to EventoMultiplo, and cell 5 is the parameter string.
            j = row.HeaderCell.Value
            descrEvento = row.Cells(0).Value
            s = row.Cells(1).Value
            area = row.Cells(3).Value
            par1 = row.Cells(4).Value
            ' Cell 5 is split into eight 3-character fields spaced 4 apart, skipping one separator
            ' each: in "001-002-003-..." field 2 is Mid(s, 9, 3) = "003". A shorter string leaves
            ' a field empty, which fails conversion and cancels the dialog.
            For I = 0 To 7
                par2(I) = Mid(row.Cells(5).Value, _
                              1 + 4 * I, 3)
            Next I
        Catch ex As Exception
            descrEvento = ""
            s = ""
            Err = True
        End Try
        '-----------------------------------------------------------------------------------
        '   Se devo visualizzare gli eventi multipli
        '-----------------------------------------------------------------------------------
        If Not Err Then
            ' The detail dialog opens, modally, only for codes where EventoMultiplo returns
            ' something other than a single space.
            If Not EventoMultiplo(area, par1) = " " Then
                frmAdvanceEventi.RiempiGrigliaAdvanceEventi(j, descrEvento, s, area, par1, par2)
                frmAdvanceEventi.ShowDialog()
            End If
        End If
    End Sub

    Private Sub frmEventi_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Disponibile reads this flag, and FormClosed clears it again.
        mDisponibile = True
    End Sub

    Private Sub Form_Initialize_Renamed()
    End Sub

    Private Sub frmEventi_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Runs before any read fills mEventoNP's fields and its Tipo bytes.
        mEventoNP.Initialize()
        '-----------------------------------------------------------------------------------
        ' permessi area
        '-----------------------------------------------------------------------------------
        Dim MaxIx As Short
        Dim i As Short
        ' The shared CentraleXEventi is built only once and is reused when the form loads again.
        If CentraleXEventi Is Nothing Then
            CentraleXEventi = New CCentrale  'serve per leggere nella locpath
            AggiornaModello(fmainform.ModelloDaCentrale, "2.5")
            CentraleXEventi.CreaStruttura()
        End If
        Select Case GetFamigliaCentrale(fmainform.ModelloDaCentrale)
            Case 0 'PanelFamily.CE64
                ' MaxIx is the first character of the session user code. A 0 or 9 gives access to
                ' every area, and any other digit n gives access only to option n-1.
                MaxIx = VB.Left(fmainform.CodiceUtenteSessione, 1)
                For i = 0 To 7
                    ' The panel model decides which options are visible: model 0 shows all eight,
                    ' model 1 only the first two, and model 2 hides the whole frame.
                    Select Case fmainform.ModelloDaCentrale
                        Case 0
                            optAreaEv(i).Visible = True
                            fraAree.Visible = True
                        Case 1
                            fraAree.Visible = True
                            If i > 1 Then optAreaEv(i).Visible = False
                        Case 2
                            fraAree.Visible = False
                    End Select
                    'se area 0 li abilito tutti e metto in testa la checkstate
                    'altrimenti metto il checkstate solo alla sua area
                    If MaxIx = 9 Or MaxIx = 0 Then
                        optAreaEv(i).Enabled = True
                        ' Checking an option that was unchecked raises optAreaEv_CheckedChanged,
                        ' which sets mEvArea and loads that area's events while the form is still
                        ' loading.
                        optAreaEv(i).Checked = IIf(i = 0, CheckState.Checked, CheckState.Unchecked)
                    Else
                        ' Example: a user code starting with 3 enables and checks only
                        ' optAreaEv(2). The other options are disabled, so the user cannot switch
                        ' area.
                        If MaxIx = i + 1 Then
                            optAreaEv(i).Enabled = True
                            optAreaEv(i).Checked = True
                        Else
                            optAreaEv(i).Enabled = False
                            optAreaEv(i).Checked = False
                        End If
                    End If
                Next


            Case 1 'PanelFamily.DEFENDER
                fraAree.Visible = False
                optAreaEv(i).Enabled = False

        End Select
        AggiornaStringhe(Me)
        cmdEventi.Enabled = False
        cmdEsportaEventi.Enabled = False
        cmdEsportaEventi.Enabled = True
        ' Only the CE64 family fills the grid here, using the area chosen by the options above.
        If fmainform.FamigliaCentrale = PanelFamily.CE64 Then
            RiempiGrigliaEventi()
        End If
        With Me
            ' The window starts at 500,200 twips and is 200 twips shorter than the main window's
            ' area for child windows (its Parent, below the menu and toolbars, above the status bar).
            .SetBounds(TwipsToPixelsX(500), _
                       TwipsToPixelsY(200), _
            TwipsToPixelsX(PixelsToTwipsX(.fgrdEventi.Width) + 100), _
            TwipsToPixelsY(PixelsToTwipsY(.Parent.ClientSize.Height) - 200))
        End With
    End Sub
    Private Sub frmEventi_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        With Me
            ' A normal window's width is forced to the grid width plus 200 twips, so only the height
            ' follows the user (a maximised one keeps the width the main window gives it). The grid
            ' fills the height left above the button panel.
            If .WindowState = FormWindowState.Normal Then .Width = CInt(TwipsToPixelsX(PixelsToTwipsX(.fgrdEventi.Width) + 200))
            .fgrdEventi.Left = 0
            .fgrdEventi.Top = 0
            ' The grid takes the client height minus the button panel and a 100-twip gap.
            .fgrdEventi.Height = CInt(ClientRectangle.Height - .picEventi.Height - TwipsToPixelsY(100))
            ' The buttons are right-aligned inside picEventi. cmdEventi sits 100 twips from its
            ' right edge, and cmdEsportaEventi sits 100 twips to the left of cmdEventi.
            .cmdEventi.Left = CInt(TwipsToPixelsX(PixelsToTwipsX(.picEventi.Width) - PixelsToTwipsX(.cmdEventi.Width) - 100))
            .cmdEsportaEventi.Left = CInt(TwipsToPixelsX(PixelsToTwipsX(.cmdEventi.Left) - PixelsToTwipsX(.cmdEsportaEventi.Width) - 100))
        End With
    End Sub

    ''' <summary>
    ''' Clears the grid and lays out the seven CE64 columns: date, area and description, then the
    ''' raw Ev., Par1, Par2 and Par3 values.
    ''' </summary>
    Private Sub IntestaGrigliaEventi()
        With fgrdEventi
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowDrop = False
            .Rows.Clear()
            .ColumnCount = 7
            .Columns(0).HeaderCell.Value = GetLocaleString(IDLingua, "str1961")
            .Columns(1).HeaderCell.Value = GetLocaleString(IDLingua, "str1051")
            .Columns(2).HeaderCell.Value = GetLocaleString(IDLingua, "str1070")
            .Columns(3).HeaderCell.Value = "Ev."
            .Columns(4).HeaderCell.Value = "Par1"
            .Columns(5).HeaderCell.Value = "Par2"
            .Columns(6).HeaderCell.Value = "Par3"

            Dim ColumnWidth() As Integer
            Dim ColumnAlign() As System.Windows.Forms.DataGridViewContentAlignment
            Dim i As Short
            Dim Test As Short

            Test = 350
            ' Index 0 of both arrays is for the row header and index i is for column i-1, so the
            ' 8000-twip entry widens column 2, the description.
            ReDim ColumnWidth(7)
            ColumnWidth(0) = 800
            ColumnWidth(1) = 2000
            ColumnWidth(2) = 600
            ColumnWidth(3) = 8000
            ColumnWidth(4) = 600
            ColumnWidth(5) = 600
            ColumnWidth(6) = 600
            ColumnWidth(7) = 600

            ReDim ColumnAlign(7)
            '--- per ogni riga l'allineamento
            ColumnAlign(0) = DataGridViewContentAlignment.MiddleCenter
            ColumnAlign(1) = DataGridViewContentAlignment.MiddleCenter
            ColumnAlign(2) = DataGridViewContentAlignment.MiddleCenter
            ColumnAlign(3) = DataGridViewContentAlignment.MiddleLeft
            ColumnAlign(4) = DataGridViewContentAlignment.MiddleLeft
            ColumnAlign(5) = DataGridViewContentAlignment.MiddleLeft
            ColumnAlign(6) = DataGridViewContentAlignment.MiddleLeft
            ColumnAlign(7) = DataGridViewContentAlignment.MiddleLeft

            .RowHeadersWidth = CInt(TwipsToPixelsX(ColumnWidth(0)))
            .RowHeadersDefaultCellStyle.Alignment = ColumnAlign(0)
            For i = 1 To .ColumnCount
                .Columns(i - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(i - 1).DefaultCellStyle.Alignment = ColumnAlign(i)
                .Columns(i - 1).Width = TwipsToPixelsX(ColumnWidth(i))
                ' The total width adds the column widths to a 350-twip base and leaves out the row
                ' header: 350 + 2000 + 600 + 8000 + 4 × 600 = 13350 twips. Load and Resize then
                ' size the form from this grid width.
                Test = Test + ColumnWidth(i)
            Next i
            .Width = TwipsToPixelsX(Test)
        End With
    End Sub

    ''' <summary>
    ''' NP layout: the date, the description and the EventoMultiplo text are visible, while the
    ''' code, the sub-code and the Tipo string go into three hidden columns.
    ''' </summary>
    Private Sub IntestaGrigliaEventiNP()
        With fgrdEventi
            .Rows.Clear()
            .ColumnCount = 6
            .Columns(0).HeaderCell.Value = GetLocaleString(IDLingua, "str1961")
            .Columns(1).HeaderCell.Value = GetLocaleString(IDLingua, "str1070")
            .Columns(2).HeaderCell.Value = GetLocaleString(IDLingua, "str8060")
            .Columns(3).HeaderCell.Value = ""
            .Columns(4).HeaderCell.Value = ""
            .Columns(5).HeaderCell.Value = ""
            Dim ColumnWidth() As Integer
            Dim ColumnAlign() As System.Windows.Forms.DataGridViewContentAlignment
            Dim i As Short
            Dim Test As Short

            Test = 350
            ReDim ColumnWidth(6)
            ColumnWidth(0) = 800
            ColumnWidth(1) = 1800
            ColumnWidth(2) = 8000
            ColumnWidth(3) = 1800
            ColumnWidth(4) = 0
            ColumnWidth(5) = 0
            ColumnWidth(6) = 0

            ReDim ColumnAlign(6)
            '--- per ogni riga l'allineamento
            ColumnAlign(0) = DataGridViewContentAlignment.MiddleCenter
            ColumnAlign(1) = DataGridViewContentAlignment.MiddleCenter
            ColumnAlign(2) = DataGridViewContentAlignment.MiddleLeft
            ColumnAlign(3) = DataGridViewContentAlignment.MiddleCenter
            ColumnAlign(4) = DataGridViewContentAlignment.MiddleLeft
            ColumnAlign(5) = DataGridViewContentAlignment.MiddleLeft
            ColumnAlign(6) = DataGridViewContentAlignment.MiddleLeft

            .RowHeadersWidth = CInt(TwipsToPixelsX(ColumnWidth(0)))
            .RowHeadersDefaultCellStyle.Alignment = ColumnAlign(0)
            For i = 1 To .ColumnCount
                .Columns(i - 1).DefaultCellStyle.Alignment = ColumnAlign(i)
                .Columns(i - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Zero-width columns are hidden (a grid column takes no width below its minimum)
                ' but still hold Codice, SubCodice and Tipo, which the double-click reads.
                If ColumnWidth(i) = 0 Then
                    .Columns(i - 1).Visible = False
                    .Columns(i - 1).Resizable = DataGridViewTriState.NotSet
                    .Columns(i - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                Else
                    .Columns(i - 1).Width = TwipsToPixelsX(ColumnWidth(i))
                End If
                Test = Test + ColumnWidth(i)
            Next i
            ' Hidden columns add 0, so the grid is 350 + 1800 + 8000 + 1800 = 11950 twips wide.
            .Width = TwipsToPixelsX(Test)
        End With
    End Sub
    ''' <summary>
    ''' Pads with "!" rows up to row pos, then appends the given cells and labels that row with pos.
    ''' For example, with 3 rows and pos 5 two "!" rows fill rows 3 and 4 and the data goes to row 5,
    ''' labelled "5".
    ''' </summary>
    Private Sub add_events(ByRef dgv As DataGridView, ByVal pos As Integer, ByVal ParamArray cols() As String)
        While pos > dgv.RowCount
            ' The "!" cells cannot convert to Byte, so double-clicking a padding row opens
            ' nothing.
            dgv.Rows.Add("!", "!", "!", "!", "!", "!")
        End While
        dgv.Rows.Add(cols)
        ' The double-click reads this label back as the event position j.
        dgv.Rows(dgv.RowCount - 1).HeaderCell.Value = CStr(pos)
    End Sub
    ''' <summary>
    ''' Reads the current area's file again on every call and rebuilds the grid from scratch.
    ''' </summary>
    Sub RiempiGrigliaEventi()
        Dim k As String  'Informazione Evento
        Dim Anno As String
        Dim Mese As String
        Dim Data As String
        Dim Ora As String
        Dim Minuto As String
        Dim Pagina As Byte
        Dim NumeroEventi As Byte
        Dim Indice As Short
        Dim IndiceIniziale As Short = 4
        Dim dE As Date
        Dim vsIdx As Short
        Dim pos As Byte

        NumeroFile = FreeFile()
        ' The file for area mEvArea + 1 stores an end offset in bytes 1-2 and the page marker in
        ' byte 3; that offset minus one bounds where records may start.
        NomeFile = DRV_EVNT_FILE(NEW_DRV_PATH, mEvArea + 1)
        FileOpen(NumeroFile, NomeFile, OpenMode.Binary)
        SafeFGet(NumeroFile, Pagina, 3)
        ' Only page marker &H16 sets the last offset and row numbering. Otherwise (an area never
        ' read: its file is empty, and SafeFGet leaves 0) the loop below reads no event.
        If Pagina = &H16 Then
            FileGet(NumeroFile, Indice, 1)
            'può succedere che non sia 0
            Indice = Indice - 1
            NumeroEventi = Indice \ Len(mEvento)
            ' The first event takes the grid's first row, 0 (the header is no row of it).
            pos = 0
        End If
        IntestaGrigliaEventi()

        'Riempimento della Griglia Eventi
        For vsIdx = IndiceIniziale To Indice Step Len(mEvento)
            ' Records start at byte 4 and are read whole, one every Len(mEvento) bytes, up to the
            ' bound. For example, with a record length of 10 and a stored offset of 34 (33 after
            ' the decrement), records are read at 4, 14 and 24.
            FileGet(NumeroFile, mEvento, vsIdx)

            ' In this format the year is stored as an offset from 2004; the NP format uses 2000.
            Anno = Format(mEvento.Anno_Offset + 2004, "0000")
            Mese = Format(mEvento.Mese, "00")
            Data = Format(mEvento.Giorno, "00")
            Ora = Format(mEvento.Ora, "00")
            Minuto = Format(mEvento.Minuto, "00")
            'Visualizzazione dell'evento
            'skip degli eventi x gli altri settori
            'Se si prova a visualizzare l'altrui area si provocano delle anomalie
            If mEvento.Area = 15 Or mEvento.Area = mEvArea Then
                k = ""
                dE = New Date(CInt(Anno), CInt(Mese), CInt(Data), CInt(Ora), CInt(Minuto), 0)
                ' Area 15 events show "S" and the others show the 1-based area number. pos counts
                ' only shown rows, so it always equals RowCount here and add_events never pads.
                add_events(fgrdEventi, pos, _
                               Format(dE, "dd/MM/yyyy HH:mm"), IIf(mEvento.Area = 15, "S", mEvento.Area + 1), _
                               StringaEvento(),
                               mEvento.Evento, mEvento.Codice, mEvento.Partizione, mEvento.Varie)
                pos += 1
            End If
        Next vsIdx
        cmdEsportaEventi.Enabled = True
        FileClose(NumeroFile)

    End Sub
    ''' <summary>
    ''' Reads one byte at RecordNumber, or at the current position when RecordNumber is -1. Any
    ''' exception is replaced by DefV, so one bad read does not stop the listing.
    ''' </summary>
    Sub SafeFGet(ByVal FileNumber As Integer, ByRef Value As Byte, Optional ByVal RecordNumber As Long = -1, Optional ByVal DefV As Byte = 0)
        Try
            FileGet(FileNumber, Value, RecordNumber)
        Catch ex As Exception
            Value = DefV
        End Try
    End Sub
    ''' <summary>
    ''' Appends the events of group Group. Group 0 alone clears and lays out the grid, so the calls
    ''' have to start with it, and rows for group g are labelled from 10 × g upward.
    ''' </summary>
    Sub RiempiGrigliaEventiNP(ByVal Group As Integer)
        Dim Anno As String
        Dim Mese As String
        Dim Data As String
        Dim Ora As String
        Dim Minuto As String
        Dim Indice As Short
        Dim Pagina As Byte
        Dim EventiPagina As Byte
        Dim a As Short
        Dim e As Short
        Dim dE As Date

        Dim StrDate As String

        Dim indexFine As Integer
        Dim pos As Byte

        NomeFile = DRV_EVNT_FILE(NEW_DRV_PATH, Group + 1)
        NumeroFile = FreeFile()
        FileOpen(NumeroFile, NomeFile, OpenMode.Binary)
        FileGet(NumeroFile, Indice, 1)
        'può succedere che non sia 0
        FileGet(NumeroFile, Pagina, 3)
        FileGet(NumeroFile, EventiPagina, 4)
        ' Marker &H88 means ten events starting at byte 5, with e = 10 × Group as the first row
        ' label (20 for Group 2). Any other marker leaves pos at 0, so the loop reads nothing and
        ' adds no row.
        If Pagina = &H88 Then
            pos = 10
            e = CShort(Group) * pos
            a = 4
        End If
        If Group = 0 Then
            IntestaGrigliaEventiNP()
        End If
        For I1 As Short = 1 To pos

            ' The event fields are single bytes at offsets 1 to 8 after a. Each is read through
            ' SafeFGet, so an unreadable byte becomes 0.
            SafeFGet(NumeroFile, mEventoNP.Anno_Offset, a + 1, 0)
            Anno = Format(mEventoNP.Anno_Offset + 2000, "0000")
            SafeFGet(NumeroFile, mEventoNP.Mese, a + 2, 0)
            Mese = Format(mEventoNP.Mese, "00")
            SafeFGet(NumeroFile, mEventoNP.Giorno, a + 3, 0)
            Data = Format(mEventoNP.Giorno, "00")
            SafeFGet(NumeroFile, mEventoNP.Ora, a + 4, 0)
            Ora = Format(mEventoNP.Ora, "00")
            SafeFGet(NumeroFile, mEventoNP.Minuto, a + 5, 0)
            Minuto = Format(mEventoNP.Minuto, "00")
            SafeFGet(NumeroFile, mEventoNP.Area, a + 6, 0)
            SafeFGet(NumeroFile, mEventoNP.Codice, a + 7, 0)
            SafeFGet(NumeroFile, mEventoNP.SubCodice, a + 8, 0)

            ' LunghezzaDatiEvento gives the event's length in bytes, which decides how many Tipo
            ' bytes follow and where the next event starts. For a length of 10, Tipo(0) and
            ' Tipo(1) come from a+9 and a+10, Tipo(2) to Tipo(7) are zeroed, and a advances by 10.
            indexFine = LunghezzaDatiEvento(mEventoNP.Codice)

            For I As Short = 0 To 7
                If indexFine >= 9 + I Then
                    SafeFGet(NumeroFile, mEventoNP.Tipo(I), a + 9 + I, 0)
                Else
                    mEventoNP.Tipo(I) = 0
                End If
            Next I

            a = a + indexFine
            '-----------------------------------------------------------------------------------------------------------------------
            '  Pulizia delle Date non valide
            '-----------------------------------------------------------------------------------------------------------------------
            Select Case mEventoNP.Codice
                ' Events with code 0 always show 01/01/2000 00:00, whatever date is stored.
                Case 0
                    ' fissando le date nell'anagrafica nelle telefonate ricevute, deve avere il sopravvento sul display centrale
                    ' se il display centrale è errato, suppongo che l'utente lo aggiusti con programmer a tasti di Sicurezza
                    Minuto = "00"
                    Ora = "00"
                    Data = "01"
                    Mese = "01"
                    Anno = "2000"
            End Select
            '-----------------------------------------------------------------------------------------------------------------------
            'Visualizzazione dell'evento
            'Se si prova a visualizzare l'altrui area si provocano delle anomalie

            '===== tolta la visualizzazione dell'area  ===== 
            '===== ce ne deve essere una sola x copia    ===== 
            '===== della centrale vicina alla sua        =====

            If mEventoNP.Area = 255 Or (mEventoNP.Area = mEvArea) Then
                ' Only events of area 255 or of the selected area are shown. A day or month of 0
                ' is raised to 1 so that the Date can be built.
                dE = #12/30/1899#
                If Format(Data, "00") = "00" Then
                    Data = "01"
                End If
                If Format(Mese, "00") = "00" Then
                    Mese = "01"
                End If
                Try
                    ' IDLingua 1000 shows month-first order; every other language is day-first.
                    If IDLingua = 1000 Then
                        StrDate = Mese & "/" & Data & "/" & Anno & " " & Ora & ":" & Minuto
                        dE = New Date(CInt(Anno), CInt(Mese), CInt(Data), CInt(Ora), CInt(Minuto), 0)
                    Else
                        StrDate = Data & "/" & Mese & "/" & Anno & " " & Ora & ":" & Minuto
                        dE = New Date(CInt(Anno), CInt(Mese), CInt(Data), CInt(Ora), CInt(Minuto), 0)
                    End If
                Catch ex As Exception
                    ' Any date that cannot be built falls back to 01/01/2000 00:00 rather than
                    ' dropping the event.
                    dE = CDate("01/01/2000 00:00")
                End Try

                ' The text is rebuilt from dE so that it shows the fallback date when that was
                ' used, in the same language-dependent order.
                If IDLingua = 1000 Then
                    StrDate = Format(dE.Month, "00") & "/" & _
                        Format(dE.Day, "00") & "/" & _
                        dE.Year & " " & _
                        Format(dE.Hour, "00") & ":" & _
                        Format(dE.Minute, "00")
                Else
                    StrDate = Format(dE.Day, "00") & "/" & _
                        Format(dE.Month, "00") & "/" & _
                        dE.Year & " " & _
                        Format(dE.Hour, "00") & ":" & _
                        Format(dE.Minute, "00")
                End If

                ' Row label e advances only for shown events, so the rows a group does not use are
                ' later filled with "!" by add_events. For example, if group 0 shows 7 events,
                ' Group 1 first pads rows 7 to 9 and then adds its first event as row 10.
                add_events(fgrdEventi, e, StrDate, StringaEventoNP(), EventoMultiplo(mEventoNP.Codice, mEventoNP.SubCodice),
                           mEventoNP.Codice, mEventoNP.SubCodice, evtTipo2String(mEventoNP.Tipo, "-"))
                e = e + 1
            End If

        Next I1

        cmdEsportaEventi.Enabled = True
        FileClose(NumeroFile)
    End Sub

    ''' <summary>
    ''' True from the form's activation until it closes.
    ''' </summary>
    Public Function Disponibile() As Boolean
        Disponibile = mDisponibile
    End Function

    ''' ----------------------------------------------------------
    ''' Form Close
    ''' ----------------------------------------------------------
    ''' 
    Private Sub frmEventi_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mDisponibile = False
    End Sub

    Private Sub optAreaEv_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAreaEv.CheckedChanged
        ' The event fires both for the option losing its check and for the one gaining it. Only
        ' the option gaining the check sets mEvArea to its index in the array and reloads the grid
        ' through the CE64 reader.
        If eventSender.Checked Then
            Dim Index As Short = optAreaEv.GetIndex(eventSender)
            mEvArea = Index
            RiempiGrigliaEventi()
        End If
    End Sub
End Class
