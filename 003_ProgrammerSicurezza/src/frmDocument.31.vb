' Builds the right-click context menu for a node of the panel configuration trees. One method
' reads the node's name code and the state of the current panel (CentraleCorrente), then enables,
' hides or relabels menu items owned by fmainform. The items are shared: every call first resets
' them and then turns on only what fits the clicked node, so no state carries over from a previous
' click. Labels are composed at the end from each item's Tag and a per-node suffix, and the popup
' is shown last. Whether an add, delete, copy or paste entry is allowed depends on the panel
' model, the panel family, the operator level and the clipboard objects CopiaDiArea, CopiaDiLinea
' and the like.
#Region " Imports "
Imports CE64TDriver
Imports RepositoryBrowser.LibRepository
Imports ProgrammerSicurezza.modCE64
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports PF = Pelromex.Utils
Imports Pelromex.Utils
#End Region

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

#Region " Public Methods "
    ''' <summary>
    ''' Node is the clicked tree node and tvwCorr the tree that holds it. The first character of
    ''' Node.Name selects the element kind. In most kinds a second character of "A" or "Y" marks a
    ''' group node that offers "add", while other names are single elements that offer delete, copy
    ''' and paste. Most element names end in a two-digit number. Both parameters are ByRef but are
    ''' only read.
    ''' </summary>
    Public Sub ImpostaPopUpMenu(ByRef Node As TreeNode, ByRef tvwCorr As TreeView)
        ' The three "add" entries of fmainform.mnuAddElement. Index 0 is used by every kind that
        ' offers an add. Indexes 1 and 2 are used only by the input and output module group nodes.
        Dim vVoci(2) As ToolStripMenuItem
        Dim vDeleteElement As ToolStripMenuItem
        Dim vCopiaElement As ToolStripMenuItem
        Dim vIncollaElement As ToolStripMenuItem
        ' Label suffixes. Indexes 0 to 2 go with vVoci(0) to vVoci(2), index 3 with the copy item
        ' and index 4 with the paste item. An entry left empty gives a label that is only the Tag
        ' text plus a trailing space.
        Dim sVoce(4) As String
        Dim oModInOut As CModuloInOut
        Dim oTastiera As CTastiera
        Dim oModuloEstFind As CModuloEsterno
        ' Element number parsed from the node name or text. It is used mainly to build copy labels
        ' and to compare against limits and first-free numbers.
        Dim NumNode As Short

        ' With no panel loaded, nothing is built and no menu appears.
        If CentraleCorrente Is Nothing Then Exit Sub

        ' The whole menu is built and shown only while the RtTvwMClick flag is set. Otherwise the
        ' call does nothing.
        If RtTvwMClick Then

            ' These are references to the items owned by fmainform, not copies. Every Enabled,
            ' Visible and Text change below alters the shared main menu items directly.
            vDeleteElement = fmainform.mnuDelElement
            vVoci(0) = fmainform.mnuAddElement.Item(0)
            vVoci(1) = fmainform.mnuAddElement.Item(1)
            vVoci(2) = fmainform.mnuAddElement.Item(2)
            vCopiaElement = fmainform.mnuCopia
            vIncollaElement = fmainform.mnuIncolla

            ' The suffixes are cleared so that kinds which set none leave plain labels.
            sVoce(0) = ""
            sVoce(1) = ""
            sVoce(2) = ""
            sVoce(3) = ""
            sVoce(4) = ""

            'tolgo dal menu tutte le voci ed elemento delle funzioni
            vVoci(0).Enabled = False
            vVoci(1).Enabled = False
            vVoci(2).Enabled = False
            vVoci(0).Visible = False
            vVoci(1).Visible = False
            vVoci(2).Visible = False
            vCopiaElement.Enabled = False
            vIncollaElement.Enabled = False
            vDeleteElement.Enabled = False
            ' Together with the lines above, this gives the neutral starting state: all add
            ' entries hidden and disabled, copy, paste and delete disabled, and the separator
            ' hidden. Each case below only turns things on, so any item it does not touch stays
            ' off.
            fmainform.mnuSeparatore8.Visible = False

            ' The first character of the name is the element kind. An unknown character reaches
            ' Case Else, which exits without showing the menu.
            Select Case Microsoft.VisualBasic.Left$(Node.Name, 1)
                Case "Y" ' RADICE
                    ' The root node offers "add area" only in the tree whose Name is
                    ' "trvwCentrale". In other trees the root gets no entries, but the menu still
                    ' appears.
                    If tvwCorr.Name = "trvwCentrale" Then
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1051)
                        vVoci(0).Visible = True
                        ' Adding an area needs an operator at the installer level and at least one
                        ' free area. For every other level the entry is visible but disabled.
                        If OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.CE64TInstallatore Then
                            If CentraleCorrente.PrimaAreaLibera Is Nothing Then
                                vVoci(0).Enabled = False
                            Else
                                vVoci(0).Enabled = True
                            End If
                        Else
                            vVoci(0).Enabled = False
                        End If
                        fmainform.mnuSeparatore8.Visible = True
                    End If
                Case "A" 'AREA
                    ' Area entries are handled only for the ePR16 and ePR32 models. On other
                    ' models an area node keeps the all-disabled state.
                    Select Case fmainform.Modello
                        Case PF.PanelModel.ePR16, PF.PanelModel.ePR32
                            ' The parent's kind decides what the area node allows. Only areas
                            ' listed directly under the root get delete, copy and paste. Under a
                            ' line delete stays off, under a partition delete is on, and under
                            ' anything else it is off.
                            If Microsoft.VisualBasic.Left$(Node.Parent.Name, 1) = "Y" Then
                                ' The last two characters of the name must be digits, or CType
                                ' throws. For example, a name ending "05" gives 5.
                                NumNode = CType(Microsoft.VisualBasic.Right(Node.Name, 2), Short)
                                ' Area 1 can never be deleted, so at least one area always
                                ' remains.
                                If NumNode = 1 Then
                                    'if ultima area definita
                                    vDeleteElement.Enabled = False
                                Else
                                    ' Only the highest defined area can be deleted. When no area
                                    ' is free, that is area NMAX_AREE. Otherwise it is the one
                                    ' just below the first free area. For example, if the first
                                    ' free area is 4, only area 3 is deletable and areas 2 and 5
                                    ' are not.
                                    If CentraleCorrente.PrimaAreaLibera Is Nothing Then
                                        If NumNode = Costanti.NMAX_AREE Then
                                            vDeleteElement.Enabled = True
                                        Else
                                            vDeleteElement.Enabled = False
                                        End If
                                    Else
                                        If CentraleCorrente.PrimaAreaLibera.Numero - 1 = NumNode Then
                                            vDeleteElement.Enabled = True
                                        Else
                                            vDeleteElement.Enabled = False
                                        End If
                                    End If
                                End If

                                ' Format with "00" pads the number, so area 5 gives the suffix
                                ' "05". The copy label therefore reads as the localized text, a
                                ' space, and "05".
                                sVoce(3) = GetLocaleString(IDLingua, "str" & 1051) & " " & Format(NumNode, "00")
                                vCopiaElement.Enabled = True
                                ' Paste is offered only when an area has already been copied. Its
                                ' label shows the number of the copied area, not the clicked one.
                                If CopiaDiArea Is Nothing Then
                                    vIncollaElement.Enabled = False
                                Else
                                    sVoce(4) = GetLocaleString(IDLingua, "str" & 1051) & " " & Format(CopiaDiArea.Numero, "00")
                                    vIncollaElement.Enabled = True
                                End If
                            ElseIf Microsoft.VisualBasic.Left$(Node.Parent.Name, 1) = "L" Then
                                ' An area listed under a line cannot be deleted from here.
                                vDeleteElement.Enabled = False
                            ElseIf Microsoft.VisualBasic.Left$(Node.Parent.Name, 1) = "P" Then
                                vDeleteElement.Enabled = True
                            Else
                                vDeleteElement.Enabled = False
                            End If
                    End Select
                Case "P" 'PARTIZIONE
                    ' Name code "PA" is the group node for adding partitions. Any other "P" name
                    ' is a single partition.
                    If Mid(Node.Name, 2, 1) = "A" Then
                        'aggiungi partizione
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1052)
                        vVoci(0).Visible = True
                        fmainform.mnuSeparatore8.Visible = True
                        ' The add-partition entry is enabled only while the panel reports a free
                        ' partition.
                        If CentraleCorrente.PrimaPartizioneLibera Is Nothing Then
                            vVoci(0).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                        End If
                        vVoci(1).Visible = False

                    Else
                        'aggiungi linea
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1053)
                        vVoci(0).Visible = True
                        ' The partition object is looked up in CentraleCorrente.Partizioni using
                        ' the full node name as key. "Add line" is enabled only if that partition
                        ' still has a line available.
                        If CentraleCorrente.PrimaLineaDisponibile(CentraleCorrente.Partizioni(Node.Name)) Is Nothing Then
                            vVoci(0).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                        End If
                        fmainform.mnuSeparatore8.Visible = True
                        'delete partizione
                        If fmainform.Modello = PF.PanelModel.eCE22T Then
                            vDeleteElement.Enabled = False
                        Else
                            vDeleteElement.Enabled = True
                        End If
                    End If
                Case "L" ' LINEA
                    ' For lines, "LA" is the add group. The remaining branches depend on the
                    ' parent's kind or on the line number.
                    If Mid(Node.Name, 2, 1) = "A" Then

                        'aggiungo linea
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1053)
                        vVoci(0).Visible = True
                        If CentraleCorrente.PrimaLineaNonAssegnata Is Nothing Then
                            vVoci(0).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                        End If
                        fmainform.mnuSeparatore8.Visible = True
                    ElseIf Mid(Node.Parent.Name, 1, 1) = "P" Then
                        ' A line shown under a partition offers only delete, with no copy or
                        ' paste.
                        vDeleteElement.Enabled = True
                    ElseIf Mid(Node.Parent.Name, 1, 1) = "I" Then
                        ' For a line under an input module, the module number is read from
                        ' characters 2 and 3 of the parent's name. If it equals NMAX_MODULI_INPUT,
                        ' delete is off. Otherwise delete is allowed only on ePR16 and ePR32.
                        If CDbl(Mid(Node.Parent.Name, 2, 2)) = Costanti.NMAX_MODULI_INPUT Then
                            vDeleteElement.Enabled = False
                        Else
                            Select Case fmainform.Modello
                                Case PF.PanelModel.ePR16, PF.PanelModel.ePR32
                                    vDeleteElement.Enabled = True
                                Case Else
                                    vDeleteElement.Enabled = False
                            End Select
                        End If

                        ' The copy number is read from the last two characters of Node.Text, not
                        ' Node.Name, so the displayed text must end in two digits.
                        NumNode = CType(Microsoft.VisualBasic.Right(Node.Text, 2), Short)
                        ' il menu copia
                        sVoce(3) = GetLocaleString(IDLingua, "str" & 1053) & " " & Format(NumNode, "00")
                        vCopiaElement.Enabled = True


                        'il menu incolla
                        If CopiaDiLinea Is Nothing Then
                            vIncollaElement.Enabled = False
                        Else
                            sVoce(4) = GetLocaleString(IDLingua, "str" & 1053) & " " & Format(CopiaDiLinea.Numero, "00")
                            vIncollaElement.Enabled = True
                        End If


                    ElseIf Microsoft.VisualBasic.Right(Node.Name, 2) = Format(Costanti.NMAX_LINEE + 1) Then
                        ' A line whose name ends in the text of NMAX_LINEE + 1 gets no delete,
                        ' copy or paste at all.
                        vDeleteElement.Enabled = False
                    Else
                        ' For any other line, delete depends only on the model. It is allowed on
                        ' ePR16 and ePR32 and nowhere else.
                        Select Case fmainform.Modello
                            Case PF.PanelModel.ePR16, PF.PanelModel.ePR32
                                vDeleteElement.Enabled = True
                            Case Else
                                vDeleteElement.Enabled = False
                        End Select
                        ' The add entry is enabled here, but it was never made visible in this
                        ' branch, so it stays hidden in the shown menu.
                        If CentraleCorrente.PrimaLineaNonAssegnata Is Nothing Then
                            vVoci(0).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                        End If
                        NumNode = CType(Microsoft.VisualBasic.Right(Node.Text, 2), Short)

                        ' il menu copia
                        sVoce(3) = GetLocaleString(IDLingua, "str" & 1053) & " " & Format(NumNode, "00")
                        vCopiaElement.Enabled = True


                        'il menu incolla
                        If CopiaDiLinea Is Nothing Then
                            vIncollaElement.Enabled = False
                        Else
                            sVoce(4) = GetLocaleString(IDLingua, "str" & 1053) & " " & Format(CopiaDiLinea.Numero, "00")
                            vIncollaElement.Enabled = True
                        End If
                    End If
                Case "I" 'modulo
                    ' Name code "IY" is the input-module group. It shows three add entries at
                    ' once, with suffixes and rules of their own.
                    If Mid(Node.Name, 2, 1) = "Y" Then
                        'aggiungi modulo tastiera, sirena,linea aux
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1833)
                        sVoce(1) = GetLocaleString(IDLingua, "str" & 1061)
                        sVoce(2) = GetLocaleString(IDLingua, "str" & 1062)
                        vVoci(0).Visible = True
                        vVoci(1).Visible = True
                        vVoci(2).Visible = True
                        fmainform.mnuSeparatore8.Visible = True

                        'la prima tastiera libera *******
                        If CentraleCorrente.PrimoModuloINLibero Is Nothing Then
                            ' With no free input module, all three add entries are shown but
                            ' disabled.
                            vVoci(0).Enabled = False
                            vVoci(1).Enabled = False
                            vVoci(2).Enabled = False
                        Else
                            'problema tastiera con modulo di area 255
                            Try
                                ' The keyboard object is looked up by key "T" plus the two-digit
                                ' number of the first free input module. For example, module 7
                                ' gives the key "T07".
                                oTastiera = CentraleCorrente.Tastiere("T" & Format(CentraleCorrente.PrimoModuloINLibero.Numero, "00"))
                                ' On the eCE22T, DEFENDER64T and DEFENDER_HYBRID models, a
                                ' keyboard numbered 0 is replaced by the keyboard of another
                                ' module. VB's Or and And do not short-circuit, so
                                ' oTastiera.Numero is read even on other models. A Nothing
                                ' keyboard therefore raises an exception, which the Catch below
                                ' turns into Nothing.
                                If (fmainform.Modello = PF.PanelModel.eCE22T Or Pelromex.Utils.Is_DEFENDER64T(fmainform.Modello) Or Pelromex.Utils.Is_DEFENDER_HYBRID(fmainform.Modello)) And oTastiera.Numero = 0 Then
                                    ' cerco una tastiera non area 255
                                    oTastiera = Nothing
                                    ' This picks the first input module, in collection order, that
                                    ' is not present and is not numbered 0, and uses the keyboard
                                    ' with the same number. If no module matches, oTastiera stays
                                    ' Nothing.
                                    For Each oModInOut In CentraleCorrente.ModuliInput
                                        If Not oModInOut.Presente And Not oModInOut.Numero = 0 Then
                                            oTastiera = CentraleCorrente.Tastiere("T" & Format(oModInOut.Numero, "00"))
                                            Exit For
                                        End If
                                    Next
                                End If
                            Catch ex As Exception
                                ' Any failed lookup or cast disables the add-keyboard entry
                                ' instead of aborting the menu.
                                oTastiera = Nothing
                            End Try

                            ' The add-keyboard entry depends on the chosen keyboard's Presente
                            ' flag.
                            If Not oTastiera Is Nothing Then
                                If oTastiera.Presente Then
                                    vVoci(0).Enabled = True
                                Else
                                    vVoci(0).Enabled = False
                                End If
                            Else
                                vVoci(0).Enabled = False
                            End If
                            ' end problema tastiera con modulo di area 255
                            vVoci(1).Enabled = True
                            ' The other two add entries depend only on a free input module
                            ' existing, not on the keyboard checks above.
                            vVoci(2).Enabled = True
                        End If
                    ElseIf Mid(Node.Name, 2, 1) <> "Y" Then
                        'rimuovi moduli
                        If CShort(Microsoft.VisualBasic.Right(Node.Name, 2)) = Costanti.NMAX_MODULI_INPUT Then
                            ' The input module whose two-digit number equals NMAX_MODULI_INPUT can
                            ' never be deleted. Every other module can be deleted, but it gets no
                            ' copy or paste.
                            vDeleteElement.Enabled = False
                        Else
                            vDeleteElement.Enabled = True
                            NumNode = CType(Microsoft.VisualBasic.Right(Node.Name, 2), Short)
                        End If
                    End If
                Case "O" 'modulo
                    ' "OA" offers a single add entry that is always enabled. "OY" offers two add
                    ' entries, gated together on a free output module.
                    If Mid(Node.Name, 2, 1) = "A" Then
                        'aggiungi modulo uscite
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1160)
                        vVoci(0).Visible = True
                        fmainform.mnuSeparatore8.Visible = True
                        vVoci(0).Enabled = True

                    ElseIf Mid(Node.Name, 2, 1) = "Y" Then
                        'aggiungi uscite NMAX o 1, modulo input
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1063)
                        sVoce(1) = GetLocaleString(IDLingua, "str" & 1064)
                        vVoci(0).Visible = True
                        vVoci(1).Visible = True
                        fmainform.mnuSeparatore8.Visible = True
                        If CentraleCorrente.PrimoModuloOutLibero Is Nothing Then
                            vVoci(0).Enabled = False
                            vVoci(1).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                            vVoci(1).Enabled = True
                        End If
                    ElseIf Mid(Node.Name, 2, 1) <> "Y" Then
                        'rimuovi moduli
                        If CShort(Microsoft.VisualBasic.Right(Node.Name, 2)) = Costanti.NMAX_MODULI_OUTPUT Then
                            ' The output module numbered NMAX_MODULI_OUTPUT is protected from
                            ' deletion, as with input modules.
                            vDeleteElement.Enabled = False
                        Else
                            vDeleteElement.Enabled = True
                            NumNode = CType(Microsoft.VisualBasic.Right(Node.Name, 2), Short)
                        End If
                    End If
                Case "U" 'uscita
                    ' "UY" is the add-output group. The add entry is enabled only while an
                    ' unassigned output exists.
                    If Mid(Node.Name, 2, 1) = "Y" Then
                        'aggiungi uscita
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1160)
                        vVoci(0).Visible = True
                        fmainform.mnuSeparatore8.Visible = True
                        'aggiungo uscita libera ******
                        If CentraleCorrente.PrimaUscitaNonAssegnata Is Nothing Then
                            vVoci(0).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                        End If
                    Else
                        'rimuovi output
                        If CType(Mid(Node.Name, 2, 1), Double) = Costanti.NMAX_MODULI_OUTPUT Then
                            ' This branch applies when the single character in position 2, read as
                            ' a number, equals NMAX_MODULI_OUTPUT. Delete stays off, but copy and
                            ' paste are still offered.
                            vDeleteElement.Enabled = False
                            ' il menu Copia
                            NumNode = CType(Microsoft.VisualBasic.Right(Node.Text, 2), Short)
                            sVoce(3) = GetLocaleString(IDLingua, "str" & 1160) & " " & Format(NumNode, "00")
                            vCopiaElement.Enabled = True

                            'il menu incolla
                            If CopiaDiUscita Is Nothing Then
                                vIncollaElement.Enabled = False
                            Else
                                sVoce(4) = GetLocaleString(IDLingua, "str" & 1160) & " " & Format(CopiaDiUscita.Numero, "00")
                                vIncollaElement.Enabled = True
                            End If


                        ElseIf Mid(Node.Name, 2, 1) <> "Y" Then
                            ' For other outputs, delete follows the model as for lines: only ePR16
                            ' and ePR32 allow it. Copy and paste work the same as in the branch
                            ' above.
                            Select Case fmainform.Modello
                                Case PF.PanelModel.ePR16, PF.PanelModel.ePR32
                                    vDeleteElement.Enabled = True
                                Case Else
                                    vDeleteElement.Enabled = False
                            End Select
                            ' As with lines, the output number comes from the last two characters
                            ' of the visible text.
                            NumNode = CType(Microsoft.VisualBasic.Right(Node.Text, 2), Short)

                            ' il menu copia

                            sVoce(3) = GetLocaleString(IDLingua, "str" & 1160) & " " & Format(NumNode, "00")
                            vCopiaElement.Enabled = True

                            'il menu incolla
                            If CopiaDiUscita Is Nothing Then
                                vIncollaElement.Enabled = False
                            Else
                                sVoce(4) = GetLocaleString(IDLingua, "str" & 1160) & " " & Format(CopiaDiUscita.Numero, "00")
                                vIncollaElement.Enabled = True
                            End If

                        End If
                    End If
                Case "X" 'utente
                    ' "XA" is the add-user group, enabled while an undefined user slot remains.
                    ' Names with "Y" in position 2 get nothing.
                    If Mid(Node.Name, 2, 1) = "A" Then
                        'aggiungi utente
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1289)
                        vVoci(0).Visible = True
                        If CentraleCorrente.PrimoUtenteNonDefinito Is Nothing Then
                            vVoci(0).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                        End If
                        fmainform.mnuSeparatore8.Visible = True
                    ElseIf Mid(Node.Name, 2, 1) <> "Y" Then
                        ' Users whose second character is "M", or whose name ends in "TI" or "TA",
                        ' cannot be deleted or copied. Only numbered users reach the copy and
                        ' paste logic.
                        If Mid(Node.Name, 2, 1) = "M" Or Microsoft.VisualBasic.Right(Node.Name, 2) = "TI" Or Microsoft.VisualBasic.Right(Node.Name, 2) = "TA" Then
                            vDeleteElement.Enabled = False
                        Else
                            ' utnente definito
                            vDeleteElement.Enabled = True

                            ' The user's number is the last two characters of its own name.
                            NumNode = CType(Microsoft.VisualBasic.Right(Node.Name, 2), Short)

                            ' il menu Copia

                            sVoce(3) = GetLocaleString(IDLingua, "str" & 1288) & " " & Format(NumNode, "00")
                            vCopiaElement.Enabled = True

                            'il menu incolla
                            If CopiaDiUtente Is Nothing Then
                                vIncollaElement.Enabled = False
                            ElseIf CopiaDiUtente.Area = CShort(Microsoft.VisualBasic.Right(Node.Parent.Name, 2)) Then
                                sVoce(4) = GetLocaleString(IDLingua, "str" & 1289) & " " & Format(CopiaDiUtente.Numero, "00")
                                vIncollaElement.Enabled = True
                            Else
                                vIncollaElement.Enabled = False
                            End If
                        End If
                    End If
                Case "T" 'tastiera
                    ' "TY" is the add-keyboard group, enabled while a free keyboard exists.
                    If Mid(Node.Name, 2, 1) = "Y" Then
                        'aggiungi tastiera
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1072)
                        vVoci(0).Visible = True
                        fmainform.mnuSeparatore8.Visible = True
                        If CentraleCorrente.PrimaTastieraLibera Is Nothing Then
                            vVoci(0).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                        End If
                    ElseIf Mid(Node.Name, 2, 1) <> "Y" Then
                        'rimuovi tasitere
                        Select Case fmainform.Modello
                            ' Keyboard deletion rules differ by model. ePR16 and ePR32 always
                            ' allow it.
                            Case PF.PanelModel.ePR16, PF.PanelModel.ePR32
                                vDeleteElement.Enabled = True
                            Case PF.PanelModel.eCE22T, PF.PanelModel.eDefender64T, PF.PanelModel.eDefender64T_EC_RF, PF.PanelModel.eDefender64T_EC_OR, PF.PanelModel.eDefender_HYBRID
                                ' On these models, a keyboard whose name ends in the character 0
                                ' is protected. The string is compared with the number 0 through
                                ' VB's implicit conversion.
                                If Microsoft.VisualBasic.Right(Node.Name, 1) = 0 Then
                                    vDeleteElement.Enabled = False
                                Else
                                    vDeleteElement.Enabled = True
                                End If
                            Case Else
                                ' On every other model, at least one present keyboard must remain.
                                ' numTast counts the keyboards marked Presente, and delete is
                                ' allowed only when there are two or more. For example, with one
                                ' present keyboard, numTast is 1 and delete stays off.
                                Dim numTast As Short
                                For Each oTastiera In CentraleCorrente.Tastiere
                                    If oTastiera.Presente Then
                                        numTast += 1
                                    End If
                                Next
                                If numTast <= 1 Then
                                    vDeleteElement.Enabled = False
                                Else
                                    vDeleteElement.Enabled = True
                                End If
                        End Select
                        ' Unlike lines and outputs, keyboards take their copy number from the name
                        ' rather than the text.
                        NumNode = CType(Microsoft.VisualBasic.Right(Node.Name, 2), Short)

                        ' il menu copia

                        sVoce(3) = GetLocaleString(IDLingua, "str" & 1072) & " " & Format(NumNode, "00")
                        vCopiaElement.Enabled = True

                        'il menu incolla
                        If CopiaDiTastiera Is Nothing Then
                            vIncollaElement.Enabled = False
                        Else
                            sVoce(4) = GetLocaleString(IDLingua, "str" & 1072) & " " & Format(CopiaDiTastiera.Numero, "00")
                            vIncollaElement.Enabled = True
                        End If

                    End If
                Case "C" 'inseritore
                    ' "CY" adds an inserter. vVoci(1) is disabled again here even though it stays
                    ' hidden.
                    If Mid(Node.Name, 2, 1) = "Y" Then
                        'aggiungi inseritore
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1073)
                        vVoci(0).Visible = True
                        fmainform.mnuSeparatore8.Visible = True
                        If CentraleCorrente.PrimoInseritoreLibero Is Nothing Then
                            vVoci(0).Enabled = False
                            vVoci(1).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                            vVoci(1).Enabled = False
                        End If
                    ElseIf Mid(Node.Name, 2, 1) <> "Y" Then
                        ' As with areas, only the last allocated inserter can be deleted. When
                        ' none is free, that is number NMAX_INSERITORI - 1. Otherwise it is the
                        ' one numbered one below the first free slot. For example, if the first
                        ' free slot is 4, only inserter 3 is deletable.
                        NumNode = CType(Microsoft.VisualBasic.Right(Node.Name, 2), Short)
                        If CentraleCorrente.PrimoInseritoreLibero Is Nothing Then
                            If NumNode = Costanti.NMAX_INSERITORI - 1 Then
                                vDeleteElement.Enabled = True
                            Else
                                vDeleteElement.Enabled = False
                            End If
                        Else
                            If CentraleCorrente.PrimoInseritoreLibero.Numero = NumNode + 1 Then
                                vDeleteElement.Enabled = True
                            Else
                                vDeleteElement.Enabled = False
                            End If
                        End If
                    End If
                Case "H" 'modulo audio
                    ' Audio modules follow the same add rule and the same "only the last one"
                    ' delete rule as inserters.
                    If Mid(Node.Name, 2, 1) = "Y" Then
                        'aggiungi modulo audio
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1088)
                        vVoci(0).Visible = True
                        fmainform.mnuSeparatore8.Visible = True
                        If CentraleCorrente.PrimoModuloAudioLibero Is Nothing Then
                            vVoci(0).Enabled = False
                            vVoci(1).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                            vVoci(1).Enabled = False
                        End If
                    ElseIf Mid(Node.Name, 2, 1) <> "Y" Then
                        NumNode = CType(Microsoft.VisualBasic.Right(Node.Name, 2), Short)
                        If CentraleCorrente.PrimoModuloAudioLibero Is Nothing Then
                            If NumNode = Costanti.NMAX_AUDIO - 1 Then
                                vDeleteElement.Enabled = True
                            Else
                                vDeleteElement.Enabled = False
                            End If
                        Else
                            ' For example, if the first free audio module is 2, only module 1 can
                            ' be deleted.
                            If CentraleCorrente.PrimoModuloAudioLibero.Numero = NumNode + 1 Then
                                vDeleteElement.Enabled = True
                            Else
                                vDeleteElement.Enabled = False
                            End If
                        End If
                    End If
                Case "G" 'azioni
                    ' The last character of the "GA" node name is passed as a number to
                    ' PrimaAzioneNonDefinita. The add-action entry is enabled only if that call
                    ' finds an undefined action.
                    If Mid(Node.Name, 2, 1) = "A" Then
                        'aggiungi azione
                        sVoce(0) = GetLocaleString(IDLingua, "str" & 1343)
                        vVoci(0).Visible = True
                        If CentraleCorrente.PrimaAzioneNonDefinita(CType(Microsoft.VisualBasic.Right(Node.Name, 1), Short)) Is Nothing Then
                            vVoci(0).Enabled = False
                        Else
                            vVoci(0).Enabled = True
                        End If
                        fmainform.mnuSeparatore8.Visible = True
                    End If
                Case "Z" 'elemento azioni
                    ' elemento Azioni
                    vDeleteElement.Enabled = True

                    ' Action elements ("Z") can always be deleted, copied, and pasted onto when an
                    ' action has been copied.
                    NumNode = CType(Microsoft.VisualBasic.Right(Node.Name, 2), Short)
                    'il menu copia
                    sVoce(3) = GetLocaleString(IDLingua, "str" & 1343) & " " & Format(NumNode, "00")
                    vCopiaElement.Enabled = True

                    'il menu incolla
                    If CopiaDiAzione Is Nothing Then
                        vIncollaElement.Enabled = False
                    Else
                        sVoce(4) = GetLocaleString(IDLingua, "str" & 1343) & " " & Format(CopiaDiAzione.Numero, "00")
                        vIncollaElement.Enabled = True
                    End If


                Case "N" 'canali
                    ' Channel nodes are handled separately for each panel family. For any other
                    ' family, the menu is shown with every entry left off.
                    Select Case fmainform.FamigliaCentrale
                        Case PanelFamily.eBentel

                            ' In this family, "NA" adds a channel when one is inactive. Channel
                            ' elements cannot be deleted on eCE22T.
                            If Mid(Node.Name, 2, 1) = "A" Then
                                'aggiungi canale
                                sVoce(0) = GetLocaleString(IDLingua, "str" & 1346)
                                vVoci(0).Visible = True
                                If CentraleCorrente.PrimoCanaleNonAttivo Is Nothing Then
                                    vVoci(0).Enabled = False
                                Else
                                    vVoci(0).Enabled = True
                                End If
                                fmainform.mnuSeparatore8.Visible = True
                            ElseIf Mid(Node.Name, 2, 1) <> "A" Then
                                ' elemento canale
                                If fmainform.Modello = PF.PanelModel.eCE22T Then
                                    vDeleteElement.Enabled = False
                                Else
                                    vDeleteElement.Enabled = True
                                End If

                                ' In this family the channel number is the last two characters of
                                ' the name.
                                NumNode = CType(Microsoft.VisualBasic.Right(Node.Name, 2), Short)
                                'il menu copia
                                sVoce(3) = GetLocaleString(IDLingua, "str" & 1346) & " " & Format(NumNode, "00")
                                vCopiaElement.Enabled = True

                                'il menu incolla
                                If CopiaDiCanale Is Nothing Then
                                    vIncollaElement.Enabled = False
                                Else
                                    sVoce(4) = GetLocaleString(IDLingua, "str" & 1346) & " " & Format(CopiaDiCanale.Numero, "00")
                                    vIncollaElement.Enabled = True
                                End If
                            End If

                        Case PanelFamily.eTecnoAlarm
                            If Mid(Node.Name, 2, 1) = "A" Then
                                'aggiungi canale
                                sVoce(0) = GetLocaleString(IDLingua, "str" & 1346)
                                vVoci(0).Visible = True
                                ' In this family, the last character of the group name is the
                                ' number of the expansion module whose channels are shown. When
                                ' GetMPE returns Nothing, the add entry stays visible but keeps
                                ' its reset, disabled state.
                                oModuloEstFind = CentraleCorrente.GetMPE(CShort(Microsoft.VisualBasic.Right(Node.Name, 1)))
                                If Not oModuloEstFind Is Nothing Then
                                    ' The module is cast to CCTBUS. A module of another concrete
                                    ' type would make this cast throw.
                                    If CType(oModuloEstFind, CCTBUS).PrimoCanaleNonAttivo Is Nothing Then
                                        vVoci(0).Enabled = False
                                    Else
                                        vVoci(0).Enabled = True
                                    End If
                                End If
                                fmainform.mnuSeparatore8.Visible = True
                            ElseIf Mid(Node.Name, 2, 1) <> "A" Then

                                ' elemento canale
                                vDeleteElement.Enabled = False

                                ' Channel elements in this family are never deletable. Their
                                ' number is read from characters 2 and 3 rather than from the end
                                ' of the name.
                                NumNode = CType(Microsoft.VisualBasic.Mid(Node.Name, 2, 2), Short)
                                'il menu copia
                                sVoce(3) = GetLocaleString(IDLingua, "str" & 1346) & " " & Format(NumNode, "00")
                                vCopiaElement.Enabled = True

                                'il menu incolla
                                If CopiaDiCanale Is Nothing Then
                                    vIncollaElement.Enabled = False
                                Else
                                    sVoce(4) = GetLocaleString(IDLingua, "str" & 1346) & " " & Format(CopiaDiCanale.Numero, "00")
                                    vIncollaElement.Enabled = True
                                End If
                            End If
                    End Select
                Case "R" 'connessioni
                    ' Connections follow the same pattern in both families. Both "A" and "Y" in
                    ' position 2 mark the add group, and connection elements are never deletable.
                    Select Case fmainform.FamigliaCentrale
                        Case PanelFamily.eBentel
                            'aggiungi dettagli connessione
                            If Mid(Node.Name, 2, 1) = "A" Or Mid(Node.Name, 2, 1) = "Y" Then
                                sVoce(0) = GetLocaleString(IDLingua, "str" & 1345)
                                vVoci(0).Visible = True
                                ' The add entry depends only on the panel having an available
                                ' connection.
                                If CentraleCorrente.PrimaConnessioneDisponibile Is Nothing Then
                                    vVoci(0).Enabled = False
                                Else
                                    vVoci(0).Enabled = True
                                End If
                                fmainform.mnuSeparatore8.Visible = True
                            Else
                                ' elemento connesione
                                vDeleteElement.Enabled = False

                                ' The number is read from the last two characters of the name.
                                NumNode = CType(Microsoft.VisualBasic.Right(Node.Name, 2), Short)
                                'il menu copia
                                sVoce(3) = GetLocaleString(IDLingua, "str" & 1345) & " " & Format(NumNode, "00")
                                vCopiaElement.Enabled = True

                                'il menu incolla
                                If CopiaDiConnessione Is Nothing Then
                                    vIncollaElement.Enabled = False
                                Else
                                    sVoce(4) = GetLocaleString(IDLingua, "str" & 1345) & " " & Format(CopiaDiConnessione.Numero, "00")
                                    vIncollaElement.Enabled = True
                                End If
                            End If

                        ' This branch matches the one above except for where the number is read
                        ' from.
                        Case PanelFamily.eTecnoAlarm
                            'aggiungi dettagli connessione
                            If Mid(Node.Name, 2, 1) = "A" Or Mid(Node.Name, 2, 1) = "Y" Then
                                sVoce(0) = GetLocaleString(IDLingua, "str" & 1345)
                                vVoci(0).Visible = True
                                If CentraleCorrente.PrimaConnessioneDisponibile Is Nothing Then
                                    vVoci(0).Enabled = False
                                Else
                                    vVoci(0).Enabled = True
                                End If
                                fmainform.mnuSeparatore8.Visible = True
                            Else
                                ' elemento connesione
                                vDeleteElement.Enabled = False

                                ' The number is read from characters 2 and 3 of the name.
                                NumNode = CType(Microsoft.VisualBasic.Mid(Node.Name, 2, 2), Short)
                                'il menu copia
                                sVoce(3) = GetLocaleString(IDLingua, "str" & 1345) & " " & Format(NumNode, "00")
                                vCopiaElement.Enabled = True

                                'il menu incolla
                                If CopiaDiConnessione Is Nothing Then
                                    vIncollaElement.Enabled = False
                                Else
                                    sVoce(4) = GetLocaleString(IDLingua, "str" & 1345) & " " & Format(CopiaDiConnessione.Numero, "00")
                                    vIncollaElement.Enabled = True
                                End If
                            End If
                    End Select

                Case "W" 'moduli eternal device
                    ' This compares tvwCorr with the trvwCentrale control by reference, unlike the
                    ' root case, which compares names. In that tree, external-device nodes offer
                    ' nothing.
                    If tvwCorr Is trvwCentrale Then
                        vDeleteElement.Enabled = False
                    Else
                        ' In other trees, "WY" adds an external-device module when one is free,
                        ' and any other "W" node can be deleted.
                        If Mid(Node.Name, 2, 1) = "Y" Then
                            'aggiungi modulo eternal device
                            sVoce(0) = GetLocaleString(IDLingua, "str" & 1768)


                            vVoci(0).Visible = True

                            fmainform.mnuSeparatore8.Visible = True
                            If CentraleCorrente.PrimoModuloEsternoLibero Is Nothing Then
                                vVoci(0).Enabled = False
                                vVoci(1).Enabled = False
                            Else
                                vVoci(0).Enabled = True
                                vVoci(1).Enabled = False
                            End If
                        ElseIf Mid(Node.Name, 2, 1) <> "Y" Then
                            'rimuovi modulo eternal device
                            vDeleteElement.Enabled = True
                        End If
                    End If
                Case "k", "s", "t", "u" 'moduli wl , wl-key, wl-shutter, wl-device
                    ' Wireless kinds share one branch. The letter picks the label for the add
                    ' group and is also passed to PrimoDeviceLibero as the device kind.
                    If Mid(Node.Name, 2, 1) = "A" Then
                        ''Aggiunti wl-key
                        Select Case Microsoft.VisualBasic.Left$(Node.Name, 1)
                            Case "k"
                                sVoce(0) = GetLocaleString(IDLingua, "str" & 9126)
                            Case "s"
                                sVoce(0) = GetLocaleString(IDLingua, "str" & 9123)
                            Case "t"
                                sVoce(0) = GetLocaleString(IDLingua, "str" & 9125)
                            Case "u"
                                sVoce(0) = GetLocaleString(IDLingua, "str" & 9124)
                        End Select
                        vVoci(0).Visible = True
                        fmainform.mnuSeparatore8.Visible = True
                        ' la carta multiPE loggata
                        Dim modMultiPELoggato As CModuloEsterno = CentraleCorrente.GetMPE(Microsoft.VisualBasic.Right(Node.Name, 1))
                        ' The last character of the name selects the expansion module. If it is
                        ' not found, the method exits before the labels are set, and the menu is
                        ' never shown.
                        If IsNothing(modMultiPELoggato) Then Exit Sub
                        ' Only a module of type MOD_WL is asked for a free device. For any other
                        ' type, the add entry is shown but left disabled.
                        If modMultiPELoggato.Tipo = MPEType.MOD_WL Then
                            If CType(modMultiPELoggato, CModuloWL).PrimoDeviceLibero(Microsoft.VisualBasic.Left$(Node.Name, 1), CentraleCorrente) Is Nothing Then
                                vVoci(0).Enabled = False
                                vVoci(1).Enabled = False
                            Else
                                vVoci(0).Enabled = True
                                vVoci(1).Enabled = False
                            End If
                        End If
                    Else
                        ' Rimuovi espansione Wl-Device o WL-Key 
                        vDeleteElement.Enabled = True
                        'il menu copia
                        If Microsoft.VisualBasic.Left$(Node.Name, 1) = "t" Then
                            ' Only "t" and "k" elements get copy and paste. "s" and "u" elements
                            ' can only be deleted. The number is read from characters 2 and 3 of
                            ' the name.
                            NumNode = CType(Microsoft.VisualBasic.Mid(Node.Name, 2, 2), Short)
                            sVoce(3) = GetLocaleString(IDLingua, "str" & 9125) & " " & NumNode.ToString("00")
                            vCopiaElement.Enabled = True
                            'il menu incolla
                            vIncollaElement.Enabled = False
                            ' Paste starts disabled and is enabled only when the copied device's
                            ' family is RemoteControl.
                            If Not CopiaDiWLDevice Is Nothing Then
                                If CopiaDiWLDevice.Famiglia = ModWLDevFamilies.RemoteControl Then
                                    sVoce(4) = GetLocaleString(IDLingua, "str" & 9125) & " " & CopiaDiWLDevice.Numero.ToString("00")
                                    vIncollaElement.Enabled = True
                                End If
                            End If
                        End If
                        ' "k" elements use the same copy and paste rules as "t", with a different
                        ' label and the same RemoteControl check.
                        If Microsoft.VisualBasic.Left$(Node.Name, 1) = "k" Then
                            NumNode = CType(Microsoft.VisualBasic.Mid(Node.Name, 2, 2), Short)
                            sVoce(3) = GetLocaleString(IDLingua, "str" & 9126) & " " & NumNode.ToString("00")
                            vCopiaElement.Enabled = True
                            'il menu incolla
                            vIncollaElement.Enabled = False
                            If Not CopiaDiWLDevice Is Nothing Then
                                If CopiaDiWLDevice.Famiglia = ModWLDevFamilies.RemoteControl Then
                                    sVoce(4) = GetLocaleString(IDLingua, "str" & 9126) & " " & CopiaDiWLDevice.Numero.ToString("00")
                                    vIncollaElement.Enabled = True
                                End If
                            End If
                        End If
                    End If
                ' Unknown kinds leave the shared items in their reset state and show no menu.
                Case Else
                    Exit Sub
            End Select

            'elemento
            vVoci(0).Text = GetLocaleString(IDLingua, "str" & CType(vVoci(0).Tag, Double)) & " " & sVoce(0)
            ' This line, the one before it and the three after it build each label from the
            ' localized string whose key is "str" plus the item's Tag, followed by a space and the
            ' suffix. For example, a Tag of 12 gives the key "str12". The Tag must convert to a
            ' number, or CType throws.
            vVoci(1).Text = GetLocaleString(IDLingua, "str" & CType(vVoci(1).Tag, Double)) & " " & sVoce(1)
            vVoci(2).Text = GetLocaleString(IDLingua, "str" & CType(vVoci(2).Tag, Double)) & " " & sVoce(2)
            vCopiaElement.Text = GetLocaleString(IDLingua, "str" & CType(vCopiaElement.Tag, Double)) & " " & sVoce(3)
            vIncollaElement.Text = GetLocaleString(IDLingua, "str" & CType(vIncollaElement.Tag, Double)) & " " & sVoce(4)

            ' The menu opens only after every item's state and text are final. Any change made
            ' after this line would not appear in this popup.
            PopupMenu(fmainform.mnuPopUpTree)

            ' Only the local references are cleared. The menu items themselves stay in fmainform
            ' with the state set above until the next call resets them.
            vDeleteElement = Nothing
            vVoci(0) = Nothing
            vVoci(1) = Nothing
            vVoci(2) = Nothing
            vCopiaElement = Nothing
            vIncollaElement = Nothing

        End If
    End Sub

#End Region
End Class
