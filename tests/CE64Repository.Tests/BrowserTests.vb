Imports System.Windows.Forms
Imports System.Xml
Imports CE64Repository
Imports Xunit
Imports Repo = CE64Repository.CE64Repository

''' <summary>
''' The repository browser that 003 opens (New RepositoryBrowser.MainForm, setLanguage(IDLingua),
''' Show). It needs a display: the suite runs under xvfb-run.
''' </summary>
<Collection("Repository folder")>
Public Class BrowserTests
    Inherits TempRepositoryTest

    ''' <summary>
    ''' Find searches the whole control tree by Name, not only the form's own controls, and
    ''' Assert.Single fails the test when the name is missing or is used twice, so a renamed or
    ''' duplicated designer control shows up as an assertion failure; DirectCast then throws if the
    ''' control is of another type.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Dim found As Control() = form.Controls.Find(name, True)
        Assert.Single(found)
        Return DirectCast(found(0), T)
    End Function

    <Fact>
    Public Sub TheBrowserListsASavedPlantAndShowsItsHeader()
        ' Each plant is saved through its own Repo into the folder that TempRepositoryTest's
        ' constructor set, and the browser is made only afterwards, so it should find both of
        ' them.
        SaveAs003(New Repo(), "A1", "Magazzino Nord",
                  Sub(frame)
                      AddCentrale(frame, "Magazzino Nord", "Deposito ricambi", CE64Plant.Model.DEFENDER64, "Via Emilia 12", "Parma")
                  End Sub)
        SaveAs003(New Repo(), "B2", "Villa Rossi",
                  Sub(frame)
                      ' The city is left empty here, and the address check for this plant expects
                      ' the street alone, with no trailing comma.
                      AddCentrale(frame, "Villa Rossi", "Abitazione", CE64Plant.Model.CE16T, "Strada Nuova 4", "")
                  End Sub)

        Using browser As New RepositoryBrowser.MainForm()
            browser.setLanguage(1000)
            browser.Show()
            ' DoEvents runs the messages that Show queued, so the form's load-time work is done
            ' before any control is read.
            Application.DoEvents()

            Assert.Equal("Plant repository", browser.Text)
            Dim list As ListBox = Find(Of ListBox)(browser, "lstPlants")
            ' Items are compared through ToString. Save order and alphabetical order both put
            ' Magazzino Nord first, so this check does not tell the two orders apart.
            Assert.Equal(2, list.Items.Count)
            Assert.Equal("Magazzino Nord", list.Items(0).ToString())
            Assert.Equal("Villa Rossi", list.Items(1).ToString())

            ' The first plant is chosen on opening.
            Assert.Equal(0, list.SelectedIndex)
            Assert.Equal("Magazzino Nord", Find(Of Label)(browser, "lblName").Text)
            Assert.Equal("Deposito ricambi", Find(Of Label)(browser, "lblDescription").Text)
            Assert.Equal("DEFENDER64", Find(Of Label)(browser, "lblModel").Text)
            ' The address label joins the street and the city with ", ".
            Assert.Equal("Via Emilia 12, Parma", Find(Of Label)(browser, "lblAddress").Text)

            ' Setting SelectedIndex from code is expected to refresh the header labels just as a
            ' click would.
            list.SelectedIndex = 1
            Application.DoEvents()
            Assert.Equal("Villa Rossi", Find(Of Label)(browser, "lblName").Text)
            Assert.Equal("CE16T", Find(Of Label)(browser, "lblModel").Text)
            Assert.Equal("Strada Nuova 4", Find(Of Label)(browser, "lblAddress").Text)

            ' The language is switched on the open form, and the title is expected to change
            ' without reopening it.
            browser.setLanguage(0)
            Assert.Equal("Archivio impianti", browser.Text)
            browser.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyRepositoryGivesAnEmptyList()
        ' No plant is saved in this test and setLanguage is never called, so the browser opens on
        ' the new, empty temp folder with its default language.
        Using browser As New RepositoryBrowser.MainForm()
            browser.Show()
            Application.DoEvents()
            Assert.Empty(Find(Of ListBox)(browser, "lstPlants").Items)
            ' With no plant to select, the name label is expected to stay empty.
            Assert.Equal(String.Empty, Find(Of Label)(browser, "lblName").Text)
            browser.Close()
        End Using
    End Sub

End Class
