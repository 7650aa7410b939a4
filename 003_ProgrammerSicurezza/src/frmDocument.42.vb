' Provides the event handlers for the document form's editing panels: super-key user enablement,
' choosing a file and starting its transfer on a background thread, opening a web address, and
' editing the devices of a wireless module. Most wireless handlers find the edited device through
' GetWLDeviceFromNodoCorrente, which decodes NodoCorrente.Name into a module number and a device
' key. They write the control's value into that CWLDevice, then refill the dependent controls or
' tree nodes. The handlers share form state: CentraleCorrente, NodoCorrente, mInitialized,
' NoNodeClick and InNameEditing. Several handlers set control values that raise further events, so
' the guards that stop those chains matter.
Imports stdole
Imports RemoteInterface.RemInterface
Imports ProtocolloTelegestione.PTclient
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Imports System.Threading
Imports System.IO
Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region "ATTRIBUTI"
    ''' <summary>
    ''' Background thread created by cmdConnect to run up, so the click handler returns at once and
    ''' the form keeps processing messages while up runs.
    ''' </summary>
    Private trd As Threading.Thread

#End Region
#Region "gestione utenti per supertasto"
    'UPGRADE_WARNING: Event ListUte.SelectedIndexChanged may fire when form is initialized.
    Private Sub ListUte_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListUte.SelectedIndexChanged
        ' The event can fire while the form is being built, so nothing is changed until
        ' initialization has finished.
        If mInitialized = False Then Exit Sub
        Dim cCentralina As CTastiera = Nothing
        Dim AbilitazioneCh As Integer

        Dim i As Byte

        Try

        Catch eccezione As Exception

        End Try

        If ListUte.SelectedIndex = -1 Then Exit Sub
        ' Selecting an entry flips its check mark, so a click anywhere on the row works like
        ' clicking the check box.
        ListUte.SetItemChecked(ListUte.SelectedIndex, Not ListUte.GetItemChecked(ListUte.SelectedIndex))
        ' Disabled while the bitmask is rebuilt, so further clicks cannot interleave with the
        ' loop.
        ListUte.Enabled = False
        ' The keyboard is looked up in the current central's Tastiere collection by the selected
        ' tree node's name; with no current central, cCentralina stays Nothing and the loop is
        ' skipped.
        If Not (CentraleCorrente Is Nothing) Then cCentralina = CentraleCorrente.Tastiere.Item(NodoCorrente.Name)

        ' Rebuilds the enablement mask of the selected super key from every entry's check state,
        ' not just the clicked one. Each entry's ItemData is a bit position: an entry with
        ' ItemData 3 sets the mask's value-8 bit when checked and clears it when unchecked.
        If ListUte.Items.Count > 0 AndAlso Not (cCentralina Is Nothing) Then
            For n As Byte = 0 To ListUte.Items.Count - 1
                If ListUte.GetItemChecked(n) And Not (cCentralina Is Nothing) Then
                    AbilitazioneCh = cCentralina.AbilitazioneSuperTasti(lstSupertasto.SelectedIndex)
                    cCentralina.AbilitazioneSuperTasti(lstSupertasto.SelectedIndex) = cCentralina.AbilitazioneSuperTasti(lstSupertasto.SelectedIndex) Or 2 ^ CInt(VB6.GetItemData(ListUte, n))
                    AbilitazioneCh = cCentralina.AbilitazioneSuperTasti(lstSupertasto.SelectedIndex)
                Else
                    AbilitazioneCh = cCentralina.AbilitazioneSuperTasti(lstSupertasto.SelectedIndex)
                    cCentralina.AbilitazioneSuperTasti(lstSupertasto.SelectedIndex) = cCentralina.AbilitazioneSuperTasti(lstSupertasto.SelectedIndex) And (Not (2 ^ CInt(VB6.GetItemData(ListUte, n))))
                    AbilitazioneCh = cCentralina.AbilitazioneSuperTasti(lstSupertasto.SelectedIndex)
                End If
            Next n
        End If


        ' For both action combos, a selection in the range 5 to 7 has its displayed text assigned
        ' back to itself; other selections are left alone.
        For i = 0 To 1
            Select Case cmbAzioneSuperTasto(i).SelectedIndex
                Case 5 To 7
                    cmbAzioneSuperTasto(i).Text = cmbAzioneSuperTasto(i).Text

                Case Else
            End Select
        Next i


        ListUte.SelectedIndex = -1
        ListUte.Enabled = True
    End Sub
#End Region
#Region "UP DOWN FILE"
    ''' <summary>
    ''' Lets the user pick the file to send and stores its path in txtUpFile; the TextChanged
    ''' handler then decides whether the transfer may start.
    ''' </summary>
    Private Sub cmdUp_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdUp.MouseClick
        Dim openFileDialog1 As New OpenFileDialog


        ' The form is disabled while the modal dialog is open and re-enabled afterwards, whether
        ' the dialog returned OK or was cancelled.
        Me.Enabled = False

        openFileDialog1.Title = GetLocaleString(IDLingua, "str9036")
        openFileDialog1.InitialDirectory = "C:\"
        openFileDialog1.Filter = "All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True


        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Setting the text raises txtUpFile_TextChanged, which checks the file and updates
            ' ftp.fileClient and cmdConnect.
            txtUpFile.Text = openFileDialog1.FileName

        End If
        Me.Enabled = True


    End Sub
    Private Sub cmdConnect_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdConnect.MouseClick

        ' Each click creates a new thread running up and overwrites trd with it.
        trd = New Threading.Thread(AddressOf up)

        trd.Start()
    End Sub
    Private Sub txtUpFile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUpFile.TextChanged

        ' cmdConnect is enabled only while the typed or chosen path names an existing file;
        ' otherwise ftp.fileClient is emptied, so up is only offered for a file that existed when
        ' the text last changed.
        If System.IO.File.Exists(txtUpFile.Text) Then
            ftp.fileClient = txtUpFile.Text
            cmdConnect.Enabled = True
        Else
            ftp.fileClient = ""
            cmdConnect.Enabled = False

        End If
    End Sub

#End Region

    Private Sub optTipoCanale_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optTipoCanale.MouseDown
        ' Only option 0 sets isClicked on a mouse press; presses on the other options leave the
        ' flag unchanged.
        Dim index As Short = optTipoCanale.GetIndex(sender)

        Select Case index
            Case 0
                isClicked = True
        End Select
    End Sub

    ''' <summary>
    ''' Only label 1 of the array responds, opening a fixed web address through the shell; any
    ''' exception from Process.Start is swallowed so a missing browser association does not stop the
    ''' form.
    ''' </summary>
    Private Sub lblInfo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblInfo.MouseClick
        Dim index As Integer = lblInfo.GetIndex(sender)


        Select Case index
            Case 1
                Try
                    Process.Start("http://www.pelromex.com/")

                    Exit Sub
                Catch ex As Exception

                End Try

                Exit Sub

        End Select
    End Sub

    ''' <summary>
    ''' Same web address as label 1, for the separately declared label; failures are ignored as
    ''' well.
    ''' </summary>
    Private Sub _lblInfo_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblInfo_7.Click
        Try
            Process.Start("http://www.pelromex.com/")

            Exit Sub
        Catch ex As Exception

        End Try

        Exit Sub
    End Sub
    ''' <summary>
    ''' The last character of the node name is parsed as the module number, so a name ending in "3"
    ''' selects module 3 and only single-digit modules can be addressed. The value is stored only
    ''' when that module is wireless.
    ''' </summary>
    Private Sub IFR_Supervisione_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_Supervisione.SelectionChangeCommitted
        Dim modulo As CModuloEsterno

        If Not IsNothing(IFR_Supervisione.SelectedValue) Then
            If CentraleCorrente Is Nothing Then Exit Sub
            modulo = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)))
            If IsNothing(modulo) Then Exit Sub
            If modulo.Tipo = MPEType.MOD_WL Then
                Dim mCM As CModuloWL = modulo
                mCM.Supervisione = IFR_Supervisione.SelectedValue.ToString()
            End If
        End If

    End Sub

#Region "Gestione sensore"
    ''' <summary>
    ''' CheckedChanged fires for the radio being cleared as well as the one being set, so only the
    ''' newly checked one is acted on. It maps to filter codes 2, 1 and 0. The panel is refilled
    ''' only when the code really changed, which stops the loop caused by RiempiCampiIFR_Sen_filtro
    ''' setting Checked again.
    ''' </summary>
    Private Sub IFR_Sen_Filtro_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_Sen_Filtro_filo.CheckedChanged, IFR_Sen_filtro_NC.CheckedChanged, IFR_Sen_Filtro_standard.CheckedChanged
        Dim lclRadio As RadioButton
        Dim lclDevice As CWLDevice
        Dim lclFiltro As Byte
        lclRadio = sender
        lclDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If lclRadio.Checked Then
            If Not IsNothing(lclDevice) Then
                lclFiltro = lclDevice.Filtro
                If lclRadio Is IFR_Sen_Filtro_filo Then
                    lclDevice.Filtro = 2
                ElseIf lclRadio Is IFR_Sen_filtro_NC Then
                    lclDevice.Filtro = 1
                ElseIf lclRadio Is IFR_Sen_Filtro_standard Then
                    lclDevice.Filtro = 0
                End If
                If lclDevice.Filtro <> lclFiltro Then
                    RiempiCampiIFR_Sen_filtro(lclDevice)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Aligns the pulse count with the clicked filter: the first filter keeps at least 2 pulses,
    ''' the second forces 1, standard forces 0. The text box is rewritten only if it shows a
    ''' different number, and that rewrite runs the TextChanged clamp.
    ''' </summary>
    Private Sub IFR_Sen_Filtro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_Sen_Filtro_filo.Click, IFR_Sen_filtro_NC.Click, IFR_Sen_Filtro_standard.Click
        Dim lclRadio As RadioButton
        Dim lclDevice As CWLDevice
        lclRadio = sender
        lclDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If lclRadio.Checked Then
            If Not IsNothing(lclDevice) Then
                If lclRadio Is IFR_Sen_Filtro_filo Then
                    If lclDevice.Impulsi < 2 Then
                        lclDevice.Impulsi = 2
                    End If
                ElseIf lclRadio Is IFR_Sen_filtro_NC Then
                    lclDevice.Impulsi = 1
                ElseIf lclRadio Is IFR_Sen_Filtro_standard Then
                    lclDevice.Impulsi = 0
                End If
                If CByte(Val(IFR_Sen_Filtro_impulsi.Text)) <> lclDevice.Impulsi Then
                    IFR_Sen_Filtro_impulsi.Text = lclDevice.Impulsi.ToString()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Node names carry the module number in their last character and the device key in their first
    ''' three characters. Nothing is returned when there is no current central, no module with that
    ''' number, or the module is not wireless.
    ''' </summary>
    Private Function GetWLDeviceFromNodoCorrente(ByVal Name As String) As CWLDevice
        Dim tempCE64 As CModuloEsterno
        If CentraleCorrente Is Nothing Then Return Nothing
        tempCE64 = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(Name, 1)))
        If IsNothing(tempCE64) Then Return Nothing
        If tempCE64.Tipo = MPEType.MOD_WL Then
            Dim mCM As CModuloWL = tempCE64
            Return mCM.GetDevice(Microsoft.VisualBasic.Left(Name, 3))
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' IR devices have no filter settings, so the group is hidden. Type 13 is forced to the
    ''' standard filter with every filter control locked. Other types get the radio matching Filtro,
    ''' and the pulse box is editable only for filter 2.
    ''' </summary>
    Private Sub RiempiCampiIFR_Sen_filtro(ByVal lclWLDevice As CWLDevice)

        If lclWLDevice.IsIR Then
            IFR_Sen_grp_Filtro.Visible = False
        Else
            ' Assigning the text raises TextChanged, which may normalise the pulse count for the
            ' current filter before the radios are set.
            IFR_Sen_Filtro_impulsi.Text = lclWLDevice.Impulsi

            IFR_Sen_grp_Filtro.Visible = True
            If lclWLDevice.Tipo = 13 Then
                IFR_Sen_Filtro_standard.Checked = True
                IFR_Sen_Filtro_filo.Enabled = False
                IFR_Sen_Filtro_standard.Enabled = False
                IFR_Sen_filtro_NC.Enabled = False
                IFR_Sen_Filtro_impulsi.Enabled = False
                IFR_Sen_Filtro_label.Enabled = False
            Else
                IFR_Sen_Filtro_filo.Enabled = True
                IFR_Sen_Filtro_standard.Enabled = True
                IFR_Sen_Filtro_label.Enabled = True
                IFR_Sen_filtro_NC.Enabled = True
                Select Case lclWLDevice.Filtro
                    Case 0
                        IFR_Sen_Filtro_standard.Checked = True

                        IFR_Sen_Filtro_impulsi.Enabled = False
                    Case 1
                        IFR_Sen_filtro_NC.Checked = True
                        IFR_Sen_Filtro_impulsi.Enabled = False
                    Case 2
                        IFR_Sen_Filtro_filo.Checked = True
                        IFR_Sen_Filtro_impulsi.Enabled = True
                    Case Else
                End Select
            End If

        End If

    End Sub
    ''' <summary>
    ''' After a type change the filter panel is refilled and the line list is rebuilt for the new
    ''' type. The associated line is then reselected, because rebuilding the items loses the
    ''' previous selection.
    ''' </summary>
    Private Sub IFR_Sen_Tipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_Sen_Tipo.SelectionChangeCommitted
        Dim modulo As CModuloEsterno
        Dim mCM As CModuloWL
        Dim lclWLDevice As CWLDevice
        If Not IsNothing(IFR_Sen_Tipo.SelectedValue) Then
            modulo = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)))
            If IsNothing(modulo) Then Exit Sub
            If modulo.Tipo = MPEType.MOD_WL Then
                mCM = modulo
                lclWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
                If Not IsNothing(lclWLDevice) Then
                    lclWLDevice.Tipo = IFR_Sen_Tipo.SelectedValue.ToString()
                    RiempiCampiIFR_Sen_filtro(lclWLDevice)


                    mCM.SetLineeItems(IFR_Sen_LineaAssociata, lclWLDevice)
                    IFR_Sen_LineaAssociata.SelectedValue = lclWLDevice.LineaAssociata.Numero.ToString



                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' On leaving the box the typed value is forced into range: Val clamped to 0..255, then filter
    ''' 2 narrows it to 2..12, filter 1 forces 1, filter 0 forces 0. For example "1" becomes 2 and
    ''' "40" becomes 12 under filter 2.
    ''' </summary>
    Private Sub IFR_Sen_Filtro_impulsi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_Sen_Filtro_impulsi.LostFocus
        Dim lclDevice As CWLDevice
        Dim lclOldFiltro As Byte
        Dim lclOldImpulsi As Byte
        lclDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If Not IsNothing(lclDevice) Then
            lclOldFiltro = lclDevice.Filtro
            lclOldImpulsi = Math.Max(0, Math.Min(255, Val(IFR_Sen_Filtro_impulsi.Text)))
            If lclOldFiltro = 2 Then
                If lclOldImpulsi < 2 Then lclOldImpulsi = 2
                If lclOldImpulsi > 12 Then lclOldImpulsi = 12
            ElseIf lclOldFiltro = 1 Then
                lclOldImpulsi = 1
            ElseIf lclOldFiltro = 0 Then
                lclOldImpulsi = 0
            End If

            lclDevice.Impulsi = lclOldImpulsi
            ' The text is rewritten only when it differs, so a value already in range keeps the
            ' user's own formatting.
            If Val(IFR_Sen_Filtro_impulsi.Text) <> lclDevice.Impulsi Then
                IFR_Sen_Filtro_impulsi.Text = lclDevice.Impulsi.ToString()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Applies the same clamp as LostFocus while typing, except that under filter 2 only 0 is
    ''' raised to 2. A lone "1" is therefore kept so "12" can still be typed, and LostFocus later
    ''' raises a final 1 to 2.
    ''' </summary>
    Private Sub IFR_Sen_Filtro_impulsi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_Sen_Filtro_impulsi.TextChanged
        Dim lclDevice As CWLDevice
        Dim lclOldFiltro As Byte
        Dim lclOldImpulsi As Byte

        lclDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If Not IsNothing(lclDevice) Then
            lclOldFiltro = lclDevice.Filtro
            lclOldImpulsi = Math.Max(0, Math.Min(255, Val(IFR_Sen_Filtro_impulsi.Text)))
            If lclOldFiltro = 2 Then
                If lclOldImpulsi = 0 Then
                    lclOldImpulsi = 2
                ElseIf lclOldImpulsi > 12 Then
                    lclOldImpulsi = 12
                End If
            ElseIf lclOldFiltro = 1 Then
                lclOldImpulsi = 1
            ElseIf lclOldFiltro = 0 Then
                lclOldImpulsi = 0
            End If

            lclDevice.Impulsi = lclOldImpulsi
            If Val(IFR_Sen_Filtro_impulsi.Text) <> lclDevice.Impulsi Then
                ' Rewriting the text raises this handler again; the second pass finds text and
                ' device equal and stops.
                IFR_Sen_Filtro_impulsi.Text = lclDevice.Impulsi.ToString()
            End If
        End If

    End Sub
#End Region



    ''' <summary>
    ''' Maps the seven key buttons to key indexes 0 to 6 and shows that key's actions. A sender
    ''' matching none of them leaves the index at 0, and a Nothing device is passed on unchanged.
    ''' </summary>
    Private Sub IFR_TC_Tasto1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_TC_Tasto2.Click, IFR_TC_Tasto3.Click, IFR_TC_Tasto4.Click, IFR_TC_Tasto5.Click, IFR_TC_Tasto6.Click, IFR_TC_Tasto7.Click, IFR_TC_Tasto1.Click
        Dim lclButton As Button
        Dim lclDevice As CWLDevice
        Dim lclKey As Integer
        lclButton = sender
        lclDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If lclButton Is IFR_TC_Tasto1 Then
            lclKey = 0
        End If
        If lclButton Is IFR_TC_Tasto2 Then
            lclKey = 1
        End If
        If lclButton Is IFR_TC_Tasto3 Then
            lclKey = 2
        End If
        If lclButton Is IFR_TC_Tasto4 Then
            lclKey = 3
        End If
        If lclButton Is IFR_TC_Tasto5 Then
            lclKey = 4
        End If
        If lclButton Is IFR_TC_Tasto6 Then
            lclKey = 5
        End If
        If lclButton Is IFR_TC_Tasto7 Then
            lclKey = 6
        End If
        fmainform.ADebug("click tasto " & lclKey)
        ShowIFR_TC_Actions(lclDevice, lclKey)
    End Sub

    ''' <summary>
    ''' The current key entry is read, given the new action and written back through Tasto, so the
    ''' stored entry holds the change. The view is redrawn because the chosen action can alter what
    ''' is shown for the key.
    ''' </summary>
    Private Sub IFR_TC_Azione_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_TC_Azione.SelectionChangeCommitted
        Dim lclDevice As CWLDevice
        Dim lclTast As CTastoTelecomando

        lclDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)

        If Not lclDevice Is Nothing Then
            lclTast = lclDevice.Tasto(lclDevice.TastoCorrente)
            lclTast.Action = IFR_TC_Azione.SelectedValue.ToString()
            lclDevice.Tasto(lclDevice.TastoCorrente) = lclTast
            ShowIFR_TC_Actions(lclDevice, lclDevice.TastoCorrente)
        End If
    End Sub
    ''' <summary>
    ''' Same read, change and write-back as the action combo, for the key's parameter; no redraw
    ''' follows.
    ''' </summary>
    Private Sub IFR_TC_Option_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_TC_Option.SelectionChangeCommitted
        Dim lclDevice As CWLDevice
        Dim lclTast As CTastoTelecomando

        lclDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If Not lclDevice Is Nothing Then
            lclTast = lclDevice.Tasto(lclDevice.TastoCorrente)
            lclTast.Param = IFR_TC_Option.SelectedValue.ToString()
            lclDevice.Tasto(lclDevice.TastoCorrente) = lclTast

        End If
    End Sub
    ''' <summary>
    ''' Shared by the sensor, output and remote-control address boxes, and acts only once the mask
    ''' is fully filled. A rejected address brings up a localized error and restores the device's
    ''' current address. An accepted one refills the sender's panel; for sensors and outputs it also
    ''' removes and re-adds the tree node of the associated line or output.
    ''' </summary>
    Private Sub IFR_Sen_HA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_Sen_HA.LostFocus, IFR_Usc_HA.LostFocus, IFR_TC_HA.LostFocus
        Dim lclDevice As CWLDevice
        Dim lclHA As MaskedTextBox
        lclDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        lclHA = sender
        If lclHA.MaskCompleted Then
            If Not lclDevice Is Nothing Then
                If Not lclDevice.SetHouseAddress(lclHA.Text) Then
                    MsgBox(GetLocaleString(IDLingua, "str9127"), MsgBoxStyle.Critical)
                    lclHA.Text = lclDevice.HouseAddressString(False)
                Else
                    If lclHA Is IFR_Sen_HA Then
                        RiempiCampiSensoreWireless()
                        EliminaNodoLinea(lclDevice.LineaAssociata)
                        AggiornaNodoLinea(lclDevice.LineaAssociata)
                    End If
                    If lclHA Is IFR_Usc_HA Then
                        RiempiCampiUscitaWireless()
                        EliminaNodoUscita(lclDevice.UscitaAssociata)
                        AggiornaNodoUscita(lclDevice.UscitaAssociata)
                    End If
                    If lclHA Is IFR_TC_HA Then
                        RiempiCampiTelecomandoWireless()
                    End If


                End If
            End If

        End If

    End Sub
#Region "Gestione Uscita"
    ''' <summary>
    ''' Space toggles the selected event node by calling the click handler directly, with
    ''' NoNodeClick cleared first. Any other key sets NoNodeClick so mouse node clicks are ignored
    ''' until KeyUp resets it.
    ''' </summary>
    Private Sub IFR_Usc_Eventi_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles IFR_Usc_Eventi.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Space
                'Evento duplicato, non so perchè  ... comunque cosi funziona
                NoNodeClick = False
                IFR_Usc_Eventi_NodeClick(IFR_Usc_Eventi, New System.Windows.Forms.TreeNodeMouseClickEventArgs(IFR_Usc_Eventi.SelectedNode, Windows.Forms.MouseButtons.None, 0, 0, 0))
            Case Else
                NoNodeClick = True
        End Select
    End Sub


    Private Sub IFR_Usc_Eventi_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles IFR_Usc_Eventi.KeyUp
        NoNodeClick = False
    End Sub

    ''' <summary>
    ''' Toggles an event in the output's event tree. ImageIndex -1 marks a cleared node and 1 a set
    ''' one. Setting a leaf also marks its parent and grandparent. Clearing it unmarks an ancestor
    ''' only when no other set event of the device still sits under an ancestor with the same text.
    ''' Root nodes only get their selected icon synced.
    ''' </summary>
    Private Sub IFR_Usc_Eventi_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles IFR_Usc_Eventi.NodeMouseClick
        Dim retNodeParent As TreeNode
        Dim IdxEvento As Integer
        Dim nodeClick As TreeNode = eventArgs.Node
        Dim SetParent As Boolean = False
        Dim SetParentParent As Boolean = False
        Dim lclDevice As CWLDevice

        Dim kCont As Short

        lclDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
        If (lclDevice Is Nothing) Then
            Exit Sub
        End If
        If (NoNodeClick) Then
        Else
            If (nodeClick Is Nothing) = False Then
                If (nodeClick.Parent Is Nothing) = False Then
                    'Evento semplice
                    ' Set event
                    If (nodeClick.ImageIndex = -1) Then
                        ' The EWU_CENTRALE and EWU_ANOMALIE nodes are never toggled, because their
                        ' names carry no numeric event index.
                        If (StrComp(nodeClick.Name, "EWU_CENTRALE") = 0) Or (StrComp(nodeClick.Name, "EWU_ANOMALIE") = 0) Then
                        Else
                            nodeClick.ImageIndex = 1
                            nodeClick.Parent.ImageIndex = 1
                            If (nodeClick.Parent.Parent Is Nothing) = False Then
                                nodeClick.Parent.Parent.ImageIndex = 1
                            End If
                            ' The event index is the hexadecimal text after the underscore, so
                            ' "EWU_0000001A" gives event 26.
                            IdxEvento = Convert.ToInt32(nodeClick.Name.Split("_")(1), 16)
                            lclDevice.SetEvent(IdxEvento)
                        End If
                        ' Clear event
                    ElseIf (StrComp(nodeClick.Name, "EWU_CENTRALE") = 0) Or (StrComp(nodeClick.Name, "EWU_ANOMALIE") = 0) Then
                    Else
                        nodeClick.ImageIndex = -1
                        IdxEvento = Convert.ToInt32(nodeClick.Name.Split("_")(1), 16)
                        lclDevice.ClearEvent(IdxEvento)
                        ' Guarda se ci sono altri fratelli settati 
                        For kCont = 0 To lclDevice.MaxEvents - 1
                            If (lclDevice.IsEventSet(kCont)) Then
                                ' ToString("X8") yields eight uppercase hex digits, e.g. 26 gives
                                ' "0000001A", which must match how the tree names its event nodes.
                                retNodeParent = modCE64.FindNode(IFR_Usc_Eventi.Nodes, "EWU_" & kCont.ToString("X8"), True)
                                If (retNodeParent Is Nothing) = False Then
                                    ' Ancestors are compared by Text, also across levels, so
                                    ' events nested at different depths still keep a shared group
                                    ' marked.
                                    SetParent = SetParent Or retNodeParent.Parent.Text = nodeClick.Parent.Text
                                    If (nodeClick.Parent.Parent Is Nothing) = False And (retNodeParent.Parent.Parent Is Nothing) = False Then
                                        SetParentParent = SetParentParent Or nodeClick.Parent.Parent.Text = retNodeParent.Parent.Parent.Text
                                    End If
                                    If (retNodeParent.Parent.Parent Is Nothing) = False Then
                                        SetParent = SetParent Or nodeClick.Parent.Text = retNodeParent.Parent.Parent.Text
                                    End If
                                    If (nodeClick.Parent.Parent Is Nothing) = False Then
                                        SetParentParent = SetParentParent Or nodeClick.Parent.Parent.Text = retNodeParent.Parent.Text
                                    End If
                                End If
                            End If
                        Next
                        If (SetParent = False) Then
                            nodeClick.Parent.ImageIndex = -1
                        End If
                        If (SetParentParent = False) And (nodeClick.Parent.Parent Is Nothing) = False Then
                            nodeClick.Parent.Parent.ImageIndex = -1
                        End If
                    End If
                    NodoClick = False
                End If
                ' SelectedImageIndex is kept equal to ImageIndex for the node and its ancestors,
                ' so a selected node shows the same set or cleared icon.
                nodeClick.SelectedImageIndex = nodeClick.ImageIndex

                If nodeClick.Parent Is Nothing = False Then
                    nodeClick.Parent.SelectedImageIndex = nodeClick.Parent.ImageIndex
                    If nodeClick.Parent.Parent Is Nothing = False Then
                        nodeClick.Parent.Parent.SelectedImageIndex = nodeClick.Parent.Parent.ImageIndex
                    End If
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' After an output type change, the event tree and the output list are rebuilt for the new type
    ''' and the associated output is reselected. The device here is taken straight from the module
    ''' by the node name's first three characters.
    ''' </summary>
    Private Sub IFR_Usc_Tipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_Usc_tipo.SelectionChangeCommitted
        Dim modulo As CModuloEsterno
        Dim mCM As CModuloWL
        Dim lclWLDevice As CWLDevice

        If Not IsNothing(IFR_Usc_tipo.SelectedValue) Then
            modulo = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)))
            If IsNothing(modulo) Then Exit Sub

            If modulo.Tipo = MPEType.MOD_WL Then
                mCM = modulo
                lclWLDevice = mCM.GetDevice(Microsoft.VisualBasic.Left(NodoCorrente.Name, 3))
                If Not IsNothing(lclWLDevice) Then
                    lclWLDevice.Tipo = IFR_Usc_tipo.SelectedValue.ToString()
                    mCM.InitTreeEventiUscita(IFR_Usc_Eventi, lclWLDevice)
                    mCM.SetUsciteItems(IFR_Usc_UscitaAssociata, lclWLDevice)

                    IFR_Usc_UscitaAssociata.SelectedValue = lclWLDevice.UscitaAssociata.Numero.ToString
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' A remote-control type change stores the type and redraws the actions starting from key 0.
    ''' </summary>
    Private Sub IFR_TC_Tipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_TC_Tipo.SelectionChangeCommitted
        Dim modulo As CModuloEsterno
        Dim mCM As CModuloWL
        Dim lclWLDevice As CWLDevice

        If Not IsNothing(IFR_TC_Tipo.SelectedValue) Then
            modulo = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)))
            If IsNothing(modulo) Then Exit Sub

            If modulo.Tipo = MPEType.MOD_WL Then
                mCM = modulo
                lclWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
                If Not IsNothing(lclWLDevice) Then
                    lclWLDevice.Tipo = IFR_TC_Tipo.SelectedValue.ToString()
                    ShowIFR_TC_Actions(lclWLDevice, 0)
                End If
            End If
        End If

    End Sub
    Private Sub _txtUscita_0_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtUscita_0.KeyDown
        ' Any key pressed in the name box sets InNameEditing to mark that the name is being
        ' edited.
        InNameEditing = True
    End Sub

#End Region
    ''' <summary>
    ''' Moves the sensor to another line. The selected number names the line as "L" plus two digits,
    ''' e.g. 5 gives "L05". The old line's tree node is removed before reassignment and the new one
    ''' is built after it. The list is then rebuilt and reselected, and shows the old line again if
    ''' the lookup found nothing.
    ''' </summary>
    Private Sub IFR_Sen_LineaAssociata_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_Sen_LineaAssociata.SelectionChangeCommitted
        Dim modulo As CModuloEsterno
        Dim mCM As CModuloWL
        Dim lclWLDevice As CWLDevice
        Dim lclNumeroIn As Integer
        Dim Linea As CLinea

        If Not IsNothing(IFR_Sen_LineaAssociata.SelectedValue) Then
            modulo = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)))
            If IsNothing(modulo) Then Exit Sub
            If modulo.Tipo = MPEType.MOD_WL Then
                mCM = modulo
                lclWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
                If Not IsNothing(lclWLDevice) Then
                    lclNumeroIn = CByte(IFR_Sen_LineaAssociata.SelectedValue.ToString())

                    If IsNothing(lclWLDevice.LineaAssociata) = False Then
                        ' Nothing changes when the chosen line is already the associated one,
                        ' which also ends the reselection done below.
                        If lclNumeroIn <> lclWLDevice.LineaAssociata.Numero Then
                            'First: elimina la vecchia 

                            Linea = CentraleCorrente.Linee("L" & lclNumeroIn.ToString("00"))

                            If Not (Linea Is Nothing) Then
                                EliminaNodoLinea(lclWLDevice.LineaAssociata)
                                lclWLDevice.LineaAssociata = Linea

                                'Second: Ricrea la nuova
                                AggiornaNodoLinea(lclWLDevice.LineaAssociata)
                            End If
                            ' Aggiorna tutte le lineeAssociate
                            mCM.SetLineeItems(IFR_Sen_LineaAssociata, lclWLDevice)
                            IFR_Sen_LineaAssociata.SelectedValue = lclWLDevice.LineaAssociata.Numero.ToString
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the line combo for outputs, with keys such as "U05". The old output's node is
    ''' removed before the device is reassigned, and the new node is built after it.
    ''' </summary>
    Private Sub IFR_Usc_UscitaAssociata_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IFR_Usc_UscitaAssociata.SelectionChangeCommitted
        Dim modulo As CModuloEsterno
        Dim mCM As CModuloWL
        Dim lclWLDevice As CWLDevice
        Dim lclNumeroUsc As Integer
        Dim Uscita As CUscita

        If Not IsNothing(IFR_Usc_UscitaAssociata.SelectedValue) Then
            modulo = CentraleCorrente.GetMPE(CInt(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)))
            If IsNothing(modulo) Then Exit Sub
            If modulo.Tipo = MPEType.MOD_WL Then
                mCM = modulo
                lclWLDevice = GetWLDeviceFromNodoCorrente(NodoCorrente.Name)
                If Not IsNothing(lclWLDevice) Then
                    lclNumeroUsc = CByte(IFR_Usc_UscitaAssociata.SelectedValue.ToString())

                    If IsNothing(lclWLDevice.UscitaAssociata) = False Then
                        If lclNumeroUsc <> lclWLDevice.UscitaAssociata.Numero Then
                            'First: elimina la vecchia 
                            Uscita = CentraleCorrente.Uscite("U" & lclNumeroUsc.ToString("00"))
                            If Not (Uscita Is Nothing) Then
                                EliminaNodoUscita(lclWLDevice.UscitaAssociata)
                                lclWLDevice.UscitaAssociata = Uscita
                                'Second: Ricrea la nuova
                                AggiornaNodoUscita(lclWLDevice.UscitaAssociata)
                            End If
                            ' Aggiorna tutte le lineeAssociate
                            mCM.SetUsciteItems(IFR_Usc_UscitaAssociata, lclWLDevice)
                            IFR_Usc_UscitaAssociata.SelectedValue = lclWLDevice.UscitaAssociata.Numero.ToString
                        End If
                    End If
                End If
            End If
        End If

    End Sub
End Class
