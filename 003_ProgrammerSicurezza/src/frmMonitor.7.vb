' Drives the monitor window for a connected panel, which sends area commands and switches between
' pages. Load resets the shared page, sub-page and selection indices, draws the current page and
' centres the window horizontally. Each of the first three command keys goes through the same path
' on every page. It picks an area, has CentraleXMonitor write ComArea.dat, and hands that file to
' fmainform.InviaCmdArea when it exists. Clicking an area frame sets the selected area, but only
' for the two models listed in the code. mDisponibile connects CloseSession and FormClosing, so
' that only a close by the user ends the session from here.
Option Strict Off
Option Explicit On

#Region "Imports"
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Pelromex.Utils
#End Region

Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"
    ''' <summary>
    ''' Scratch path reused by every command branch; it holds the ComArea.dat path between the
    ''' existence check and the send call.
    ''' </summary>
    Dim StrA As String

    ''' <summary>
    ''' True from Load until CloseSession clears it. Visualizzata returns it, and FormClosing tests
    ''' it to decide whether the close must end the session and request a disconnect.
    ''' </summary>
    Dim mDisponibile As Boolean
    ''' <summary>
    ''' Set to True on every Load, together with First.
    ''' </summary>
    Dim FirstPagina As Boolean

    ''' <summary>
    ''' Load sets this to -1, which no page index takes (AggiornaPaginaCorrente knows pages 0 to 7),
    ''' so it always differs from the first real page.
    ''' </summary>
    Dim OldPaginaAttiva As Short
    ''' <summary>
    ''' Selection indices are 1-based with 0 meaning nothing selected; AreaSelezionataAttiva is
    ''' turned into a 0-based byte before it goes to the panel, so area 3 is sent as 2.
    ''' </summary>
    Dim AreaSelezionataAttiva As Short
    Dim LineaSelezionataAttiva As Short
    Dim UscitaSelezionataAttiva As Short
    Dim TastieraSelezionataAttiva As Short
    Dim InseritoreSelezionatoAttivo As Short
    Dim ModuloLineeSelezionatoAttivo As Short
    Dim ModuloUsciteSelezionatoAttivo As Short
    Dim ModuloAusiliareSelezionatoAttivo As Short

    ''' <summary>
    ''' Lets other code ask whether the monitor is open and not already being closed through
    ''' CloseSession.
    ''' </summary>
    Public ReadOnly Property Visualizzata() As Boolean
        Get
            Visualizzata = mDisponibile
        End Get
    End Property

#End Region


    ' Init vars (keep these lines even if you don't want to use an event procedure)
    Private Sub Form_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Runs each time the form loads, so every reopening starts on page 0, sub-page 0 and no
    ''' selection, whatever state the previous session left.
    ''' </summary>
    Private Sub frmMonitor_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim LS As Form

        mDisponibile = True

        ' Both first-time flags are raised before any page is drawn below.
        First = True
        FirstPagina = True
        '---------------------------------------------
        PaginaAttiva = 0
        ' Kept apart from PaginaAttiva so the two differ until a page has been shown.
        OldPaginaAttiva = -1
        ' The sub-page indices, one per paged view, all start at the first sub-page, so area
        ' numbering in ObjFrameA_Click starts at 1.
        SubPaginaBAttiva = 0
        SubPaginaCAttiva = 0
        SubPaginaDAttiva = 0
        SubPaginaEAttiva = 0
        SubPaginaGAttiva = 0
        SubPaginaHAttiva = 0
        ' Zero in every selection index means none; the command keys test AreaSelezionataAttiva >
        ' 0 before sending anything.
        AreaSelezionataAttiva = 0
        LineaSelezionataAttiva = 0
        UscitaSelezionataAttiva = 0
        InseritoreSelezionatoAttivo = 0
        TastieraSelezionataAttiva = 0
        ModuloLineeSelezionatoAttivo = 0
        ModuloUsciteSelezionatoAttivo = 0
        ModuloAusiliareSelezionatoAttivo = 0
        '---------------------------------------------
        LS = Me
        ' Runs only after every index is reset, so AggiornaPaginaCorrente below draws page 0 from
        ' a clean state.
        AggiornaStringhe(LS)
        ' PaginaAttiva was just set to 0, so this always draws PaginaA on load.
        AggiornaPaginaCorrente()
        ' Converts to twips and back and sets Left to half the main form's width minus half this
        ' form's width. Only the widths enter, not fmainform.Left; for example, widths of 1000 and
        ' 400 pixels give Left = 300.
        Me.Left = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fmainform.Width) / 2 - VB6.PixelsToTwipsX(Me.Width) / 2))
    End Sub
    ''' <summary>
    ''' Decides whether this close should also end the session on the main form; the close itself
    ''' always goes ahead.
    ''' </summary>
    Private Sub frmMonitor_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read here and written back unchanged, so nothing in this handler vetoes the
        ' close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' CloseSession (the session already ending: Disconnect, AttivaSessione) clears
        ' mDisponibile first; only a close by the user ends the session from here.
        If UnloadMode <> System.Windows.Forms.CloseReason.ApplicationExitCall And mDisponibile Then
            ' Skipped when the application exit caused the close, or when CloseSession already
            ' cleared mDisponibile; both sides of the And are always evaluated, which is harmless
            ' here.
            fmainform.AttivaSessione(False)
            ' As a document's closing does: the link goes too (left open, Connetti would reopen the session).
            fmainform.Disconnect_needed = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Runs after every close, whichever path started it, so the two helper windows are closed with
    ''' the monitor and USCITA is raised each time.
    ''' </summary>
    Private Sub frmMonitor_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmAbout.Close()
        frmModemOption.Close()
        USCITA = True
    End Sub
    ''' <summary>
    ''' The flag must be cleared before Close, because Close raises FormClosing synchronously. With
    ''' the flag still True, that handler would call AttivaSessione(False) and request a disconnect
    ''' a second time.
    ''' </summary>
    Public Sub CloseSession()
        mDisponibile = False
        Me.Close()
    End Sub
    'UPGRADE_WARNING: Event CmdPerPagina.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub CmdPerPagina_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPerPagina.Click
        ' Position of the clicked button within the CmdPerPagina control array; it is also passed
        ' on as the command code.
        Dim Index As Short = CmdPerPagina.GetIndex(eventSender)

        ' Keys 0, 1 and 2 do the same thing on every page: choose the area, write the command,
        ' send the file. Keys 3 and 4 do nothing on any page.
        Select Case Index
            Case 0 '---------------------------------------------------- Prima chiave
                Select Case PaginaAttiva
                    Case 0 '------ prima pagina
                        '<<<#>>> correzione errore se nessuna area selezionata
                        Select Case fmainform.Modello
                            ' For the two listed models the area chosen by clicking a frame is
                            ' kept, which may be 0, and then nothing is sent. Every other model
                            ' always targets area 1, so key 0 becomes command 0 on area byte 0.
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        ' The guard also keeps CByte away from -1, which would raise an
                        ' OverflowException when no area is selected.
                        If AreaSelezionataAttiva > 0 Then
                            ' Writes the command for the 0-based area with the key index as the
                            ' command value; area 4 and key 1 become (3, 1).
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            ' The file name is fixed, so each command overwrites the file left by
                            ' the one before.
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            ' The send happens only if the write produced the file; otherwise the
                            ' click does nothing and raises no error.
                            If System.IO.File.Exists(StrA) Then
                                ' Takes the same 0-based area byte as the write above, so the file
                                ' and the target area agree.
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 1 '------ seconda pagina
                        '<<<#>>> correzione errore se nessuna area selezionata
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 2 '------ terza pagina
                        '<<<#>>> correzione errore se nessuna area selezionata
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        ' The selected line is not used in building the command; only the area is
                        ' sent on this page.
                        If LineaSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 3 '------ quarta pagina
                        '<<<#>>> correzione errore se nessuna area selezionata
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        ' The selected output does not change the command either; the area path
                        ' below is the same as on the other pages.
                        If UscitaSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 4 '------ quinta pagina
                        '<<<#>>> correzione errore se nessuna area selezionata
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        ' The selected keypad is not used; the command still goes to the selected
                        ' or forced area.
                        If TastieraSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    ' Pages 5 to 7 reach this branch, and any value beyond them; the behaviour is
                    ' identical to the named pages.
                    Case Else
                        '<<<#>>> correzione errore se nessuna area selezionata
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                End Select
            ' Same flow as key 0; only the command value differs, because Index is 1 here.
            Case 1 '---------------------------------------------------- Seconda chiave
                Select Case PaginaAttiva
                    Case 0 '------ prima pagina
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 1 '------ seconda pagina
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 2 '------ terza pagina
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If LineaSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 3 '------ quarta pagina
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If UscitaSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 4 '------ quinta pagina
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If TastieraSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case Else
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                End Select
            ' Same flow again with command value 2; on this key the fifth page takes the Case Else
            ' branch and is handled the same way.
            Case 2 '---------------------------------------------------- Terza chiave
                Select Case PaginaAttiva
                    Case 0 '------ prima pagina
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 1 '------ seconda pagina
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 2 '------ terza pagina
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 3 '------ quarta pagina
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nessuno
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case Else
                        Select Case fmainform.Modello
                            Case PanelModel.CX40, PanelModel.CX70
                                'nulla
                            Case Else
                                AreaSelezionataAttiva = 1
                        End Select
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                End Select
            ' Every page branch is empty, so pressing this key sends nothing.
            Case 3 '---------------------------------------------------- Quarta chiave
                Select Case PaginaAttiva
                    Case 0 '------ prima pagina

                    Case 1 '------ seconda pagina

                    Case 2 '------ terza pagina

                    Case 3 '------ quarta pagina

                    Case 4 '------ quinta pagina

                End Select
            ' No handling at all; the click is ignored.
            Case 4 '---------------------------------------------------- Quinta chiave

        End Select
    End Sub

    ''' <summary>
    ''' Maps PaginaAttiva to its drawing routine. Values outside 0 to 7 match no Case, leave the
    ''' window as it was and raise no error.
    ''' </summary>
    Private Sub AggiornaPaginaCorrente()
        Select Case PaginaAttiva
            Case 0
                PaginaA()
            Case 1
                PaginaB()
            Case 2
                PaginaC()
            Case 3
                PaginaD()
            Case 4
                PaginaE()
            Case 5
                PaginaF()
            Case 6
                PaginaG()
            Case 7
                PaginaH()
        End Select
    End Sub
    ''' <summary>
    ''' Toggles the area selection when a frame is clicked. Only the two listed models react; for
    ''' any other model the click changes nothing, and the command keys force area 1 anyway.
    ''' </summary>
    Private Sub ObjFrameA_Click(ByRef Index As Short)
        Dim i As Short
        Select Case fmainform.Modello
            Case PanelModel.CX40, PanelModel.CX70
                Dim NumElemPerPagina As Short
                ' One sub-page shows NMAX_AREE frames, so a frame's area number is sub-page times
                ' that count plus frame index plus 1; with 8 per page, frame 2 on sub-page 1 is
                ' area 11.
                NumElemPerPagina = Costanti.NMAX_AREE
                Dim Numero As Short
                ' Clicking the area that is already selected clears the selection to 0, so the
                ' command keys send nothing until another area is picked.
                If AreaSelezionataAttiva = (SubPaginaBAttiva * NumElemPerPagina) + Index + 1 Then
                    AreaSelezionataAttiva = 0
                    '<<<#>>> Correzione grafica se nessuna area selezionata
                    fraStato(5).Text = GetLocaleString(IDLingua, "str" & CStr(1537))
                Else
                    ' The selection stores the absolute area number, not the frame index, so it
                    ' keeps its meaning when the sub-page changes.
                    AreaSelezionataAttiva = (SubPaginaBAttiva * NumElemPerPagina) + Index + 1
                    ' The key into Aree is "A" plus the number padded to two digits, so area 7 is
                    ' looked up as "A07", and the same padded number appears in the status
                    ' caption.
                    fraStato(5).Text = GetLocaleString(IDLingua, "str" & CStr(1538)) & VB6.Format(AreaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Aree("A" & VB6.Format(AreaSelezionataAttiva, "00")).Nome
                End If
                ' Every frame on the current sub-page is recoloured, which also removes the
                ' highlight from the frame chosen before.
                For i = 0 To NumElemPerPagina - 1
                    ' Uses the same formula as the selection above, so a frame is highlighted only
                    ' when its absolute number equals the stored one.
                    Numero = (SubPaginaBAttiva * NumElemPerPagina) + i + 1
                    If Numero = AreaSelezionataAttiva Then
                        ' The selected frame is drawn light grey.
                        ObjFrameA(i).BackColor = System.Drawing.ColorTranslator.FromOle(&HE0E0E0)
                    Else
                        ' The high-bit value is an OLE system colour index, so unselected frames
                        ' follow the system colour and not a fixed RGB value.
                        ObjFrameA(i).BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
                    End If
                Next
        End Select
    End Sub
    'UPGRADE_WARNING: Event SSCmdPagine.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub SSCmdPagine_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCmdPagine.Click
        ' Position of the clicked page button; it becomes the page index directly.
        Dim Index As Short = SSCmdPagine.GetIndex(eventSender)
        ' No range check is made: an index past 7 is stored, and AggiornaPaginaCorrente then draws
        ' nothing. The selection indices are left as they are when the page changes.
        PaginaAttiva = Index
        AggiornaPaginaCorrente()
    End Sub
End Class
