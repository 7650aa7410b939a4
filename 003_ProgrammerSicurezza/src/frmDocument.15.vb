' Event handlers of the document form that turn list drags and radio-button choices into edits of
' the current panel's objects. ItemDrag reads the first letter of a dragged item's key, looks the
' object up in CentraleCorrente and keeps it in a form-level field (LclArea, LclLinea, LclModulo
' and so on) before starting a move drag. The option handlers write the chosen button index into
' whichever of those fields is currently selected, so that object must already be set, and then
' refresh tree icons or dependent controls. Each option handler returns at once while mInitialized
' is false. Changing how many lines or outputs a module has goes through RidimensionaModuloLU,
' which releases the terminals beyond the new size.
Imports Microsoft.VisualBasic.Compatibility
Imports Pelromex.Utils

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Date pickers of the action page; optAzioni enables entries 0 and 1 together with labels 2
    ''' and 3.
    ''' </summary>
    Public dtpDataAzione() As DateTimePicker
	''' <summary>
	''' Wireless device found by ItemDrag for keys starting with s, u, t or k.
	''' </summary>
	Private lclWLDevice As CWLDevice
	''' <summary>
	''' Only keys whose first letter has a Case below start a drag; any other item is not dragged.
	''' LittleIcon is set only for areas and partitions, so for every other item, dragged or not,
	''' the children of NodoCorrente are sorted afterwards.
	''' </summary>
	Private Sub lsvwDocument_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lsvwDocument.ItemDrag
		Dim SingleAndFit As Boolean
		Dim LittleIcon As Boolean = False

        ItemCorr = CType(e.Item, System.Windows.Forms.ListViewItem)
        If (Not ItemCorr Is Nothing) And (Not CentraleCorrente Is Nothing) Then
            SingleAndFit = True
            Select Case Strings.Left(ItemCorr.Name, 1)
                Case "A"
                    LittleIcon = True
                    ' Area keys of up to three characters are used as they are; longer keys keep
                    ' only their last two characters, so "Ax107" is looked up as "A07".
                    If Len(ItemCorr.Name) <= 3 Then
                        LclArea = CentraleCorrente.Aree(ItemCorr.Name)
                    Else
                        LclArea = CentraleCorrente.Aree("A" & VB6.Format(Strings.Right(ItemCorr.Name, 2), "00"))
                    End If
                Case "P"
                    LittleIcon = True
                    LclPartizione = CentraleCorrente.Partizioni(ItemCorr.Name)
                Case "L"
                    LclLinea = CentraleCorrente.Linee(ItemCorr.Name)
                Case "I"
                    LclModulo = CentraleCorrente.ModuliInput(ItemCorr.Name)
                Case "O"
                    LclModulo = CentraleCorrente.ModuliOutput(ItemCorr.Name)
                Case "U"
                    LclUscita = CentraleCorrente.Uscite(ItemCorr.Name)
                Case "T"
                    LclTastiera = CentraleCorrente.Tastiere(ItemCorr.Name)
                Case "C"
                    LclInseritore = CentraleCorrente.Inseritori(ItemCorr.Name)
                Case "H"
                    LclModuloAudio = CentraleCorrente.ModuliAudio(ItemCorr.Name)
                Case "X"
                    LclUtente = CentraleCorrente.Utenti(ItemCorr.Name)
                Case "Z"
                    LclAzione = CentraleCorrente.Azioni(ItemCorr.Name)
                Case "N"
                    Select Case GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
                        Case PanelFamily.CE64
                            LclCanale = CentraleCorrente.Canali(ItemCorr.Name)
                        Case PanelFamily.CR40
                            ' For CR40 the last character of the key picks a collection through
                            ' CentraleCorrente's default indexer and the first three characters
                            ' are the key inside it: "N021" reads item "N02" of collection 1.
                            LclCanale = CentraleCorrente(CType(Strings.Right(ItemCorr.Name, 1), Integer)).Item(Strings.Left(ItemCorr.Name, 3))
                    End Select
                Case "R"
                    Select Case GetFamigliaCentrale(CentraleCorrente.ModelloCentrale)
                        Case PanelFamily.CE64
                            LclConnessione = CentraleCorrente.Connessioni(ItemCorr.Name)
                        Case PanelFamily.CR40
                            ' Same split as for CR40 channels: the last character indexes
                            ' Connessioni and the first three characters key into the result.
                            LclConnessione = CentraleCorrente.Connessioni(CType(Strings.Right(ItemCorr.Name, 1), Integer))(Strings.Left(ItemCorr.Name, 3))
                    End Select
                Case "W"
                    ' The last character of the key is the external module number.
                    LclModuloEsterno = CentraleCorrente.GetMPE(Val(Strings.Right(ItemCorr.Name, 1)))
                Case "s", "u", "t", "k"
                    ' The fifth character is the module number and the first three the device key;
                    ' the module is cast to CModuloWL, so these keys must belong to a wireless
                    ' module.
                    LclModuloEsterno = CentraleCorrente.GetMPE(CType(Mid(ItemCorr.Name, 5, 1), Integer))
                    lclWLDevice = CType(LclModuloEsterno, CModuloWL).GetDevice(Strings.Left(ItemCorr.Name, 3))
                Case Else
                    SingleAndFit = False
            End Select
            If SingleAndFit Then
                lsvwDocument.DoDragDrop(ItemCorr, DragDropEffects.Move)
            End If
            If Not LittleIcon Then SortTreeNodeCollection(NodoCorrente)
        End If
    End Sub
    ''' <summary>
    ''' The holiday edited is the one on the selected grid row: row index 2 gives key "F03". When
    ''' that lookup throws, the Catch leaves LclFesta as Nothing and the click changes nothing.
    ''' </summary>
    Private Sub mvwProgOr_DateDblClick(ByVal eventSender As System.Object) Handles mvwProgOr.DoubleClickEx
        Dim LclFesta As CFeste
        Dim CodFesta As Integer

        CodFesta = grdFeste.CurrentRow.Index + 1
        Try
            LclFesta = CentraleCorrente.Feste("F" & VB6.Format(CodFesta, "00"))
        Catch ex As Exception
            LclFesta = Nothing
        End Try
        If Not LclFesta Is Nothing Then
            LclFesta.Presente = CheckState.Checked
            LclFesta.Giorno = mvwProgOr.SelectionRange.Start.Day
            LclFesta.Mese = mvwProgOr.SelectionRange.Start.Month
            ' CheckState is read as a Boolean, so only Unchecked (zero) takes the Else branch and
            ' stores the fixed value &H270F in place of a year.
            If chkAnnoInCorso.CheckState Then
                LclFesta.Anno = mvwProgOr.SelectionRange.Start.Year
            Else
                LclFesta.Anno = &H270F
            End If
            AggiornaRigaTabellaFesta(LclFesta)
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both for the button losing the check and the one gaining it; only the
    ''' checked one writes its index as the audio module's area.
    ''' </summary>
    Private Sub optAreeModAudio_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAreeModAudio.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optAreeModAudio.GetIndex(eventSender)
            If optAreeModAudio(Index).Checked Then LclModuloAudio.Area = Index
        End If
    End Sub
    ''' <summary>
    ''' The index becomes the user's activation mask, and InitUtentePartizioni then refills the
    ''' partition controls from it.
    ''' </summary>
    Private Sub optAttUser_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAttUser.CheckedChanged
        If Not mInitialized Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = optAttUser.GetIndex(eventSender)
            If optAttUser(Index).Checked Then
                LclUtente.MaskAttivazioni = Index
                InitUtentePartizioni()
            End If
        End If
    End Sub
    Private Sub optAzioni_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAzioni.CheckedChanged
        Dim Index As Short
        Dim iSetUsc As Short
        If Not mInitialized Then Exit Sub
        Index = optAzioni.GetIndex(eventSender)
        ' There is no Checked test here, so this runs for both buttons of a change. It is harmless
        ' because the enabled states are recomputed from optAzioni(0) and (1). CR40 and the DEFENDER
        ' (whose actions have days, dates and time at once, as CreaDBReport lists them) never write
        ' TipoProg and leave every control enabled.
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.CE64
                If optAzioni(Index).Checked Then LclAzione.TipoProg = Index
                ' Option 0 enables the eight week boxes, option 1 the two date pickers with labels
                ' 2 and 3, so only one side is active at a time.
                For iSetUsc = 0 To 7
                    chkAzioneWeek(iSetUsc).Enabled = optAzioni(0).Checked
                Next
                lblAzione(2).Enabled = optAzioni(1).Checked
                dtpDataAzione(0).Enabled = optAzioni(1).Checked
                lblAzione(3).Enabled = optAzioni(1).Checked
                dtpDataAzione(1).Enabled = optAzioni(1).Checked

            Case PanelFamily.CR40, PanelFamily.DEFENDER
                For iSetUsc = 0 To 7
                    chkAzioneWeek(iSetUsc).Enabled = True
                Next
                lblAzione(2).Enabled = True
                dtpDataAzione(0).Enabled = True
                lblAzione(3).Enabled = True
                dtpDataAzione(1).Enabled = True

        End Select
    End Sub
	''' <summary>
	''' Stores the balancing type in the selected line and gives its icon, image index type + 4, to
	''' every tree node that shows that line. This is the same rule optNlinee uses when it redraws
	''' hardware nodes.
	''' </summary>
	Private Sub optBilanciamento_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBilanciamento.CheckedChanged
		If Not mInitialized Then Exit Sub
		If eventSender.Checked Then
			'Per tipo bilanciamento vedi Costanti.vb
			Dim Index As Short = optBilanciamento.GetIndex(eventSender)
			Dim LclNode As System.Windows.Forms.TreeNode
            Dim Key As String
            Dim LogPin As Short
            Dim BinArr As Long
            Dim i As Short
			
            If optBilanciamento(Index).Checked Then LclLinea.TipoRFL = Index
            ' Index 2, for example, shows image 6 on every node updated below.
            LogPin = Index + 4
			'1)aggiorna hardware -------------------------------------------------------------------------------
			Key = "L" & VB6.Format(((LclLinea.ModuloIngressi * 100 + LclLinea.Ingresso)), "0000")
			LclNode = FindNode(trvwHardWare.Nodes, Key, True)
			If Not LclNode Is Nothing Then
				LclNode.ImageIndex = LogPin
				LclNode.SelectedImageIndex = LogPin
			End If
			'2)aggiorna linea ---------------------------------------------------------------------------------
			Key = "L" & VB6.Format(LclLinea.Numero, "00")
			LclNode = FindNode(trvwCentrale.Nodes, Key, True)
			If Not LclNode Is Nothing Then
				LclNode.ImageIndex = LogPin
				LclNode.SelectedImageIndex = LogPin
			End If
			'3)aggiorna partizioni  ----------------------------------------------------------------------------
            For i = 0 To NMAX_PARTIZIONI - 1
				BinArr = CType(2.0# ^ (i), Long)
				If (LclLinea.Partizione And BinArr) = BinArr Then
					Key = "L" & VB6.Format(i + 1, "00") & VB6.Format(LclLinea.Numero, "00")
					LclNode = FindNode(trvwCentrale.Nodes, Key, True)
					If Not LclNode Is Nothing Then
						LclNode.ImageIndex = LogPin
						LclNode.SelectedImageIndex = LogPin
					End If
				End If
			Next i
		End If
	End Sub
	''' <summary>
	''' The index becomes the user's deactivation mask, and InitUtentePartizioni then refills the
	''' partition controls from it.
	''' </summary>
	Private Sub optDisattUser_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDisattUser.CheckedChanged
		If Not mInitialized Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = optDisattUser.GetIndex(eventSender)
			If optDisattUser(Index).Checked Then
				LclUtente.MaskDisattivazioni = Index
				InitUtentePartizioni()
			End If
		End If
	End Sub
	''' <summary>
	''' Changes the type of the external module shown by NodoCorrente, whose name must end with the
	''' module number. Button indexes map to (type, model) pairs: 0, 1 and 3 give type index with
	''' model 255; 2, 4 and 7 give type 2 with model 0, 1 and 4; 5 gives type 4 with model 255.
	''' </summary>
	Private Sub optMPE_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMPE.CheckedChanged
		If (Not mInitialized) Or (CentraleCorrente Is Nothing) Then Exit Sub
		Dim lMPE As CModuloEsterno = CentraleCorrente.GetMPE(CType(Strings.Right(NodoCorrente.Name, 1), Integer))
		If eventSender.Checked Then
			Dim Index As Short = optMPE.GetIndex(eventSender)
            If optMPE(Index).Checked Then
                ' Choosing the current type again does nothing, except for type 2, where the model
                ' decides: index 4 on model 1 or index 7 on model 4 returns; any other index goes
                ' on to change the module.
                If (Index = lMPE.Tipo) And (lMPE.Tipo <> 2) Then Exit Sub
                If lMPE.Tipo = 2 Then
                    Dim ModWL As Integer = CType(lMPE, CModuloWL).Modello
                    If (Index = 4) And (ModWL = 1) Then Exit Sub
                    If (Index = 7) And (ModWL = 4) Then Exit Sub
                End If
                Dim lNMPE As Integer = lMPE.Numero
                ' Only the number is kept; after ChangeMPEType the module is fetched again by that
                ' number, so the casts and the rename below act on what the panel holds after the
                ' change.
                lMPE = Nothing

                Select Case Index
                    Case 0, 1, 3
                        CentraleCorrente.ChangeMPEType(lNMPE, Index, 255)
                        lMPE = CentraleCorrente.GetMPE(lNMPE)
                    Case 2
                        CentraleCorrente.ChangeMPEType(lNMPE, 2, 0)
                        lMPE = CentraleCorrente.GetMPE(lNMPE)
                        CType(lMPE, CModuloWL).Modello = 0
                    Case 4
                        CentraleCorrente.ChangeMPEType(lNMPE, 2, 1)
                        lMPE = CentraleCorrente.GetMPE(lNMPE)
                        CType(lMPE, CModuloWL).Modello = 1
                    Case 5
                        CentraleCorrente.ChangeMPEType(lNMPE, 4, 255)
                        lMPE = CentraleCorrente.GetMPE(lNMPE)
                    Case 7
                        CentraleCorrente.ChangeMPEType(lNMPE, 2, 4)
                        lMPE = CentraleCorrente.GetMPE(lNMPE)
                        CType(lMPE, CModuloWL).Modello = 4
                End Select
                ' A module made a CT-BUS dialler takes its defaults once: its channels present, its receivers defined in area 1.
                If lMPE.IsCombinatore Then CType(lMPE, CCTBUS).ImpostaCanali() : CType(lMPE, CCTBUS).ImpostaConnessioni()
                ' The new name is the type's default name plus the number, so module 3 gets
                ' "<default> 3". It is shown in txtMPE(0), and the node icon follows the new type.
                lMPE.Nome = lMPE.GetDafaultModuleName & " " & VB6.Format(lMPE.Numero, "0")
                txtMPE(0).Text = lMPE.Nome
                NodoCorrente.ImageIndex = lMPE.ImgIndex
                NodoCorrente.SelectedImageIndex = NodoCorrente.ImageIndex
            End If
		End If
	End Sub
    ''' <summary>
    ''' When a module shrinks, the terminals past its new size are released: rows NumMorsetti to
    ''' PrevSize - 1 of the grid hold item keys in their first three characters. Shrinking from 8 to
    ''' 4 frees terminals 5 to 8. Each freed item loses its central-tree node if assigned and its
    ''' hardware node if defined, then goes back to unassigned with Modulo 0 and Indice 255. Growing
    ''' releases nothing. In both cases the associable list and the grid are rebuilt.
    ''' </summary>
    Private Sub RidimensionaModuloLU(ByVal PrevSize As Short, ByRef grid As CDataPinsView, ByRef lst As System.Windows.Forms.ListBox, ByRef items As Collection, ByRef NodoCorrente As System.Windows.Forms.TreeNode)
        Dim i As Short
        ' The first item of the collection (Collection is 1-based) is used to call NumMorsetti and
        ' is replaced for each row handled.
        Dim LU As CLinUsc = New CLinUsc(items(1))

        If (LU.NumMorsetti(LclModulo) < PrevSize) Then
            For i = LU.NumMorsetti(LclModulo) + 1 To PrevSize
                If (items.Contains(Strings.Left(grid(i - 1), 3))) Then
                    LU = New CLinUsc(items.Item(CType(Strings.Left(grid(i - 1), 3), String)))
                    If (LU.Assegnata) Then
                        LU.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, LU.IDtype & VB6.Format(LU.Numero, "00"), True))
                    End If
                    If (LU.Definita) Then
                        LU.EliminaNodo(trvwHardWare, FindNode(trvwHardWare.Nodes, LU.IDtype & VB6.Format(LU.Modulo * 100 + LU.Indice, LU.HWFormatString), True))
                    End If
                    LU.Assegnata = False
                    LU.Definita = False
                    LU.Modulo = 0
                    LU.Indice = 255
                End If
            Next i
        End If
        InitLUAssociabili(0, lst, items)
        RiempigrdModulo(grid, items, NodoCorrente)
        ' Automatic association runs only for wired modules on panels that are neither DEFENDER
        ' HYBRID nor SPECIALIST; otherwise freed items stay in the list for the user.
        If Not LclModulo.Wireless And (Not Is_DEFENDER_HYBRID(CentraleCorrente.ModelloCentrale) And Not Is_SPECIALIST(CentraleCorrente.ModelloCentrale)) Then
            AutoAssociaLU(grid, lst, items)
        End If
    End Sub
	Private Sub optNlinee_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNlinee.CheckedChanged
        Dim i As Short
        Dim LclNode As System.Windows.Forms.TreeNode
        ' This local hides the form-level LclLinea, so redrawing the icons here leaves the line
        ' selected for the other handlers as it is.
        Dim LclLinea As CLinea
        Dim LogicalPin As Short
        Dim PrevSize As Short

        ' Mono's RadioButton takes its mnemonic ("&2", "&4", "&8") without asking, as Windows does,
        ' whether it can be selected: a digit typed anywhere in the window checked the hidden
        ' module page's box. Only a box the user can reach changes the module.
        If Not mInitialized Or Not eventSender.CanSelect Then Exit Sub
		If eventSender.Checked Then
            PrevSize = LclModulo.NLinee
            Dim Index As Short = optNlinee.GetIndex(eventSender)
            LclLinea = Nothing
            If optNlinee(0).Checked Then
                LclModulo.NLinee = 2
                ' The default icon is image 4 for a two-line module and image 5 for four or eight
                ' lines. It is used for hardware nodes whose line is not found in the panel.
                LogicalPin = 4
            ElseIf optNlinee(1).Checked Then
                LclModulo.NLinee = 4
                LogicalPin = 5

            ElseIf optNlinee(2).Checked Then
                LclModulo.NLinee = 8
                LogicalPin = 5
            End If
            For i = 0 To LclModulo.NLinee - 1
                LclNode = FindNode(trvwHardWare.Nodes, "L" & VB6.Format(LclModulo.Numero * 100 + (i + 1), "0000"), True)
                If Not LclNode Is Nothing Then
                    ' The panel line is found by the last two characters of the node text, and its
                    ' balancing type sets the icon as in optBilanciamento.
                    If Not CentraleCorrente Is Nothing Then LclLinea = CentraleCorrente.Linee("L" & VB6.Format(Strings.Right(LclNode.Text, 2), "00"))
                    If Not LclLinea Is Nothing Then
                        LclNode.ImageIndex = 4 + LclLinea.TipoRFL
                        LclNode.SelectedImageIndex = 4 + LclLinea.TipoRFL
                    Else
                        LclNode.ImageIndex = CType(LogicalPin, Integer)
                        LclNode.SelectedImageIndex = CType(LogicalPin, Integer)
                    End If
                End If
            Next
            RidimensionaModuloLU(PrevSize, grdModuloIN, lstLineeAssociabili, CentraleCorrente.Linee, NodoCorrente)
        End If

    End Sub
    Private Sub optNUscite_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNUscite.CheckedChanged
        Dim jLoop, PrevSize As Short
        If Not mInitialized Or Not eventSender.CanSelect Then Exit Sub   ' as optNlinee's
        If eventSender.Checked Then
            ' Output count is 4, 8 or N_USCITE_ONBOARD; the previous count lets
            ' RidimensionaModuloLU release the outputs that no longer fit.
            PrevSize = LclModulo.NUscite
            jLoop = optNUscite.GetIndex(eventSender)
            If optNUscite(0).Checked Then
                LclModulo.NUscite = 4
            ElseIf optNUscite(1).Checked Then
                LclModulo.NUscite = 8
            Else
                LclModulo.NUscite = N_USCITE_ONBOARD
            End If
            RidimensionaModuloLU(PrevSize, grdModuloOUT, lstUsciteAssociabili, CentraleCorrente.Uscite, NodoCorrente)
        End If
    End Sub
	''' <summary>
	''' The combo box and label 13 are hidden first. Indices up to 2 then show them as the key user
	''' choice, indices 5 and above as the command output choice, and indices 3 and 4 leave both
	''' hidden.
	''' </summary>
	Private Sub optOpzioniLinea_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOpzioniLinea.CheckedChanged
		If Not mInitialized Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = optOpzioniLinea.GetIndex(eventSender)

            cmbUtenteChiave.Visible = False
            lblLinea.Item(13).Visible = False
            If optOpzioniLinea(Index).Checked Then
                LclLinea.OptChiave = Index
                If Index <= 2 Then
                    cmbUtenteChiave.Visible = True
                    lblLinea.Item(13).Text = GetLocaleString(IDLingua, "str" & CStr(1277))
                    lblLinea.Item(13).Visible = True
                    ImpostaUtenteChiave()
                ElseIf Index >= 5 Then
                    cmbUtenteChiave.Visible = True
                    lblLinea.Item(13).Text = GetLocaleString(IDLingua, "str" & CStr(1160)) + " :"
                    lblLinea.Item(13).Visible = True
                    ImpostaUscitaCMD()
                End If
            End If
        End If
    End Sub
	''' <summary>
	''' The LCD backlight setting of the selected keypad is the button index as it stands.
	''' </summary>
	Private Sub optRLLCD_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRLLCD.CheckedChanged
		If Not mInitialized Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = optRLLCD.GetIndex(eventSender)
			LclTastiera.IlluminazioneLCD = Index
		End If
	End Sub
	''' <summary>
	''' The button index is stored directly as the selected keypad's LED setting.
	''' </summary>
	Private Sub optRLLED_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRLLED.CheckedChanged
		If Not mInitialized Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = optRLLED.GetIndex(eventSender)
			LclTastiera.LED = Index
		End If
	End Sub
	''' <summary>
	''' The button index is stored directly as the key backlight setting.
	''' </summary>
	Private Sub optRLTastiera_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRLTastiera.CheckedChanged
		If Not mInitialized Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = optRLTastiera.GetIndex(eventSender)
			LclTastiera.IlluminazioneTasti = Index
		End If
	End Sub
	''' <summary>
	''' The button index is stored directly as the backlight time setting.
	''' </summary>
	Private Sub optRLTime_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRLTime.CheckedChanged
		If Not mInitialized Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = optRLTime.GetIndex(eventSender)
			LclTastiera.TempoIlluminazione = Index
		End If
	End Sub
#Region " Windows Form Designer generated code "

#End Region
End Class
