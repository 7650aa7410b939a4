Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

<Collection("Program")>
Public Class PlantFileTests
    Implements IDisposable

    Private ReadOnly Main As frmMain
    Private ReadOnly Folder As String

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
        Folder = Path.Combine(Path.GetTempPath(), "plantfile-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        CE64Repository.CE64Repository.RepositoryFolder = Path.Combine(Folder, "Repository")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each child As Form In Main.MdiChildren
            child.Dispose()
        Next
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Runs an action on the first visible form of type T once a modal loop shows it.</summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If TypeOf f Is T AndAlso f.Visible Then
                                           timer.Dispose()
                                           action(DirectCast(f, T))
                                           Exit Sub
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub NewFromTheMenuOpensTheDocumentWithThePlantsTree()
        WhenShown(Of frmType)(Sub(f)
                                  f.MenuModello.Text = "DEFENDER12"
                                  f._ComOk_0.PerformClick()
                              End Sub)
        Main.mnuNuovo.PerformClick()
        Application.DoEvents()
        Assert.Equal(4, modCE64.CentraleCorrente.ModelloCentrale)
        Dim doc = DirectCast(Main.ActiveMdiChild, frmDocument)
        Assert.NotNull(doc)
        Assert.Equal(12 + 1, modCE64.CentraleCorrente.Linee.Count)
        Assert.Equal(8, modCE64.CentraleCorrente.Aree.Count)
        Assert.True(doc.trvwCentrale.Nodes.Count > 0)
    End Sub
End Class
