' Fills the wireless sensor, remote-control and output detail panels from the device behind the
' selected hardware tree node, and handles drag-and-drop, selection, key and mouse events on that
' tree. Each fill routine finds the external module from the last character of the current node's
' name. It proceeds only when that module's Tipo is 2, treating it as a CModuloWL, and then
' fetches the device with GetWLDeviceFromNodoCorrente. The drag handlers share lclSource,
' lclTarget, ItemCorr and the Lcl* module objects. ExtractDragDropDataToLocalObjects loads them,
' DragOver picks the target node, and DragDrop acts on it. Node names carry a kind letter first,
' and a second letter "Y" marks a slot that accepts new modules.
Option Strict Off
Option Explicit On
Imports CE64TDriver.mdlTelegestione
Imports System.Drawing
Imports CE64DipSwitch
Imports Pelromex.Utils
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set on each node mouse click to whether the right button was used; only then is the popup
    ''' menu loaded.
    ''' </summary>
    Private RtTvwMClick As Boolean

    Private Sub RiempiCampiSensoreWireless()

        ' The module index is the single last character of the node name, so a name ending in "3"
        ' looks up GetMPE(3). CInt fails if that character is not a digit.
        Dim MPE As CModuloEsterno = modCE64.CentraleCorrente.GetMPE(CInt(VB.Right(Me.NodoCorrente.Name, 1)))
        If IsNothing(MPE) Then Exit Sub

        ' Only modules with Tipo 2 are assigned to a CModuloWL; with Option Strict Off the
        ' assignment is a runtime cast. For other types the panel is left as it was.
        If MPE.Tipo = 2 Then
            Dim MEW As CModuloWL = MPE

            Dim Device As CWLDevice

            Device = Me.GetWLDeviceFromNodoCorrente(Me.NodoCorrente.Name)
            If IsNothing(Device) Then Exit Sub

            With Device
                Me.IFR_sen_Nome.Text = .Nome
                ' The combo items must be loaded before SelectedValue is set, because the value is
                ' matched against the item values as the string form of Tipo.
                MEW.SetTipoSensoreItems(Me.IFR_Sen_Tipo)
                Me.IFR_Sen_Tipo.SelectedValue = .Tipo.ToString
                ' The type can be changed only for a device not yet read and whose Modello is 0.
                Me.IFR_Sen_Tipo.Enabled = (Device.HasBeenRead = False) And (Device.Modello = 0)
                MEW.SetLineeItems(Me.IFR_Sen_LineaAssociata, Device)
                Me.IFR_Sen_LineaAssociata.Enabled = True
                ' A device already bound to a line has the combo locked on that line; an unbound
                ' device leaves it enabled so a line can be picked.
                If Not .LineaAssociata Is Nothing Then
                    Me.IFR_Sen_LineaAssociata.SelectedValue = .LineaAssociata.Numero.ToString
                    Me.IFR_Sen_LineaAssociata.Enabled = False
                End If
                ' The mask is applied before the text so the house address is shown under the
                ' device's own format.
                Me.IFR_Sen_HA.Mask = .GetHAControlMask
                Me.IFR_Sen_HA.Text = .HouseAddressString
                Me.IFR_Sen_HA.ReadOnly = .HasBeenRead
                Me.IFR_sen_Nome.ReadOnly = True
                Me.RiempiCampiIFR_Sen_filtro(Device)

            End With
        End If
    End Sub
    ''' <summary>
    ''' Same lookup chain as the sensor routine, then shows the remote's fields and opens the action
    ''' view on its first button.
    ''' </summary>
    Private Sub RiempiCampiTelecomandoWireless()
        Dim Device As CWLDevice
        Dim MPE As CModuloEsterno = modCE64.CentraleCorrente.GetMPE(CInt(VB.Right(Me.NodoCorrente.Name, 1)))

        If IsNothing(MPE) Then Exit Sub

        If MPE.Tipo = 2 Then
            Dim MWL As CModuloWL = MPE

            Device = Me.GetWLDeviceFromNodoCorrente(Me.NodoCorrente.Name)
            If IsNothing(Device) Then Exit Sub

            With Device
                Me.IFR_TC_Nome.Text = .Nome
                Me.IFR_TC_Nome.ReadOnly = True
                Me.IFR_TC_HA.Text = .HouseAddressString
                Me.IFR_TC_HA.ReadOnly = .HasBeenRead
                Me.IFR_TC_Tipo.Enabled = (.HasBeenRead = False) And (.Modello = 0)
                ' Action items are loaded here so that ShowIFR_TC_Actions can select the current
                ' button's action by value.
                MWL.SetRCActionsItems(Me.IFR_TC_Azione)
                ' When the module's Modello is 0 the type selector and its label are hidden;
                ' otherwise its items are loaded and the device type is selected.
                If (MWL.Modello = 0) Then
                    Me.IFR_TC_Tipo.Visible = False
                    Me.IFR_TC_Tipo_Label.Visible = False
                Else
                    MWL.SetRCTypesItems(Me.IFR_TC_Tipo)
                    Me.IFR_TC_Tipo.SelectedValue = .Tipo.ToString
                    Me.IFR_TC_Tipo.Visible = True
                    Me.IFR_TC_Tipo_Label.Visible = True
                End If
                Me.ShowIFR_TC_Actions(Device, 0)

            End With
        End If
    End Sub
    ''' <summary>
    ''' Shows the remote's buttons by device type, marks button pos as current by disabling it, and
    ''' shows that button's action and optional parameter. If there is no current central unit, MPE
    ''' stays Nothing and the parameter lists are not reloaded, but the selected values are still
    ''' set. Example: Tipo 4 with pos 2 shows buttons 1–4, disables button 3, and reads Device(2).
    ''' </summary>
    Private Sub ShowIFR_TC_Actions(ByRef Device As CWLDevice, ByVal pos As Byte)
        Dim MPE As CModuloWL = Nothing

        If Not modCE64.CentraleCorrente Is Nothing Then
            MPE = CType(modCE64.CentraleCorrente.GetMPE(Device.Modulo), CModuloWL)
        End If

        Device.DumpTelecomando(pos)

        ' All buttons are re-enabled first, so that only the one chosen below ends up disabled.
        Me.IFR_TC_Tasto1.Enabled = True
        Me.IFR_TC_Tasto2.Enabled = True
        Me.IFR_TC_Tasto3.Enabled = True
        Me.IFR_TC_Tasto4.Enabled = True
        Me.IFR_TC_Tasto5.Enabled = True
        Me.IFR_TC_Tasto6.Enabled = True
        Me.IFR_TC_Tasto7.Enabled = True

        Me.IFR_TC_Tasto1.Visible = True
        ' Visible buttons by type: 7 gives one, 4 gives four, 5 gives five, 6 gives seven. Any
        ' other Tipo keeps the visibility left by the previous call.
        Select Case Device.Tipo
            Case 7
                Me.IFR_TC_Tasto2.Visible = False
                Me.IFR_TC_Tasto3.Visible = False
                Me.IFR_TC_Tasto4.Visible = False
                Me.IFR_TC_Tasto5.Visible = False
                Me.IFR_TC_Tasto6.Visible = False
                Me.IFR_TC_Tasto7.Visible = False
            Case 4
                Me.IFR_TC_Tasto2.Visible = True
                Me.IFR_TC_Tasto3.Visible = True
                Me.IFR_TC_Tasto4.Visible = True
                Me.IFR_TC_Tasto5.Visible = False
                Me.IFR_TC_Tasto6.Visible = False
                Me.IFR_TC_Tasto7.Visible = False
            Case 5
                Me.IFR_TC_Tasto2.Visible = True
                Me.IFR_TC_Tasto3.Visible = True
                Me.IFR_TC_Tasto4.Visible = True
                Me.IFR_TC_Tasto5.Visible = True
                Me.IFR_TC_Tasto6.Visible = False
                Me.IFR_TC_Tasto7.Visible = False
            Case 6
                Me.IFR_TC_Tasto2.Visible = True
                Me.IFR_TC_Tasto3.Visible = True
                Me.IFR_TC_Tasto4.Visible = True
                Me.IFR_TC_Tasto5.Visible = True
                Me.IFR_TC_Tasto6.Visible = True
                Me.IFR_TC_Tasto7.Visible = True
        End Select


        ' Button number is pos + 1. A pos of 7 disables none, and higher values do the same.
        Select Case pos
            Case 0
                Me.IFR_TC_Tasto1.Enabled = False
            Case 1
                Me.IFR_TC_Tasto2.Enabled = False
            Case 2
                Me.IFR_TC_Tasto3.Enabled = False
            Case 3
                Me.IFR_TC_Tasto4.Enabled = False
            Case 4
                Me.IFR_TC_Tasto5.Enabled = False
            Case 5
                Me.IFR_TC_Tasto6.Enabled = False
            Case 6
                Me.IFR_TC_Tasto7.Enabled = False
            Case 7
        End Select
        ' Stores the current button on the device, where other code can read which button the
        ' panel is editing.
        Device.TastoCorrente = pos

        ' The device's default indexer returns the button data for pos.
        Dim TC As CTastoTelecomando = Device(pos)

        Me.IFR_TC_Azione.SelectedValue = TC.Action.ToString
        ' Codes 1 and 2 show a user-parameter list, and 9 to 11 show an output-parameter list,
        ' each under its own localized label. The listed codes hide the option. Codes not listed
        ' keep whatever visibility the option already had.
        Select Case TC.Action
            Case 0, 3, 4, 5, 6, 7, 8, 12
                Me.IFR_TC_Option_Label.Visible = False
                Me.IFR_TC_Option.Visible = False
            Case 1, 2
                Me.IFR_TC_Option_Label.Visible = True
                Me.IFR_TC_Option.Visible = True
                Me.IFR_TC_Option_Label.Text = GetLocaleString(IDLingua, "str" & 1289)

                If Not MPE Is Nothing Then MPE.SetRCUserParamItems(Me.IFR_TC_Option)

                Me.IFR_TC_Option.SelectedValue = TC.Param.ToString

            Case 9, 10, 11
                Me.IFR_TC_Option_Label.Visible = True
                Me.IFR_TC_Option.Visible = True
                Me.IFR_TC_Option_Label.Text = GetLocaleString(IDLingua, "str" & 1160)

                If Not MPE Is Nothing Then MPE.SetRCOutputParamItems(Me.IFR_TC_Option)
                Me.IFR_TC_Option.SelectedValue = TC.Param.ToString
        End Select
    End Sub
    Private Sub RiempiCampiTastieraWireless()
    End Sub
    ''' <summary>
    ''' Follows the sensor routine's lookup chain, then fills the output fields and the output's
    ''' event tree.
    ''' </summary>
    Private Sub RiempiCampiUscitaWireless()

        Dim MPE As CModuloEsterno = modCE64.CentraleCorrente.GetMPE(CInt(VB.Right(Me.NodoCorrente.Name, 1)))

        If IsNothing(MPE) Then Exit Sub

        If MPE.Tipo = 2 Then
            Dim MEW As CModuloWL = MPE

            Dim Device As CWLDevice

            Device = Me.GetWLDeviceFromNodoCorrente(Me.NodoCorrente.Name)
            If IsNothing(Device) Then Exit Sub

            With Device
                Me.IFR_Usc_nome.Text = .Nome
                MEW.SetTipoUscitaItems(Me.IFR_Usc_tipo)
                Me.IFR_Usc_tipo.SelectedValue = .Tipo.ToString
                ' As for sensors, the type is editable only while the device is unread and its
                ' Modello is 0.
                Me.IFR_Usc_tipo.Enabled = (Device.HasBeenRead = False) And (Device.Modello = 0)
                Me.IFR_Usc_tipo.ForeColor = Color.White     'Evito che il valore cambiando colore diventi obsoleto

                MEW.SetUsciteItems(Me.IFR_Usc_UscitaAssociata, Device)
                Me.IFR_Usc_UscitaAssociata.Enabled = True
                ' An output already bound to a panel output is locked to it; an unbound one stays
                ' selectable.
                If Not .UscitaAssociata Is Nothing Then
                    Me.IFR_Usc_UscitaAssociata.SelectedValue = .UscitaAssociata.Numero.ToString
                    Me.IFR_Usc_UscitaAssociata.Enabled = False
                End If
                Me.IFR_Usc_HA.Text = .HouseAddressString
                Me.IFR_Usc_HA.ReadOnly = Device.HasBeenRead
                Me.IFR_Usc_nome.ReadOnly = True
                'inizializzazione  treeview utente
                MEW.InitTreeEventiUscita(Me.IFR_Usc_Eventi, Device)

            End With
        End If

    End Sub
    ''' <summary>
    ''' Handles both moving an existing tree node and dropping a catalog item (ItemCorr) onto a
    ''' slot. lclTarget is the node DragOver found under the cursor;
    ''' ExtractDragDropDataToLocalObjects runs first so lclSource and ItemCorr reflect this drag.
    ''' </summary>
    Private Sub trvwHardWare_DragDrop(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.DragEventArgs) Handles trvwHardWare.DragDrop

        Dim tree As TreeView = sender

        If Not mInitialized Then Exit Sub
        If CentraleCorrente Is Nothing Then Exit Sub

        'verifico origine dato e lo metto in oggetti locali
        Me.ExtractDragDropDataToLocalObjects(e)

        'estraggo il target
        If Me.lclTarget Is Nothing Then Exit Sub

        'SE E' UN TREENODE ALLORA LO SPOSTO
        If Not Me.lclSource Is Nothing Then
            'verifco se ho spostato degli elementi in hw
            If Me.SpostaElemento(tree, Me.lclSource.Name, Me.lclTarget.Name) Then

                'elimino tutti i nodi dall'origine

                Me.lclSource.Remove()
                ' The moved node is rebuilt under the target from its name, text and image key.
                ' The Exit Sub after it skips InitListaSottoNodi, which runs on every other path,
                ' including a refused move.
                Me.lclTarget.Nodes.Add(Me.lclSource.Name, Me.lclSource.Text, _
                     Me.lclSource.ImageKey)
                Exit Sub

            End If
        ElseIf Not Me.ItemCorr Is Nothing Then
            ' The branch follows the target's kind letter. DragOver only allowed the drop when the
            ' source shared that letter and the target's second letter is "Y"; for example, an
            ' "I…" item onto an "IY…" node adds an input module.
            Select Case VB.Left(Me.lclTarget.Name, 1)
                Case "I"
                    If Mid(Me.lclTarget.Name, 2, 1) = "Y" Then
                        'inserisco modulo di ingresso
                        Me.Aggiungi_MOD_IN(Me.LclModulo, Me.lclTarget, Me.trvwHardWare, 8)
                    End If

                Case "O"
                    If Mid(Me.lclTarget.Name, 2, 1) = "Y" Then
                        'inserisco modulo di uscita
                        Me.Aggiungi_MOD_OUT(Me.LclModulo, Me.lclTarget, Me.trvwHardWare, 8)
                    End If
                Case "T"
                    ' Keyboards, inserters, audio and external modules are marked present and not
                    ' excluded before their node is added, so the tree reflects an active module.
                    If Mid(Me.lclTarget.Name, 2, 1) = "Y" Then
                        'inserisco modulo tastiera
                        Me.LclTastiera.Presente = True
                        Me.LclTastiera.Escluso = False
                        ' A keyboard dropped here always starts with two lines.
                        Me.LclTastiera.NLinee = 2
                        Me.LclTastiera.AggiungiNodo(Me.trvwHardWare, Me.lclTarget)
                    End If
                Case "C"
                    If Mid(Me.lclTarget.Name, 2, 1) = "Y" Then
                        'inserisco modulo di inseritore
                        Me.LclInseritore.Presente = True
                        Me.LclInseritore.Escluso = False

                        Me.LclInseritore.AggiungiNodo(Me.trvwHardWare, Me.lclTarget)
                    End If
                Case "H"
                    If Mid(Me.lclTarget.Name, 2, 1) = "Y" Then
                        'inserisco modulo audio
                        Me.LclModuloAudio.Presente = True
                        Me.LclModuloAudio.Escluso = False

                        Me.LclModuloAudio.AggiungiNodo(Me.trvwHardWare, Me.lclTarget)
                    End If
                Case "W"
                    If Mid(Me.lclTarget.Name, 2, 1) = "Y" Then
                        'inserisco modulo esterno
                        Me.LclModuloEsterno.Presente = True
                        Me.LclModuloEsterno.Escluso = False

                        Me.LclModuloEsterno.AggiungiNodo(Me.trvwHardWare, Me.lclTarget)
                    End If
            End Select
            ' The target becomes current and selected even when its second letter was not "Y" and
            ' nothing was added.
            Me.NodoCorrente = Me.lclTarget
            Me.NodoCorrente.TreeView.SelectedNode = Me.NodoCorrente
        End If
        Me.InitListaSottoNodi()


    End Sub
    ''' <summary>
    ''' Sets the drop effect while dragging over the tree and records the node under the cursor in
    ''' lclTarget for DragDrop to use. The source name comes from the dragged node or, failing that,
    ''' from ItemCorr. With neither present, the handler leaves without touching the effect.
    ''' </summary>
    Private Sub trvwHardWare_DragOver(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.DragEventArgs) Handles trvwHardWare.DragOver

        Dim StrCorr As String
        Dim intTargetX, intTargetY As Integer
        Dim PuntoXY As Point
        Dim Compatibili As Boolean
        If Not mInitialized Then Exit Sub
        'verifico origine dato e lo metto in oggetti locali
        Me.ExtractDragDropDataToLocalObjects(e)

        If Me.lclSource Is Nothing Then
            If Me.ItemCorr Is Nothing Then Exit Sub
            StrCorr = Me.ItemCorr.Name
        Else
            StrCorr = Me.lclSource.Name
        End If

        ' Drag coordinates are in screen units; GetNodeAt needs coordinates relative to the tree.
        PuntoXY = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
        intTargetX = PuntoXY.X
        intTargetY = PuntoXY.Y
        'setto il flag compatibiliita'
        Compatibili = False
        'get the target and set it
        Me.lclTarget = trvwHardWare.GetNodeAt(intTargetX, intTargetY)
        ' With no node under the cursor, e.Effect is left at whatever it was.
        If Not Me.lclTarget Is Nothing Then
            ' Hovering expands the node, so nested slots become reachable during the drag.
            Me.lclTarget.Expand()
            ' A match needs the source's first letter followed by "Y" in the target. For example,
            ' a source "O2" over a target "OY…" gives Move, and over "IY…" gives None.
            Select Case VB.Left(StrCorr, 1)
                Case "I"
                    If VB.Left(Me.lclTarget.Name, 2) = "IY" Then
                        Compatibili = True
                    End If
                Case "O"
                    If VB.Left(Me.lclTarget.Name, 2) = "OY" Then
                        Compatibili = True
                    End If
                Case "T"
                    If VB.Left(Me.lclTarget.Name, 2) = "TY" Then
                        Compatibili = True
                    End If
                Case "C"
                    If VB.Left(Me.lclTarget.Name, 2) = "CY" Then
                        Compatibili = True
                    End If
                Case "H"
                    If VB.Left(Me.lclTarget.Name, 2) = "HY" Then
                        Compatibili = True
                    End If
                Case "W"
                    If VB.Left(Me.lclTarget.Name, 2) = "WY" Then
                        Compatibili = True
                    End If
            End Select

            If Compatibili Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If

        End If

    End Sub
    ''' <summary>
    ''' Nsel holds the node that was current before this selection. When the selection leaves an
    ''' input or output module node for a different node, lines or outputs are auto-associated from
    ''' the module grid, unless the model is SPECIALIST.
    ''' </summary>
    Private Sub trvwHardWare_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvwHardWare.AfterSelect
        Dim Nsel As TreeNode = Me.NodoCorrente
        Me.SetCurrentTreeNode(e.Node)

        If Not Me.NodoCorrente Is Nothing Then

            If Not Nsel Is Nothing Then
                ' Nothing is done if the previous node belonged to another tree control.
                If Not Nsel.TreeView Is sender Then Exit Sub
                'verifica se e' un modulo
                If VB.Left(Nsel.Name, 1) = "I" And Mid(Nsel.Name, 2, 1) <> "Y" And VB.Right(Nsel.Name, 2) <> Costanti.NMAX_MODULI_INPUT Then
                    ' The module test requires a non-"Y" second letter and a name not ending in
                    ' the maximum-module constant. Reselecting the same node does not trigger
                    ' association.
                    If Not Nsel Is Me.NodoCorrente And Not Is_SPECIALIST(fmainform.Modello) Then
                        Me.AutoAssociaLU(Me.grdModuloIN, Me.lstLineeAssociabili, CentraleCorrente.Linee)
                    End If
                    'verifico se e' un modulo
                ElseIf VB.Left(Nsel.Name, 1) = "O" And Mid(Nsel.Name, 2, 1) <> "Y" And VB.Right(Nsel.Name, 2) <> Costanti.NMAX_MODULI_OUTPUT Then
                    If Not Nsel Is Me.NodoCorrente And Not Is_SPECIALIST(fmainform.Modello) Then
                        Me.AutoAssociaLU(Me.grdModuloOUT, Me.lstUsciteAssociabili, CentraleCorrente.Uscite)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' DoDragDrop does not return until the drag ends, so DragOver and DragDrop run with lclSource
    ''' already set here.
    ''' </summary>
    Private Sub trvwHardWare_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles trvwHardWare.ItemDrag
        Me.lclSource = e.Item
        Me.trvwHardWare.DoDragDrop(Me.lclSource, DragDropEffects.Move)

    End Sub
    ''' <summary>
    ''' Insert adds an element and Delete removes one, but only when ImpostaAddDelete allows it for
    ''' the selected node. pspace is what it supplies for AggiungiElemento.
    ''' </summary>
    Private Sub trvwHardWare_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles trvwHardWare.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Dim DeleteFlag, AddFlag As Boolean
        Dim pspace As Short

        'per chiudere
        AddFlag = False
        DeleteFlag = False

        'determine whether an add or remove function is to be performed
        Me.ImpostaAddDelete(Me.trvwHardWare, AddFlag, DeleteFlag, pspace)

        Select Case KeyCode
            Case System.Windows.Forms.Keys.Insert
                If AddFlag = True Then
                    Me.AggiungiElemento(Me.trvwHardWare, pspace)
                End If
                ' Clearing the other flag leaves the refresh below depending only on the key
                ' actually pressed and allowed.
                DeleteFlag = False

            Case System.Windows.Forms.Keys.Delete
                If DeleteFlag = True Then
                    Me.EliminaElemento()
                End If
                AddFlag = False

            ' Any other key clears both flags, so no refresh happens.
            Case Else
                'default per tutti gli altri tasti
                'resetto gli stati dopo nessun tasto significativo premuto
                AddFlag = False
                DeleteFlag = False

        End Select
        'in caso sia stato premuto un tasto significativo allora integro nella lista o nella tabella
        If AddFlag = True Or DeleteFlag = True Then
            Me.InitListaSottoNodi()
        End If


    End Sub
    ''' <summary>
    ''' On a right click the clicked node is selected first, which raises AfterSelect, so the popup
    ''' menu is built for the node the user sees as selected.
    ''' </summary>
    Private Sub trvwHardWare_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trvwHardWare.NodeMouseClick


        'permetto il click del pulsante di destra solo in edit
        RtTvwMClick = eventArgs.Button = System.Windows.Forms.MouseButtons.Right
        'carico i popup menu con i comandi del caso
        If RtTvwMClick Then

            CType(eventSender, TreeView).SelectedNode = eventArgs.Node

            Me.ImpostaPopUpMenu(eventArgs.Node, Me.trvwHardWare)
        End If

    End Sub

End Class
