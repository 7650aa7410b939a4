Imports System.Windows.Forms
Imports CellCustom
Imports Xunit

Public Class MessageCellTests

    ' Edits the first cell of a one-column grid of MessageCells in the given mode, as a user
    ' would: the grid begins the edit, the user changes the editor, the grid ends the edit;
    ' then poi, if given, goes on in the same grid.
    Private Shared Function Modifica(ByVal modo As Byte, ByVal iniziale As String, ByVal azione As Action(Of Control), Optional ByVal poi As Action(Of DataGridView) = Nothing) As Object
        Using f As New Form(), g As New DataGridView()
            Dim col As New DataGridViewColumn(New MessageCell())
            g.Columns.Add(col)
            g.Rows.Add()
            Dim cella As MessageCell = g.Rows(0).Cells(0)
            cella.selectedMode = modo
            cella.Value = iniziale
            f.Controls.Add(g)
            f.Show()
            ' Mono builds the form's binding context on first use, and a new one ends any edit.
            Assert.NotNull(f.BindingContext)
            Dim errori = 0
            AddHandler g.DataError, Sub(s, e) errori += 1
            g.CurrentCell = cella
            Assert.True(g.BeginEdit(True))
            azione(g.EditingControl)
            Assert.True(g.EndEdit())
            If poi IsNot Nothing Then poi(g)
            Assert.Equal(0, errori)
            Return g.Rows(0).Cells(0).Value
        End Using
    End Function

    <Fact>
    Public Sub ATypedSmsCommitsToTheCellAndStaysWhenAWordCellIsOpenedAndLeft()
        Dim v = Modifica(cellBaseControl.MODE_TEXT, "vecchio",
            Sub(ed)
                Assert.Equal("vecchio", ed.Text)
                ed.Controls.OfType(Of TextBox)().Single().Text = "Allarme in casa"
            End Sub,
            Sub(g)
                ' A word cell opened and cancelled keeps its words (QUATTRO is in no list) and
                ' leaves the SMS edited before as it was.
                g.Rows.Add()
                Dim parole As MessageCell = g.Rows(1).Cells(0)
                parole.selectedMode = cellBaseControl.MODE_COMBO
                parole.Value = "Nessuna voce-UNO-QUATTRO-TRE-UNO"
                g.CurrentCell = parole
                Assert.True(g.BeginEdit(True))
                Assert.True(g.CancelEdit())
                Assert.Equal("Nessuna voce-UNO-QUATTRO-TRE-UNO", parole.Value)
                ' A blank word cell, opened and left for another cell, takes the lists' first words.
                parole.Value = Nothing
                Assert.True(g.BeginEdit(True))
                g.CurrentCell = g.Rows(0).Cells(0)
                Assert.Equal("Nessuna voce-Nessuna voce-Nessuna voce-Nessuna voce-Nessuna voce", parole.Value)
            End Sub)
        Assert.Equal("Allarme in casa", v)
    End Sub

    <Fact>
    Public Sub WordsChosenInTheListsCommitJoinedByDashes()
        Dim v = Modifica(cellBaseControl.MODE_COMBO, "",
            Sub(ed)
                Dim liste = ed.Controls.OfType(Of ComboBox)().ToDictionary(Function(c) c.Name)
                liste("ComboBox1").SelectedIndex = 1
                liste("ComboBox3").SelectedIndex = 3
            End Sub)
        Assert.Equal("Nessuna voce-UNO-Nessuna voce-TRE-Nessuna voce", v)
    End Sub

    <Fact>
    Public Sub PickingOneWordLeavesAListWithNoWordAsItWas()
        ' The second list shows no word (the stored one was in no list); the user picks DUE last.
        Dim v = Modifica(cellBaseControl.MODE_COMBO, "Nessuna voce--DUE-TRE-UNO",
            Sub(ed) ed.Controls.OfType(Of ComboBox)().Single(Function(c) c.Name = "ComboBox4").SelectedIndex = 2)
        Assert.Equal("Nessuna voce--DUE-TRE-DUE", v)
    End Sub

End Class
