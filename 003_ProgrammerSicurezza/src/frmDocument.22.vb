' Fills the document form's selection controls for the current panel and routes the input and
' output module association commands. InitComboBoxes reads the areas, lines and outputs of
' CentraleCorrente, and the panel family and model from fmainform. It fills combo boxes and lists
' with localized strings, attaching area numbers as item data, and lays out the holiday and
' channel-action grids. DisabilitaOpzioniAC shows or hides the area option group boxes from
' LclArea's dependency and the panel model. The two click handlers send buttons, list
' double-clicks and grid double-clicks to AssociaLUModulo or AutoAssociaLU, each on a fixed grid,
' list and collection for inputs or for outputs.
Imports System.Math
Imports System.Drawing.Printing
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic.Compatibility.VB6


Imports Pelromex.TelegestioneSicurezza.Telegestione
Imports Pelromex.Utils

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control is cleared before it is refilled, so the routine can run again after the panel
    ''' or its areas change; with no panel loaded it exits at once and leaves the controls as they
    ''' were.
    ''' </summary>
    Public Sub InitComboBoxes()
        Dim k, StartIndex As Short
        Dim LclItem As keyItem
        Dim LclArea As CArea

        If CentraleCorrente Is Nothing Then Exit Sub

        ' StartIndex counts items in cmbLineaArea and k counts items in the three independent-area
        ' combos. The item data index is offset by one because slot 0 holds the leading localized
        ' entry added below.
        StartIndex = 0
        k = 0
        With cmbLineaArea
            .Items.Clear()
            .Items.Add(GetLocaleString(IDLingua, "str" & 1248))
        End With
        With cmbPartArea
            .Items.Clear()
            .Items.Add(GetLocaleString(IDLingua, "str" & 1248))
        End With
        With cmbAreaCanale
            .Items.Clear()
            .Items.Add(GetLocaleString(IDLingua, "str" & 1248))
        End With
        With cmbAreaConnessione
            .Items.Clear()
            .Items.Add(GetLocaleString(IDLingua, "str" & 1248))
        End With
        For Each LclArea In CentraleCorrente.Aree
            With LclArea
                If .Definita Then
                    ' Only areas with Dipendenza = 0 go into the partition, channel and connection
                    ' combos, while cmbLineaArea lists every defined area. For example, defined
                    ' areas 1 (independent) and 2 (dependent) give index 1 = area 1 in all four
                    ' combos, and index 2 = area 2 only in cmbLineaArea.
                    If .Dipendenza = 0 Then
                        ' Labels use "A", the two-digit area number and the name, so area 3 named
                        ' Ingresso shows as "A03: Ingresso".
                        cmbPartArea.Items.Add("A" & .Numero.ToString("00") & ": " & .Nome)
                        SetItemData(cmbPartArea, k + 1, .Numero)
                        cmbAreaCanale.Items.Add("A" & .Numero.ToString("00") & ": " & .Nome)
                        SetItemData(cmbAreaCanale, k + 1, .Numero)
                        cmbareaconnessione.Items.Add("A" & .Numero.ToString("00") & ": " & .Nome)
                        SetItemData(cmbareaconnessione, k + 1, .Numero)
                        k = k + 1
                    End If
                    cmbLineaArea.Items.Add("A" & .Numero.ToString("00") & ": " & .Nome)
                    SetItemData(cmbLineaArea, StartIndex + 1, .Numero)
                    StartIndex = StartIndex + 1
                End If
            End With
        Next LclArea

        With cmbArea
            .Items.Clear()
            cmbArea.Items.Add(GetLocaleString(IDLingua, "str" & 1093))
            cmbArea.Items.Add(GetLocaleString(IDLingua, "str" & 1092))
            cmbArea.Items.Add(GetLocaleString(IDLingua, "str" & 1091))
        End With
        With cmbPartTipo
            .Items.Clear()
            ' The loop is inclusive, so N_TIPI_PARTIZIONI + 1 entries are added. Because + binds
            ' tighter than &, the string id for type k is the numeric Tag of cmbPartTipo plus k,
            ' so the string table needs consecutive ids from that Tag.
            For k = 0 To N_TIPI_PARTIZIONI
                cmbPartTipo.Items.Add(k & " : " & GetLocaleString(IDLingua, "str" & CShort(cmbPartTipo.Tag) + k))
            Next k
        End With
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                With cmbTipoLinea
                    .Items.Clear()
                    ' typLineeColl is cleared together with the combo so the two stay in step;
                    ' each keyItem goes into both under the same key, the line type number as
                    ' text.
                    typLineeColl.Clear()
                    For k = 0 To N_TIPI_LINEA
                        LclItem = New keyItem(GetLocaleString(IDLingua, "str" & CShort(cmbTipoLinea.Tag) + k), "" & k)
                        typLineeColl.Add(LclItem, "" & k)
                        .Items.Add(LclItem)
                    Next k

                    ' When the firmware differs from localized string 1614, that string is
                    ' appended as an extra type keyed by the current item count, i.e. the next
                    ' number after N_TIPI_LINEA. Otherwise, on models other than CENTRALE64, the
                    ' string whose id is one below the Tag is appended under that same next
                    ' number.
                    If CentraleCorrente.FirmWare <> GetLocaleString(IDLingua, "str" & 1614) Then
                        LclItem = New keyItem(GetLocaleString(IDLingua, "str" & 1614), "" & .Items.Count)
                        typLineeColl.Add(LclItem, "" & .Items.Count)
                        .Items.Add(LclItem)
                    Else
                        'gestione per filatrice che ha tipo linea 12V WATER PROOF in più
                        If fmainform.Modello <> PanelModel.CENTRALE64 Then
                            LclItem = New keyItem(GetLocaleString(IDLingua, "str" & CShort(CDbl(cmbTipoLinea.Tag) - 1)), "" & .Items.Count)
                            typLineeColl.Add(LclItem, "" & .Items.Count)
                            .Items.Add(LclItem)
                        End If
                    End If
                End With

                With lstSupertasto
                    .Items.Clear()
                    For k = 0 To 2
                        .Items.Add(GetLocaleString(IDLingua, "str" & CDbl(lstSupertasto.Tag) + k))
                    Next k
                    ' No super-key entry is left selected after refilling.
                    .SelectedIndex = -1
                End With

            Case PanelFamily.DEFENDER
                With cmbTipoLinea
                    .Items.Clear()
                    typLineeColl.Clear()
                    For k = 0 To N_TIPI_LINEA
                        LclItem = New keyItem(GetLocaleString(IDLingua, "str" & CShort(cmbTipoLinea.Tag) + k), "" & k)
                        ' Types 4 and 8 are skipped unless the model is in one of the listed
                        ' groups, so combo positions do not always equal type numbers; look types
                        ' up by key through typLineeColl rather than by index.
                        If k <> 4 And k <> 8 Then
                            typLineeColl.Add(LclItem, "" & k)
                            .Items.Add(LclItem)
                        Else
                            If IS_DEFENDER64T(fmainform.Modello) Or _
                               fmainform.Modello = PanelModel.DEFENDER_64E Or _
                               IS_DEFENDER_HYBRID(fmainform.Modello) Or _
                               fmainform.Modello = PanelModel.D64_AL_A Or _
                               IS_SPECIALIST(fmainform.Modello) Then
                                typLineeColl.Add(LclItem, "" & k)
                                .Items.Add(LclItem)
                            End If
                        End If
                    Next k

                    ' Types 9 and 10 are appended after the loop with fixed keys and their own
                    ' labels, whatever N_TIPI_LINEA is.
                    LclItem = New keyItem(GetLocaleString(IDLingua, "str" & 5269), "9")
                    typLineeColl.Add(LclItem, "" & 9)
                    .Items.Add(LclItem)

                    LclItem = New keyItem(GetLocaleString(IDLingua, "str" & 5095), "10")
                    typLineeColl.Add(LclItem, "" & 10)
                    .Items.Add(LclItem)

                End With

                With lstSupertasto
                    .Items.Clear()
                    For k = 0 To 2
                        .Items.Add(GetLocaleString(IDLingua, "str" & CDbl(lstSupertasto.Tag) + k))
                    Next k

                    ' DEFENDER panels get a fourth super-key entry beyond the three read from the
                    ' Tag-based ids.
                    .Items.Add(GetLocaleString(IDLingua, "str" & 1442))
                    .SelectedIndex = -1
                End With
        End Select

        ' Both association lists are refilled with a first argument of 0, one from the panel's
        ' lines and one from its outputs.
        InitLUAssociabili(0, lstLineeAssociabili, CentraleCorrente.Linee)
        InitLUAssociabili(0, lstUsciteAssociabili, CentraleCorrente.Uscite)

        'colonne tabella festività
        With grdFeste
            ' Sizes are given in twips and converted with TwipsToPixelsX/Y so the layout scales
            ' with screen resolution; the fourth column keeps its default width.
            .ColumnCount = 4
            .RowHeadersWidth = TwipsToPixelsX(800)

            .Columns(0).Width = TwipsToPixelsX(1000)
            .Columns(1).Width = TwipsToPixelsX(1500)
            .Columns(2).Width = TwipsToPixelsX(1200)
            .Width = TwipsToPixelsX(5000)
            .Height = TwipsToPixelsY(6300)

            ' For CENTRALE64, the program controls move into grpProgOrCentrale and stack in a
            ' column to the right of the grid. Each Top comes from the bottom of the previous
            ' control, so the order of these assignments matters; the grid is then stretched to
            ' end level with the second button, and the group is sized around everything.
            If frmMain.Modello = PanelModel.CENTRALE64 Then
                grpProgOrCentrale.Controls.Add(lblProgOr(0))
                grpProgOrCentrale.Controls.Add(dtpProgOr(0))
                grpProgOrCentrale.Controls.Add(fraProgOr)

                ' Left edge = grid left + grid width + 300 twips, computed in twips and converted
                ' back. At 15 twips per pixel, a grid at 10 px with width 333 px gives 150 + 4995
                ' + 300 = 5445 twips, or 363 px.
                lblProgOr(0).Left = TwipsToPixelsX(PixelsToTwipsX(grdFeste.Left) + PixelsToTwipsX(grdFeste.Width) + 300)
                dtpProgOr(0).Left = TwipsToPixelsX(PixelsToTwipsX(grdFeste.Left) + PixelsToTwipsX(grdFeste.Width) + 300)
                dtpProgOr(0).Width = fraProgOr.Width
                fraProgOr.Left = TwipsToPixelsX(PixelsToTwipsX(grdFeste.Left) + PixelsToTwipsX(grdFeste.Width) + 300)
                mvwProgOr.Left = TwipsToPixelsX(PixelsToTwipsX(grdFeste.Left) + PixelsToTwipsX(grdFeste.Width) + 300)

                lblProgOr(0).Left = TwipsToPixelsX(PixelsToTwipsX(grdFeste.Left) + PixelsToTwipsX(grdFeste.Width) + 300)
                lblProgOr(0).Top = grdFeste.Top
                dtpProgOr(0).Top = lblProgOr(0).Top + lblProgOr(0).Height
                fraProgOr.Top = dtpProgOr(0).Top + dtpProgOr(0).Height
                mvwProgOr.Top = fraProgOr.Top + fraProgOr.Height

                chkAnnoInCorso.Top = mvwProgOr.Top + mvwProgOr.Height
                cmdAddFesta(0).Top = chkAnnoInCorso.Top + chkAnnoInCorso.Height
                cmdAddFesta(1).Top = cmdAddFesta(0).Top + cmdAddFesta(0).Height + 10
                grdFeste.Height = cmdAddFesta(1).Top + cmdAddFesta(1).Height - grdFeste.Top

                grpProgOrCentrale.Width = mvwProgOr.Left + fraProgOr.Width + grdFeste.Left
                grpProgOrCentrale.Height = cmdAddFesta(1).Top + cmdAddFesta(1).Height + 10
            Else
                ' Other models keep the controls' vertical positions and only align their left
                ' edges. The group height is the grid height plus twice the grid's top offset,
                ' giving equal margins above and below.
                lblProgOr(0).Left = TwipsToPixelsX(PixelsToTwipsX(grdFeste.Left) + PixelsToTwipsX(grdFeste.Width) + 300)
                fraProgOr.Left = TwipsToPixelsX(PixelsToTwipsX(grdFeste.Left) + PixelsToTwipsX(grdFeste.Width) + 300)
                mvwProgOr.Left = TwipsToPixelsX(PixelsToTwipsX(grdFeste.Left) + PixelsToTwipsX(grdFeste.Width) + 300)

                grpProgOrCentrale.Width = mvwProgOr.Left + mvwProgOr.Width + grdFeste.Left
                grpProgOrCentrale.Height = grdFeste.Height + grdFeste.Top + grdFeste.Top

            End If

            ' Buttons and checkbox take the month view's left edge in both branches, so these
            ' lines must follow the positioning above.
            cmdAddFesta(0).Left = mvwProgOr.Left
            cmdAddFesta(0).Text = GetLocaleString(IDLingua, "str" & 8109)
            cmdAddFesta(1).Left = mvwProgOr.Left
            cmdAddFesta(1).Text = GetLocaleString(IDLingua, "str" & 8110)
            chkAnnoInCorso.Left = mvwProgOr.Left

            'colonne tabella azioni su canale
            With grdAzioni
                ' The DataSource is detached first because rows of a data-bound DataGridView
                ' cannot be cleared directly.
                .DataSource = Nothing
                .Rows.Clear()
                .ColumnCount = 2
                DataGridView_NotSortable(grdAzioni)
                .SetBounds(TwipsToPixelsX(100), _
                               TwipsToPixelsY(100), _
                               TabPage16.Width - TwipsToPixelsX(300), TwipsToPixelsY(6300))

                .Columns(0).HeaderCell.Value = GetLocaleString(IDLingua, "str" & 1024 + 27)  'n°!!!
                .Columns(1).HeaderCell.Value = GetLocaleString(IDLingua, "str" & 1358)

                ' A row is added only when the grid has fewer than k rows, so repeated calls keep
                ' NMAX_AZIONI rows; headers are numbered 01, 02 and so on from k.
                For k = 1 To NMAX_AZIONI
                    If k > grdAzioni.RowCount Then
                        .Rows.Add(New Object() {"", ""})
                    End If
                    .Rows(k - 1).HeaderCell.Value = k.ToString("00")
                Next

                .RowHeadersWidth = TwipsToPixelsX(800)
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .Columns(0).Width = TwipsToPixelsX(800)
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' The description column takes the grid width less 2000 twips, which covers the
                ' 800-twip row header, the 800-twip number column and a 400-twip margin.
                .Columns(1).Width = TwipsToPixelsX(PixelsToTwipsX(.Width) - 2000)
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

        End With 'grdfeste

        lblAzione(5).Text = GetLocaleString(IDLingua, "str" & 1289) & " / " & GetLocaleString(IDLingua, "str" & 1160)

        'Preparazione canale voce messaggi associati (cmbMsgCanale e msgCanaleVoce)
        With cmbMsgCanale
            .Items.Clear()
            ' Index 0 is a blank entry, so combo index i matches voice message i - 1, labelled
            ' from consecutive string ids starting at 3542.
            .Items.Add("")
            For k = 0 To NMAX_VOICE_MSG - 1
                .Items.Add(GetLocaleString(IDLingua, "str" & 3542 + k))
            Next k
        End With

        'tabpage8
        With cmbCanaleUscita
            ' The list starts with a blank item of value 0. LclUscita is added after it only when
            ' it is both defined and manual, shown as for example "U07 : name" with its number as
            ' value.
            .Items.Clear()
            'creazione lista canali (solo uscite di centrale e definite)
            .Items.Add(New ListBoxItem("", 0))
            If LclUscita IsNot Nothing Then
                If LclUscita.Definita And LclUscita.Manuale Then
                    .Items.Add(New ListBoxItem("U" & LclUscita.Numero.ToString("00") & " : " & LclUscita.Nome, LclUscita.Numero))
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads LclArea, the area held by the form, so it must run after that area is set; for a
    ''' dependent area (Dipendenza not 0), every option group is hidden.
    ''' </summary>
    Public Sub DisabilitaOpzioniAC()
        Dim grpbox As GroupBox
        For Each grpbox In fraOptArea

            If LclArea.Dipendenza = 0 Then

                ' Groups are matched by comparing captions with fraOptArea(0) and fraOptArea(4),
                ' so any group sharing one of those captions gets the same treatment. Group 0
                ' shows only on CENTRALE64 and CE64plus; group 4 is hidden on those and the listed
                ' D64/PCS250 models; every other group is shown.
                If grpbox.Text = fraOptArea(0).Text Then
                    Select Case fmainform.Modello
                        Case PanelModel.CENTRALE64, PanelModel.CE64plus
                            grpbox.Visible = True
                        Case Else
                            grpbox.Visible = False
                    End Select
                ElseIf grpbox.Text = fraOptArea(4).Text Then
                    Select Case fmainform.Modello
                        Case PanelModel.CENTRALE64, PanelModel.CE64plus, _
                                PanelModel.D64, PanelModel.D64R, PanelModel.PCS250, PanelModel.D64L, PanelModel.D64_AL_C
                            grpbox.Visible = False
                        Case Else
                            grpbox.Visible = True
                    End Select
                Else
                    grpbox.Visible = True
                End If
            Else
                grpbox.Visible = False
            End If

        Next
    End Sub

    ''' <summary>
    ''' Branches on the sender's identity. The add button and the list double-click both need a
    ''' selected line and call AssociaLUModulo with True, differing only in the second argument (1
    ''' versus 0). Button 2 and the grid double-click call it with False and -1 or 0.
    ''' </summary>
    Private Sub addIN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdAssociaModuloIN_2.Click, _cmdAssociaModuloIN_0.Click, lstLineeAssociabili.DoubleClick, addIN.Click, grdModuloIN.DoubleClick

        If eventSender Is addIN Then
            If lstLineeAssociabili.SelectedIndex >= 0 Then
                AssociaLUModulo(True, 1, grdModuloIN, lstLineeAssociabili, CentraleCorrente.Linee)
            End If
        ElseIf eventSender Is lstLineeAssociabili Then
            If lstLineeAssociabili.SelectedIndex >= 0 Then
                AssociaLUModulo(True, 0, grdModuloIN, lstLineeAssociabili, CentraleCorrente.Linee)
            End If
        ElseIf eventSender Is _cmdAssociaModuloIN_0 Then
            ' Automatic association runs without checking the list selection.
            AutoAssociaLU(grdModuloIN, lstLineeAssociabili, CentraleCorrente.Linee)
        ElseIf eventSender Is _cmdAssociaModuloIN_2 Then
            AssociaLUModulo(False, -1, grdModuloIN, lstLineeAssociabili, CentraleCorrente.Linee)
        ElseIf eventSender Is grdModuloIN Then
            'doppio click per eliminare linea da modulo IN
            AssociaLUModulo(False, 0, grdModuloIN, lstLineeAssociabili, CentraleCorrente.Linee)
        End If

    End Sub

    ''' <summary>
    ''' Does the same for outputs, passing grdModuloOUT, lstUsciteAssociabili and
    ''' CentraleCorrente.Uscite, with the same arguments for each kind of sender as the input
    ''' handler.
    ''' </summary>
    Private Sub addOUT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstUsciteAssociabili.DoubleClick, _cmdAssociaModuloOUT_0.Click, _cmdAssociaModuloOUT_2.Click, addOut.Click, grdModuloOUT.DoubleClick

        If eventSender Is addOut Then
            If lstUsciteAssociabili.SelectedIndex >= 0 Then
                AssociaLUModulo(True, 1, grdModuloOUT, lstUsciteAssociabili, CentraleCorrente.Uscite)
            End If
        ElseIf eventSender Is lstUsciteAssociabili Then
            If lstUsciteAssociabili.SelectedIndex >= 0 Then
                AssociaLUModulo(True, 0, grdModuloOUT, lstUsciteAssociabili, CentraleCorrente.Uscite)
            End If
        ElseIf eventSender Is _cmdAssociaModuloOUT_0 Then
            AutoAssociaLU(grdModuloOUT, lstUsciteAssociabili, CentraleCorrente.Uscite)
        ElseIf eventSender Is _cmdAssociaModuloOUT_2 Then
            AssociaLUModulo(False, -1, grdModuloOUT, lstUsciteAssociabili, CentraleCorrente.Uscite)
        ElseIf eventSender Is grdModuloOUT Then
            'doppio click per eliminare uscita da modulo OUT
            AssociaLUModulo(False, 0, grdModuloOUT, lstUsciteAssociabili, CentraleCorrente.Uscite)
        End If
    End Sub

End Class
