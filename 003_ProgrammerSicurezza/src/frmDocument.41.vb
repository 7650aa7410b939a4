' Connects this form's editing controls to the configuration objects of the selected panel and of
' its LAN module. Numeric, combo, check and radio handlers write straight into LclTastiera,
' LclCanale, LclUscita and LclUtente, packing some values into bit fields of a shared options
' byte. The address and port boxes are filtered per keystroke, parsed by toArray and toPortNumber,
' and passed to UpdateIPLan, UpdatePort, UpdatePortLast or updateDHCP; each of these finds the
' module from the last character of NodoCorrente.Name and marks it ToBeSent. Cross-thread callers
' change the form's Enabled state and status label through Invoke, and smaller helpers fill the
' dialler list, sort tree nodes and open a submenu.
#Region "Imports"

Imports System
Imports System.Windows.Forms
Imports System.IO.Ports
Imports Pelromex.Utils

#End Region

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Clears the first cmbOptDialler combo before filling it, so calling this again does not
	''' duplicate entries. It then adds 63 three-letter codes, each with item data equal to its
	''' position, from 0 for the first to 62 for the last, so the stored number and the list index
	''' stay the same.
	''' </summary>
	Private Sub InitComboDialler()
		cmbOptDialler.Item(0).Items.Clear()
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("ARE", 0))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("ARG", 1))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("AUS", 2))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("AUT", 3))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("BEL", 4))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("BGR", 5))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("BRA", 6))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("CAN", 7))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("CHE", 8))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("CHL", 9))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("CHN", 10))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("COL", 11))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("CYP", 12))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("CZE", 13))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("DEU", 14))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("DNK", 15))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("EGY", 16))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("ESP", 17))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("EST", 18))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("FIN", 19))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("FRA", 20))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("GBR", 21))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("GRC", 22))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("HKG", 23))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("HRV", 24))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("HUN", 25))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("IDN", 26))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("IND", 27))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("ISL", 28))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("IRL", 29))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("ISR", 30))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("ITA", 31))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("JPN", 32))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("KOR", 33))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("KWT", 34))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("LBN", 35))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("LKA", 36))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("LUX", 37))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("MAR", 38))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("MEX", 39))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("MYS", 40))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("NLD", 41))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("NOR", 42))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("NZL", 43))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("PAK", 44))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("PHL", 45))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("POL", 46))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("PRT", 47))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("ROU", 48))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("RUS", 49))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("SAU", 50))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("SEN", 51))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("SGP", 52))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("SVK", 53))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("SVN", 54))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("SWE", 55))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("THA", 56))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("TUN", 57))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("TUR", 58))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("TWN", 59))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("URY", 60))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("USA", 61))
		cmbOptDialler.Item(0).Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("ZAF", 62))
	End Sub

	''' <summary>
	''' The given item becomes the only entry of the main form's ContextMenuStrip1. Nothing is shown
	''' when the item has no subitems.
	''' </summary>
	Private Sub PopupMenu(ByVal mnuStrip As ToolStripMenuItem)
		fmainform.ContextMenuStrip1.Items.Clear()
		fmainform.ContextMenuStrip1.Items.Add(mnuStrip)
		If mnuStrip.DropDownItems.Count > 0 Then
			mnuStrip.Visible = True
			' Opens the strip just above and to the left of the cursor, offset by the strip's own
			' size, and hides it again at once. The item's dropdown is then opened on its own, so
			' only the submenu stays on screen.
			fmainform.ContextMenuStrip1.Show(fmainform, New Point((Cursor.Position.X - fmainform.ContextMenuStrip1.Width), (Cursor.Position.Y - fmainform.ContextMenuStrip1.Height)))
			fmainform.ContextMenuStrip1.Hide()
			mnuStrip.ShowDropDown()
		End If
	End Sub

	Private Sub grdFeste_SelChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdFeste.SelectionChanged
		' With no current row, for example while the grid is being emptied, indexRowFesta keeps
		' its previous value.
		If grdFeste.CurrentRow Is Nothing Then Exit Sub
		indexRowFesta = grdFeste.CurrentRow.Index
	End Sub

	Private Sub UpDownTastiera_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownTastiera.ValueChanged
		' Stops values set while the form is loading from being written back to the keypad object.
		If mInitialized = False Then Exit Sub
		Select Case fmainform.FamigliaCentrale
			Case PanelFamily.Flexy
				' For Flexy the contrast is capped at 19. Assigning the capped value raises
				' ValueChanged again, and the next line stores 19 either way. Panel families other
				' than Flexy and Free leave the object unchanged.
				If UpDownTastiera.Value > 19 Then
					UpDownTastiera.Value = 19
				End If
				LclTastiera.Contrasto = CShort(UpDownTastiera.Value)
			Case PanelFamily.Free
				LclTastiera.Contrasto = CShort(UpDownTastiera.Value)
			Case Else
		End Select
	End Sub

	''' <summary>
	''' Control 4 and control 5 of the UpDnCanale array each hold a field inside the single
	''' LclCanale.Opzioni byte. Each field is cleared with a mask and then ORed with the new value,
	''' and the layout depends on the panel family. A value outside the allowed range is only
	''' clamped on the control. Setting the control raises this event again, and that second pass
	''' stores the clamped value.
	''' </summary>
	Private Sub UpDnCanale_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDnCanale.ValueChanged
		If mInitialized = False Then Exit Sub
		Dim Index As Short = UpDnCanale.GetIndex(CType(sender, System.Windows.Forms.NumericUpDown))
		Dim inta As Byte
		Select Case fmainform.FamigliaCentrale
			Case PanelFamily.Flexy
				Select Case Index
					Case 4
						' Flexy, control 4: the value 1..7 goes into bits 5-7. For example, 3 * 32
						' = &H60. The mask &H1F keeps bits 0-4 unchanged.
						If CByte(UpDnCanale(Index).Value) >= 1 And CByte(UpDnCanale(Index).Value) <= 7 Then
							inta = CByte(UpDnCanale(Index).Value)
							inta = inta * 32
							LclCanale.Opzioni = LclCanale.Opzioni And &H1F
							LclCanale.Opzioni = LclCanale.Opzioni Or inta
						Else
							If CByte(UpDnCanale(Index).Value) > 7 Then
								UpDnCanale(Index).Value = CByte(7)
							End If
							If CByte(UpDnCanale(Index).Value) = 0 Then
								UpDnCanale(Index).Value = CByte(1)
							End If
						End If
					Case 5
						' Flexy, control 5: the value 1..4 goes into bits 2-4. For example, 4 * 4
						' = &H10. The mask &HE3 clears only those three bits.
						If CByte(UpDnCanale(Index).Value) >= 1 And CByte(UpDnCanale(Index).Value) <= 4 Then
							inta = CByte(UpDnCanale(Index).Value)
							inta = inta * 4
							LclCanale.Opzioni = LclCanale.Opzioni And &HE3
							LclCanale.Opzioni = LclCanale.Opzioni Or inta
						Else
							If CByte(UpDnCanale(Index).Value) > 4 Then
								UpDnCanale(Index).Value = CByte(4)
							End If
							If CByte(UpDnCanale(Index).Value) = 0 Then
								UpDnCanale(Index).Value = CByte(1)
							End If
						End If
				End Select
			Case PanelFamily.Free
				Select Case Index
					Case 4
						' Free, control 4: the value 2..9 goes unshifted into the low nibble, and
						' &HF0 keeps the high nibble. Values below 2, including 0, are raised to
						' 2.
						If CByte(UpDnCanale(Index).Value) >= 2 And CByte(UpDnCanale(Index).Value) <= 9 Then
							inta = CByte(UpDnCanale(Index).Value)
							LclCanale.Opzioni = LclCanale.Opzioni And &HF0
							LclCanale.Opzioni = LclCanale.Opzioni Or inta
						Else
							If CByte(UpDnCanale(Index).Value) > 9 Then
								UpDnCanale(Index).Value = CByte(9)
							End If
							If CByte(UpDnCanale(Index).Value) < 2 Then
								UpDnCanale(Index).Value = CByte(2)
							End If
						End If
					Case 5
						' Free, control 5: the value 1..4 goes into bits 5-7, as with Flexy
						' control 4. For example, 2 * 32 = &H40.
						If CByte(UpDnCanale(Index).Value) >= 1 And CByte(UpDnCanale(Index).Value) <= 4 Then
							inta = CByte(UpDnCanale(Index).Value)
							inta = inta * 32
							LclCanale.Opzioni = LclCanale.Opzioni And &H1F
							LclCanale.Opzioni = LclCanale.Opzioni Or inta
						Else
							If CByte(UpDnCanale(Index).Value) > 4 Then
								UpDnCanale(Index).Value = CByte(4)
							End If
							If CByte(UpDnCanale(Index).Value) = 0 Then
								UpDnCanale(Index).Value = CByte(1)
							End If
						End If
				End Select
		End Select

	End Sub

	Private Sub frmDocument_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
		' Sends the splitter back to its leftmost allowed position when the right panel, less a
		' 10-pixel margin, would be narrower than its minimum. For example, width 800, splitter at
		' 600 and Panel2MinSize 250 give 800-600-10 = 190, which is below 250, so the splitter
		' moves.
		If Me.Size.Width - MainSplitContainer.SplitterDistance - 10 < MainSplitContainer.Panel2MinSize Then
			MainSplitContainer.SplitterDistance = MainSplitContainer.Panel1MinSize
		End If
		OrderTabs()
	End Sub

	''' <summary>
	''' Reorders the child nodes of tncParent by their Name, not their Text. The node array is
	''' rearranged to follow the sorted name list, and the nodes are then added back in that order.
	''' A node with no children gives zero-length arrays, every loop is skipped, and nothing
	''' changes.
	''' </summary>
	Sub SortTreeNodeCollection(ByVal tncParent As TreeNode)
		Dim intOuter As Integer, intInner As Integer	'Counters for loops

		Dim tnTemp As TreeNode	  'Temporary treenode for sorting

		' Dim with an upper bound of Count - 1 gives exactly Count elements, so zero children give
		' an empty array.
		Dim atnNodes(tncParent.Nodes.Count - 1) As TreeNode   'Create array the size of nodes collection
		Dim strNodeText(tncParent.Nodes.Count - 1) As String		'Create array to sort strings of node.text

		'Copy original treenode to array
		tncParent.Nodes.CopyTo(atnNodes, 0)

		'Empty original treeview
		tncParent.Nodes.Clear()

		'Copy node text to array that is to be sorted
		For intOuter = 0 To atnNodes.Length - 1
			' Sorting uses Name, so two nodes with different Text and the same Name keep their
			' relative positions.
			strNodeText(intOuter) = atnNodes(intOuter).Name
		Next intOuter

		'Sort the Text Nodes
		Array.Sort(strNodeText)

		'Sort Array
		For intOuter = 0 To atnNodes.Length - 2
			' Searches only from intOuter onward, so nodes already placed stay put. With duplicate
			' names, the first matching node still unplaced is taken for each copy in the sorted
			' list.
			For intInner = intOuter To atnNodes.Length - 1
				If strNodeText(intOuter) = atnNodes(intInner).Name Then
					If intOuter = intInner Then Exit For
					tnTemp = atnNodes(intOuter)
					atnNodes(intOuter) = atnNodes(intInner)
					atnNodes(intInner) = tnTemp
					Exit For
				End If
			Next intInner
		Next intOuter

		'Add array nodes back to treeview
		For intOuter = 0 To atnNodes.Length - 1
			' The collection was cleared above because a TreeNode can belong to only one
			' collection at a time, and re-adding a node still attached would fail.
			tncParent.Nodes.Add(atnNodes(intOuter))
		Next intOuter

	End Sub



	Public Sub enableFormState(ByVal b As Boolean)
		Dim ebool As Boolean = b
		' When called from a worker thread, the call is marshalled to the UI thread and waits
		' there until Setbool has run.
		If Me.InvokeRequired Then
			Dim d As New EnableCallback(AddressOf Setbool)
			Me.Invoke(d, New Object() {ebool})
		Else
			Me.Enabled = ebool
		End If
	End Sub

	Private Sub Setbool(ByVal bo As Boolean)
		Me.Enabled = bo
	End Sub

	''' <summary>
	''' Turns the state number b into display text. The code at strStatesCodes(b) becomes a lookup
	''' key such as "str12" when the code is 12, and the key is resolved in the current language
	''' IDLingua. The result is written to lblInfo(5) on the UI thread.
	''' </summary>
	Public Sub loadStateString(ByVal b As Byte)
		Dim idioma As Short
		idioma = IDLingua

		Dim str As String = ""
		str = GetLocaleString(idioma, "str" & CStr(CShort(strStatesCodes(b))))
		' InvokeRequired is checked on the label but Invoke is called on the form. Both belong to
		' the same UI thread.
		If lblInfo(5).InvokeRequired Then
			Dim d As New SetTextCallback(AddressOf SetText)
			Me.Invoke(d, New Object() {str})
		Else
			lblInfo(5).Text = str
		End If
	End Sub

	Private Sub SetText(ByVal text As String)
		lblInfo(5).Text = text

	End Sub

	Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	Public Sub up()
		' Passes the call straight to the ftp object's UploadProcedure.
		ftp.UploadProcedure()
	End Sub

	Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub

	Private Sub chkDMCD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDMCD.CheckedChanged
		' Address, mask, gateway and DNS can be edited only when DHCP is off. The module's DHCP
		' flag is updated after the boxes.
		If chkDMCD.Checked Then
			txtIP.Enabled = False
			txtNet.Enabled = False
			txtgate.Enabled = False
			txtdns.Enabled = False
		Else
			txtIP.Enabled = True
			txtNet.Enabled = True
			txtgate.Enabled = True
			txtdns.Enabled = True
		End If
		updateDHCP(chkDMCD.Checked)
	End Sub

	Private Sub _picDocument_0_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _picDocument_0.SizeChanged
		' Rearranges the tabs whenever the document picture box changes size, and the form's own
		' resize handler does the same.
		OrderTabs()
	End Sub

	Private Sub _UpDownUscita_1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _UpDownUscita_1.ValueChanged
		' Any exception is swallowed, for instance from CShort or from the setter. In that case
		' the output object keeps its old delay or duration while the control shows the new value.
		Try
			LclUscita.Durata = CShort(UpDownUscita(1).Value)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub _UpDownUscita_0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _UpDownUscita_0.ValueChanged
		Try
			LclUscita.RitardoAttivazione = CShort(UpDownUscita(0).Value)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub _cmbHms_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbHms_1.SelectedIndexChanged
		' SelectedIndex is -1 when nothing is selected. CByte(-1) then throws, the Catch swallows
		' it, and the unit of measure is left unchanged.
		Try
			LclUscita.UMDurata = CByte(cmbHms(1).SelectedIndex)
		Catch ex As Exception
		End Try
	End Sub


	Private Sub _cmbHms_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbHms_0.SelectedIndexChanged
		Try
			LclUscita.UMRitardoAttivazione = CByte(cmbHms(0).SelectedIndex)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
		' CheckedChanged fires for the button being unchecked as well, so only the newly checked
		' button writes. RadioButton6, 5 and 4 store activation mask 0, 1 and 2.
		If RadioButton6.Checked = True Then
			Try
				LclUtente.MaskAttivazioni = 0
			Catch ex As Exception
			End Try
		End If
	End Sub

	Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
		If RadioButton5.Checked = True Then
			Try
				LclUtente.MaskAttivazioni = 1
			Catch ex As Exception
			End Try
		End If
	End Sub

	Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
		If RadioButton4.Checked = True Then
			Try
				LclUtente.MaskAttivazioni = 2
			Catch ex As Exception
			End Try
		End If
	End Sub

	Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
		' Deactivation mask group: RadioButton1, 2 and 3 store 0, 1 and 2 in the same way.
		If RadioButton2.Checked = True Then
			Try
				LclUtente.MaskDisattivazioni = 1
			Catch ex As Exception
			End Try
		End If
	End Sub

	Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
		If RadioButton1.Checked = True Then
			Try
				LclUtente.MaskDisattivazioni = 0
			Catch ex As Exception
			End Try
		End If
	End Sub

	Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
		If RadioButton3.Checked = True Then
			Try
				LclUtente.MaskDisattivazioni = 2
			Catch ex As Exception
			End Try
		End If
	End Sub



	Private Sub _chkOptDialler_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub _chkOptDialler_5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

	End Sub


	Private Sub chkUtenteAbilitato_CheckStateChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUtenteAbilitato.CheckStateChanged
		Try
			' Stores the CheckState number: Unchecked 0, Checked 1, Indeterminate 2.
			LclUtente.Abilitato = CByte(chkUtenteAbilitato.CheckState)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub txtIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIP.KeyPress
		filterIPChars(e)
	End Sub

	''' <summary>
	''' Lets through only digits, the dot and Backspace. Setting Handled stops any other character
	''' from reaching the box. Text pasted through the context menu skips this filter, but the
	''' TextChanged handlers still reject it through toArray.
	''' </summary>
	Private Sub filterIPChars(ByRef e As System.Windows.Forms.KeyPressEventArgs)
		Dim validChars As String = "0123456789" + "."
		If e.KeyChar <> ControlChars.Back Then
			If validChars.IndexOf(e.KeyChar) = -1 Then e.Handled = True
		End If
	End Sub

	''' <summary>
	''' Same filter as filterIPChars but without the dot, for port numbers.
	''' </summary>
	Private Sub filterPortChars(ByRef e As System.Windows.Forms.KeyPressEventArgs)
		Dim validChars As String = "0123456789"
		If e.KeyChar <> ControlChars.Back Then
			If validChars.IndexOf(e.KeyChar) = -1 Then e.Handled = True
		End If
	End Sub

	Private Sub txtNet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNet.KeyPress
		filterIPChars(e)
	End Sub

	Private Sub txtNet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNet.TextChanged
		' The first argument of UpdateIPLan selects the field: 0 IP address, 1 netmask, 2 gateway,
		' 3 DNS.
		UpdateIPLan(1, toArray(txtNet.Text))
	End Sub

	Private Sub txtgate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtgate.KeyPress
		filterIPChars(e)
	End Sub

	Private Sub txtgate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtgate.TextChanged
		UpdateIPLan(2, toArray(txtgate.Text))
	End Sub

	Private Sub txtdns_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdns.KeyPress
		filterIPChars(e)
	End Sub

	Private Sub txtdns_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdns.TextChanged
		UpdateIPLan(3, toArray(txtdns.Text))
	End Sub


	Public Function toArray(ByVal s As String) As Byte()
		Dim sep As Char() = New Char() {"."c}
		Dim arraysep As String() = s.Split(sep)
		Dim arrayint As Byte() = New Byte() {0, 0, 0, 0}
		If (arraysep.Length <> 4) Then
			Return Nothing
		End If
		For i As Integer = 0 To 3
			If (IsNumeric(arraysep(i))) Then
				If (CDbl(arraysep(i)) > 255 Or CDbl(arraysep(i)) < 0) Then
					Return Nothing
				Else
					arrayint(i) = CByte(arraysep(i))
				End If
			Else
				Return Nothing
			End If
		Next
		Return arrayint
	End Function

	''' <summary>
	''' The module key is "W0" plus the last character of the current node's name, for example "W02"
	''' for a node name ending in "2". Only a module with Tipo 3 is changed. It is marked ToBeSent,
	''' four bytes are copied into the array chosen by i, and updateIP is called.
	''' </summary>
	Private Sub UpdateIPLan(ByVal i As Integer, ByVal b As Byte())

		Dim mpel As CModuloLAN = Nothing

		mpel = CType(CentraleCorrente.ModuliEsterni("W0" & Microsoft.VisualBasic.Right(NodoCorrente.Name, 1)), CModuloLAN)

		' Nothing from toArray means the text is not a complete address, so the module keeps its
		' stored bytes.
		If b Is Nothing Then
			Exit Sub
		End If
		If Not (mpel Is Nothing) Then
			If (mpel.Tipo = 3) Then
				mpel.ToBeSent = True
				Select Case i
					Case 0
						For cont As Integer = 0 To 3
							mpel.IPaddress(cont) = b(cont)
						Next
					Case 1
						For cont As Integer = 0 To 3
							mpel.netMask(cont) = b(cont)
						Next
					Case 2
						For cont As Integer = 0 To 3
							mpel.gateWay(cont) = b(cont)
						Next
					Case 3
						For cont As Integer = 0 To 3
							mpel.dns(cont) = b(cont)
						Next
				End Select
				mpel.updateIP()
			End If
		End If

	End Sub

	Private Sub txtIP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIP.TextChanged
		UpdateIPLan(0, toArray(txtIP.Text))
	End Sub

	Private Sub txtApp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtApp.KeyPress
		filterPortChars(e)
	End Sub

	Private Sub txtApp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApp.LostFocus
		' On leaving the box, the text is replaced by what UpdatePortLast returns, so a port that
		' was not stored is shown as the module's current port.
		txtApp.Text = UpdatePortLast(0, toPortNumber(txtApp.Text))
	End Sub

	Private Sub txtAut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApp.TextChanged
		' Writes the parsed number back, which normalizes the text. An empty box becomes "0" and
		' "0080" becomes "80".
		txtApp.Text = UpdatePort(0, toPortNumber(txtApp.Text))
	End Sub

	''' <summary>
	''' Digits only are expected here. Non-numeric text, including the empty string, gives 0, and
	''' anything above 65535 gives 65535. For example, "70000" gives 65535.
	''' </summary>
	Private Function toPortNumber(ByVal s As String) As UInt16
		If IsNumeric(s) Then
			If (CDbl(s) <= 65535) Then
				Return CUShort(s)
			Else
				Return 65535
			End If
		Else
			Return 0
		End If
	End Function

	Private Function UpdatePort(ByVal i As Integer, ByVal nport As UInt16) As String
		Dim mpel As CModuloEsterno
		Dim s As String = nport.ToString
		If CentraleCorrente IsNot Nothing Then
			mpel = CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))

			If Not (mpel Is Nothing) Then
				If (mpel.Tipo = 3) Then
					' Only ports from 50080 to 65535 are stored and mark the module for sending.
					' Intermediate values while typing, such as "500" on the way to "50080", leave
					' the module unchanged.
					If (nport >= 50080 And nport <= 65535) Then
						CType(mpel, CModuloLAN).ToBeSent = True
						Select Case i
							Case 0
								CType(mpel, CModuloLAN).appPort = nport
						End Select
					ElseIf (nport = 0 And nport > 65535) Then
						Select Case i
							Case 0
								s = CType(mpel, CModuloLAN).appPort.ToString
						End Select
					End If
				End If
			End If
		End If
		Return s
	End Function

	Private Function UpdatePortLast(ByVal i As Integer, ByVal nport As UInt16) As String
		Dim mpel As CModuloEsterno
		Dim s As String = nport.ToString
		If CentraleCorrente IsNot Nothing Then
			mpel = CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))

			If Not (mpel Is Nothing) Then
				If (mpel.Tipo = 3) Then
					' Same range rule as UpdatePort, applied when focus leaves the box. A value
					' outside the range, such as 8080, is replaced by the module's current
					' appPort, so the box never keeps a port that was not stored.
					If (nport >= 50080 And nport <= 65535) Then
						CType(mpel, CModuloLAN).ToBeSent = True
						Select Case i
							Case 0
								CType(mpel, CModuloLAN).appPort = nport
						End Select
					Else
						Select Case i
							Case 0
								s = CType(mpel, CModuloLAN).appPort.ToString
						End Select
					End If
				End If
			End If
		End If
		Return s
	End Function

	''' <summary>
	''' Sets the DHCP flag only on a Tipo 3 module of the current node and marks it ToBeSent.
	''' Nothing happens when no panel is loaded or no module is found.
	''' </summary>
	Public Sub updateDHCP(ByVal st As Boolean)
		Dim mpel As CModuloEsterno
		If CentraleCorrente IsNot Nothing Then
			mpel = CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right(NodoCorrente.Name, 1))

			If Not (mpel Is Nothing) Then
				If (mpel.Tipo = 3) Then
					CType(mpel, CModuloLAN).ToBeSent = True
					CType(mpel, CModuloLAN).DHCPEnabled = st
				End If
			End If
		End If
	End Sub

End Class
