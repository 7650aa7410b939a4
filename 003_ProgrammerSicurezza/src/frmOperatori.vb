Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmOperatori
	
	''' <summary>
	''' One shared operator object: InitTree fills its fields for each stored operator in turn, and
	''' cmdOp_Click overwrites them before calling Esiste, Salva or Elimina, so at any moment it
	''' holds only the last operator touched.
	''' </summary>
	Dim COp As New UserCE64T.COperatore
	''' <summary>
	''' Node that cmdOp_Click acts on; it is set by ExpandTree, by treeOperatore_NodeClick and after
	''' an operator is added.
	''' </summary>
	Dim CurrNode As TreeNode
	Dim NumOP As Short
	
	Public Sub InitTree()
		
		Dim StrCaption As String = ""
		Dim j As UserCE64T.COperatore.CE64TLivelli
		Dim NodoLivello As TreeNode
		
		' Builds the top-level level nodes, keyed "LVL" plus the level number, with captions taken
		' from the localized strings.
		For j = 0 To UserCE64T.COperatore.CE64TLivelli.CE64TModificabile '3
			Select Case j
				Case UserCE64T.COperatore.CE64TLivelli.CE64TInstallatore
                    StrCaption = modMain.GetLocaleString(IDLingua, "str" & "1305")
                Case UserCE64T.COperatore.CE64TLivelli.CE64TAmministratore
                    StrCaption = modMain.GetLocaleString(IDLingua, "str" & "1306")
                Case UserCE64T.COperatore.CE64TLivelli.CE64TMaster
                    StrCaption = modMain.GetLocaleString(IDLingua, "str" & "1307")
                Case UserCE64T.COperatore.CE64TLivelli.CE64TModificabile
                    StrCaption = modMain.GetLocaleString(IDLingua, "str" & "1309") & " " & modMain.GetLocaleString(IDLingua, "str" & "1311")
            End Select
            ' Lower numbers rank higher, so only levels at or below the current operator's rank
            ' appear; for example, with Livello 1, level 0 gets no node.
            If j >= OperatoreCorrente.Livello Then
                With treeOperatore.Nodes
                    NodoLivello = .Add("LVL" & j, StrCaption)
                End With
            End If

		Next j
		Dim elenco As Object
        ' GetAllSettings returns a two-dimensional array of key/value pairs; column 1, the value,
        ' is used as each operator's name.
        elenco = GetAllSettings(OperatoreCorrente.NomeApp, "Elenco")
        NumOP = UBound(elenco) + 1
		Dim k As Byte
		With COp
			For k = 0 To NumOP - 1
                .Nome = elenco(k, 1)
                ' Each operator's password, level and options are read from a settings section
                ' named after the operator.
                .Password = GetSetting(COp.NomeApp, COp.Nome, "Password", "")
                .Livello = CShort(GetSetting(COp.NomeApp, COp.Nome, "Livello", ""))
                .Opzioni = GetSetting(COp.NomeApp, COp.Nome, "Opzioni", "")
                ' Uses the same comparison as the level nodes, so an operator is placed only under
                ' a level node that the loop above created.
                If .Livello >= OperatoreCorrente.Livello Then
                    'LVL0 = visual, LVL1 = supervi,...
                    With FindNode(treeOperatore.Nodes, "LVL" & .Livello, True)
                        ' The operator node is keyed "OP" plus its 1-based position in the list.
                        CurrNode = .Nodes.Add("OP" & (k + 1), COp.Nome)
                    End With
                End If
            Next k
		End With
	End Sub
	''' <summary>
	''' Expands every level node, then selects the first one so that cmdOp_Click has a current node
	''' before the user clicks anything.
	''' </summary>
	Private Sub ExpandTree()
        For Each CurrNode In treeOperatore.Nodes
            CurrNode.Expand()
        Next
        treeOperatore.SelectedNode = treeOperatore.Nodes(0)
        CurrNode = treeOperatore.SelectedNode
    End Sub
	
	Private Sub cmdOp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOp.Click
		' The position in the button array selects the action: 0 close, 1 add, 2 remove, 3
		' password, 4 permissions.
		Dim Index As Short = CmdOp.GetIndex(eventSender)
		Dim LivParent As Short
		Dim NodeParent As TreeNode
		Dim StrMessaggio As String
		
		Select Case Index
			Case 0 'chiudi
                Me.Close()
            Case 1 'aggiungi
                ' A level node has no parent and becomes the target itself; an operator node leads
                ' to its level node.
                NodeParent = CurrNode.Parent
                If NodeParent Is Nothing Then
                    NodeParent = CurrNode
                Else
                    NodeParent = CurrNode.Parent
                End If
                ' The level is the last character of the node key; for example, "LVL2" gives 2.
                LivParent = VB.Right(NodeParent.Name, 1)
                ' An operator may add only at their own level or a lower-ranked one, which means a
                ' number greater than or equal to their own.
                If OperatoreCorrente.Livello <= LivParent Then
                    With COp
                        .Nome = UCase(InputBox(modMain.GetLocaleString(IDLingua, "str" & "1871")))
                        If .Nome = "" Then Exit Sub
                        ' Keeps prompting until the name is not already in use; an empty entry
                        ' cancels the add.
                        While .Esiste
                            MsgBox(modMain.GetLocaleString(IDLingua, "str" & "1872"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                            .Nome = UCase(InputBox(modMain.GetLocaleString(IDLingua, "str" & "1871")))
                            If .Nome = "" Then Exit Sub
                        End While
                        .Password = ""
                        .Livello = LivParent
                        ' Default options: 0 for Installatore, 9 for Amministratore, 1 for every
                        ' other level.
                        .Opzioni = IIf(LivParent = UserCE64T.COperatore.CE64TLivelli.CE64TInstallatore, 0, IIf(LivParent = UserCE64T.COperatore.CE64TLivelli.CE64TAmministratore, 9, 1))
                        .Salva()
                        ' The new key uses the count of top-level level nodes plus one; with four
                        ' level nodes, this gives "OP5".
                        NumOP = treeOperatore.Nodes.Count + 1
                        CurrNode = NodeParent.Nodes.Add("OP" & NumOP, .Nome)
                    End With
                Else
                    MsgBox(modMain.GetLocaleString(IDLingua, "str" & "1874"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                End If
            Case 2 'rimuovi
                ' Level nodes have no parent and cannot be removed.
                NodeParent = CurrNode.Parent
                If NodeParent Is Nothing Then
                    MsgBox(modMain.GetLocaleString(IDLingua, "str" & "1875"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                    Return
                End If
                LivParent = VB.Right(NodeParent.Name, 1)
                ' Operators cannot delete their own account.
                If OperatoreCorrente.Nome = CurrNode.Text Then
                    MsgBox(modMain.GetLocaleString(IDLingua, "str" & "1876"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                    Exit Sub
                End If
                If OperatoreCorrente.Livello <= LivParent Then
                    With COp
                        .Nome = CurrNode.Text
                        ' The stored operator is deleted, and the node removed, only when Esiste
                        ' confirms that the operator is stored.
                        If .Esiste Then
                            .Elimina()
                            CurrNode.Remove()
                        End If
                    End With
                Else
                    MsgBox(modMain.GetLocaleString(IDLingua, "str" & "1874"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                End If
            Case 3 'proprietà
                NodeParent = CurrNode.Parent
                If NodeParent Is Nothing Then
                    StrMessaggio = modMain.GetLocaleString(IDLingua, "str" & "1877") & ". " & modMain.GetLocaleString(IDLingua, "str" & "1879")
                    MsgBox(StrMessaggio, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                    Return
                End If
                ' Only the logged-in operator may open the password form for their own node; it is
                ' shown modally and then disposed.
                If OperatoreCorrente.Nome = CurrNode.Text Then
                    VB6.ShowForm(frmPassword, 1, Me)
                    frmPassword.Dispose()
                Else
                    MsgBox(modMain.GetLocaleString(IDLingua, "str" & "1878"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                End If
            Case 4 'proprieta/permessi
                NodeParent = CurrNode.Parent
                If NodeParent Is Nothing Then
                    StrMessaggio = modMain.GetLocaleString(IDLingua, "str" & "1877") & ". " & modMain.GetLocaleString(IDLingua, "str" & "1879")
                    MsgBox(StrMessaggio, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                Else
                    LivParent = VB.Right(NodeParent.Name, 1)
                    If OperatoreCorrente.Nome = CurrNode.Text Then
                        frmParOperatori.Nome = CurrNode.Text
                        VB6.ShowForm(frmParOperatori, 1, Me)
                    ElseIf OperatoreCorrente.Livello < LivParent Then
                        frmParOperatori.Nome = CurrNode.Text
                        VB6.ShowForm(frmParOperatori, 1, Me)
                    Else
                        MsgBox(modMain.GetLocaleString(IDLingua, "str" & "1886"), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                    End If
                End If
        End Select
    End Sub

    Private Sub Form_Initialize_Renamed()
    End Sub

    Private Sub frmOperatori_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        modMain.AggiornaStringhe(Me)
        ' The tree is built only when it is empty, which keeps a reload from adding duplicate
        ' nodes.
        If treeOperatore.Nodes.Count = 0 Then InitTree()
        ExpandTree()
    End Sub

    Private Sub treeOperatore_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeOperatore.NodeMouseClick
        Dim X As System.Windows.Forms.TreeNode = eventArgs.Node
        Dim LivParent As UserCE64T.COperatore.CE64TLivelli
        ' A level node enables only Add; an operator node enables Remove and Password, and enables
        ' Permissions only when its level number is at least Master's.
        If X.Parent Is Nothing Then
            LivParent = CShort(VB.Right(X.Name, 1))
            CmdOp(1).Enabled = True
            CmdOp(2).Enabled = False
            CmdOp(3).Enabled = False
            CmdOp(4).Enabled = False
        Else
            LivParent = CShort(VB.Right(X.Parent.Name, 1))
            CmdOp(1).Enabled = False
            CmdOp(2).Enabled = True
            CmdOp(3).Enabled = True
            If LivParent < UserCE64T.COperatore.CE64TLivelli.CE64TMaster Then
                CmdOp(4).Enabled = False
            Else
                CmdOp(4).Enabled = True
            End If
        End If
        ' Makes the clicked node the one that the buttons act on.
        CurrNode = X
    End Sub
End Class
