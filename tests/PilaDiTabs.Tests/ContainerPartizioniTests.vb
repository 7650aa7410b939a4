Imports System.Reflection
Imports System.Windows.Forms
Imports PilaDiTabs
Imports Xunit

Public Class ContainerPartizioniTests

    ''' <summary>
    ''' Each partition appears as a ListView with at least one group, so ListViews with no groups
    ''' are skipped; the lists come in the order of the first child's controls.
    ''' </summary>
    Private Shared Function Liste(ByVal c As ContainerPartizioni) As List(Of ListView)
        Return c.Controls(0).Controls.OfType(Of ListView)().Where(Function(l) l.Groups.Count > 0).ToList()
    End Function

    ''' <summary>
    ''' Calls Control's protected OnMouseClick through reflection, so the list handles a left click
    ''' at (5, 5) on the selected item without a real mouse.
    ''' </summary>
    Private Shared Sub Clicca(ByVal lv As ListView, ByVal it As ListViewItem)
        it.Selected = True
        Dim onClick = GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        onClick.Invoke(lv, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    <Fact>
    Public Sub PartitionsHoldItemsAndAClickReportsTheItem()
        Using f As New Form(), c As New ContainerPartizioni()
            f.Controls.Add(c)
            f.Show()
            c.addPartizione("Giorno", "1", "P1")
            c.addPartizione("Notte", "2", "P2")
            c.addItem(1, 1, "Ingresso", "L1")
            c.addItem(1, 2, "Cucina", "L2")
            c.addItem(2, 1, "Garage", "L3")
            ' Once Ingresso is removed, Cucina is the only item left in partition 1.
            c.removeItem(1, 1)

            Dim lv = Liste(c)
            Assert.Equal(2, lv.Count)
            Assert.Equal({"Cucina"}, lv(0).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            ' The third argument given to addPartizione is expected back as the list's Tag.
            Assert.Equal("P2", lv(1).Tag)

            Dim scelti As New List(Of Object)
            ' The event's first argument is expected to be the last argument given to addItem,
            ' such as "L3" for Garage.
            AddHandler c.selectedItemChanged, Sub(it, sender, e) scelti.Add(it)
            Clicca(lv(1), lv(1).Items(0))
            Assert.Equal({"L3"}, scelti)
        End Using
    End Sub

    <Fact>
    Public Sub RemovingTheLastItemBringsBackTheEmptyRowAndARemovedPartitionCanBeAddedAgain()
        Using c As New ContainerPartizioni()
            c.addPartizione("Giorno", "1")
            c.addPartizione("Notte", "2", "P2")
            c.addItem(1, 1, "Ingresso", "L1")
            c.removeItem(1, 1)
            ' A partition with no items keeps one row whose text is empty.
            Assert.Equal({""}, Liste(c)(0).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            c.removePartizione("2")
            Assert.Single(Liste(c))
            ' Adding partition "2" again is expected to show it as the second list, with only its
            ' empty row.
            c.addPartizione("Notte", "2", "P2")
            Assert.Equal({""}, Liste(c)(1).Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            c.clearAll()
            Assert.Empty(Liste(c))
        End Using
    End Sub

End Class
