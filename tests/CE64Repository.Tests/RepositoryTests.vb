Imports System.IO
Imports System.Xml
Imports CE64Repository
Imports Xunit
Imports Repo = CE64Repository.CE64Repository

''' <summary>
''' Every test class that points CE64Repository at a folder shares this collection, so that they
''' never run at the same time (the repository folder is a shared setting).
''' </summary>
<CollectionDefinition("Repository folder")>
Public Class RepositoryFolderCollection
End Class

''' <summary>
''' A fresh folder under the temp directory for each test, never the user's real repository.
''' </summary>
Public MustInherit Class TempRepositoryTest
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder path, and Dispose deletes that folder.
    ''' </summary>
    Protected ReadOnly Folder As String

    ''' <summary>
    ''' xUnit makes a new instance for every test, so every test gets a new GUID folder; the "N"
    ''' format gives 32 hex digits with no hyphens. RepositoryFolder is set through the type, not
    ''' through an instance, so it is shared by every test that runs.
    ''' </summary>
    Protected Sub New()
        Folder = Path.Combine(Path.GetTempPath(), "ce64repo-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Repo.RepositoryFolder = Folder
    End Sub

    ''' <summary>
    ''' The shared setting is cleared before the folder goes. The Exists check keeps Dispose from
    ''' throwing if the folder is already gone, and the delete is recursive, so the PSPLANT_
    ''' subfolders are removed as well.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Repo.RepositoryFolder = String.Empty
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Saves one plant through the repository the way 003's SalvaImpianto does: look the key up,
    ''' make a new plant if there is none, take its XML frame, ask for its folder and file, let the
    ''' panel write into the frame, then Add and Save.
    ''' </summary>
    Protected Shared Function SaveAs003(ByVal repository As Repo, ByVal key As String, ByVal nome As String,
                                        ByVal fill As Action(Of XmlNode)) As CE64Plant
        ' A plant already stored under the key is reused; otherwise a new one is made. Either way,
        ' its frame is then filled.
        Dim plant As CE64Plant = repository.GetPlant(key)
        If plant Is Nothing Then plant = New CE64Plant(key, nome)
        Dim frame As XmlNode = plant.CreateXmlFrame()
        Dim plantFolder As String = ""
        Dim plantFile As String = ""
        ' Only the call's success is checked here. The folder and file names it returns are not
        ' used, because fill writes into the frame and not to those paths.
        Assert.True(Repo.GetPlantFolderAndFileNames(key, plantFolder, plantFile, True))
        fill(frame)
        ' Add and the Save with two empty strings must both return True; the removal test shows
        ' Save with a folder and a file name, and with no arguments.
        Assert.True(repository.Add(plant))
        Assert.True(repository.Save("", ""))
        Return plant
    End Function
End Class

<Collection("Repository folder")>
Public Class RepositoryTests
    Inherits TempRepositoryTest

    ''' <summary>
    ''' Every list kind is filled: two areas (one defined, one not), two input modules (one
    ''' wireless), and one output, one audio and one external module.
    ''' </summary>
    Private Shared Sub FillFirst(ByVal frame As XmlNode)
        Dim centrale As XmlNode = AddCentrale(frame, "Magazzino Nord", "Deposito ricambi", CE64Plant.Model.DEFENDER64, "Via Emilia 12", "Parma")
        Dim aree As XmlNode = Child(centrale, "AREE")
        AddArea(aree, 1, "Uffici", True)
        AddArea(aree, 2, "Capannone", False)
        Dim moduliIn As XmlNode = Child(centrale, "MODULIIN")
        AddInModule(moduliIn, 1, "Ingressi piano terra", 8, False)
        AddInModule(moduliIn, 2, "Ingressi radio", 16, True)
        Dim moduliOut As XmlNode = Child(centrale, "MODULIOUT")
        AddOutModule(moduliOut, 1, "Sirene", 4)
        Dim audio As XmlNode = Child(centrale, "MODULIAUDIO")
        AddAudioModule(audio, 1, "Microfono ingresso", 2, 1)
        Dim esterni As XmlNode = Child(centrale, "MODULIESTERNI")
        AddExternalModule(esterni, 3, "Modulo GSM", 5, 17)
    End Sub

    ''' <summary>
    ''' MODULIOUT is left out altogether and MODULIESTERNI is written empty, so the load test
    ''' expects an empty list both from a missing container and from an empty one.
    ''' </summary>
    Private Shared Sub FillSecond(ByVal frame As XmlNode)
        Dim centrale As XmlNode = AddCentrale(frame, "Villa Rossi", "Abitazione", CE64Plant.Model.CE16T, "Strada Nuova 4", "Reggio")
        AddArea(Child(centrale, "AREE"), 1, "Giorno", True)
        AddInModule(Child(centrale, "MODULIIN"), 1, "Ingressi", 8, False)
        Dim audio As XmlNode = Child(centrale, "MODULIAUDIO")
        AddAudioModule(audio, 1, "Mic 1", 1, 0)
        AddAudioModule(audio, 2, "Mic 2", 1, 2)
        Child(centrale, "MODULIESTERNI")
    End Sub

    <Fact>
    Public Sub TwoPlantsSavedAs003SavesThemLoadBackWithAreasModulesAndAudioModules()
        Dim writer As New Repo()
        ' Both plants go through the same writer instance.
        SaveAs003(writer, "A1", "Magazzino Nord", AddressOf FillFirst)
        SaveAs003(writer, "B2", "Villa Rossi", AddressOf FillSecond)
        ' Each plant is expected in a PSPLANT_ folder named after its key, as Config.XML.
        Assert.True(File.Exists(Path.Combine(Folder, "PSPLANT_A1", "Config.XML")))
        Assert.True(File.Exists(Path.Combine(Folder, "PSPLANT_B2", "Config.XML")))

        ' A new Repo reads the folder from scratch, so nothing held in the writer's memory can
        ' make the checks pass.
        Dim reader As New Repo()
        ' Load is expected to return the number of plants it read.
        Assert.Equal(2, reader.Load())
        Assert.Equal(2, reader.NumOfPlants)
        Assert.True(reader.Exist("A1"))
        ' ExistName is expected to return the key of the plant with that name.
        Assert.Equal("B2", reader.ExistName("Villa Rossi"))

        Dim first As CE64Plant = reader.GetPlant("A1")
        Assert.Equal("Magazzino Nord", first.Name)
        Assert.Equal("Deposito ricambi", first.Descrizione)
        Assert.Equal(CE64Plant.Model.DEFENDER64, first.Modello)
        Assert.Equal("Via Emilia 12", first.Indirizzo)
        Assert.Equal("Parma", first.Città)

        Assert.Equal(2, first.Aree.Count)
        Dim area As CE64Area = first.Aree(0)
        Assert.Equal("A", area.IDChar)
        Assert.Equal(1, area.Numero)
        Assert.Equal("Uffici", area.Nome)
        Assert.Equal("123", area.CodiceConferma)
        Assert.True(area.Definita)
        Assert.False(area.HaAreeComuni)
        Assert.Equal(3, area.MaxAllarmiLinea)
        Assert.Equal(180, area.TempoAttivazione)
        Assert.Equal(120, area.RemLockTime)
        Assert.Equal(CByte(2), area.Dipendenza)
        Assert.Equal(4294967296L, area.PartAreaComune)
        Assert.Equal(20, area.FineTempoUscita)
        Assert.Equal(CByte(30), area.IndCentrale)
        Assert.Equal(CByte(255), area.OpzioniDialler)
        Assert.Equal("Capannone", first.Aree(1).Nome)
        Assert.False(first.Aree(1).Definita)

        Assert.Equal(2, first.InModules.Count)
        Assert.Equal("Ingressi piano terra", first.InModules(0).Nome)
        Assert.Equal(8, first.InModules(0).NLinee)
        Assert.True(first.InModules(0).Presente)
        Assert.False(first.InModules(0).Wireless)
        Assert.Equal(2, first.InModules(1).Numero)
        Assert.Equal(16, first.InModules(1).NLinee)
        Assert.True(first.InModules(1).Wireless)

        Assert.Single(first.OutModules)
        Assert.Equal(4, first.OutModules(0).NUscite)
        Assert.True(first.OutModules(0).Escluso)

        Assert.Single(first.AudioModules)
        Dim mic As CE64AudioModule = first.AudioModules(0)
        Assert.Equal("Microfono ingresso", mic.Nome)
        Assert.Equal(CByte(2), mic.Area)
        Assert.Equal(CByte(1), mic.Modalita)
        Assert.True(mic.Presente)
        Assert.False(mic.Escluso)

        Assert.Single(first.ExternalModules)
        Dim ext As CE64ExternalModule = first.ExternalModules(0)
        Assert.Equal(3, ext.Numero)
        Assert.Equal("Modulo GSM", ext.Nome)
        Assert.Equal(CByte(5), ext.Tipo)
        Assert.Equal(CByte(17), ext.Versione)

        ' The second plant is looked up by name, and its key is checked against B2.
        Dim second As CE64Plant = reader.GetPlantByName("Villa Rossi")
        Assert.Equal("B2", second.Key)
        Assert.Equal(CE64Plant.Model.CE16T, second.Modello)
        Assert.Single(second.Aree)
        Assert.Single(second.InModules)
        Assert.Empty(second.OutModules)
        Assert.Equal(2, second.AudioModules.Count)
        Assert.Equal(CByte(2), second.AudioModules(1).Modalita)
        Assert.Empty(second.ExternalModules)

        ' 003 opens a plant from the repository through its folder and base file name.
        Dim plantFolder As String = ""
        Dim plantFile As String = ""
        ' With False as the last argument, the expected results are the plant's folder under the
        ' repository and the base name Config, without its extension. A key that is not in the
        ' repository gives False.
        Assert.True(Repo.GetPlantFolderAndFileNames("A1", plantFolder, plantFile, False))
        Assert.Equal(Path.Combine(Folder, "PSPLANT_A1"), plantFolder)
        Assert.Equal("Config", plantFile)
        Assert.False(Repo.GetPlantFolderAndFileNames("ZZ", plantFolder, plantFile, False))
    End Sub

    <Fact>
    Public Sub ARemovedPlantIsGoneAfterSave()
        Dim repository As New Repo()
        SaveAs003(repository, "A1", "Magazzino Nord", AddressOf FillFirst)
        SaveAs003(repository, "B2", "Villa Rossi", AddressOf FillSecond)
        ' Remove is expected to return True for a key that is present.
        Assert.True(repository.Remove("A1"))
        ' A save into a folder of the caller's (003's XML export) leaves it: a removed plant's folder is its own.
        Dim export As String = Directory.CreateDirectory(Path.Combine(Folder, "export")).FullName
        ' The return value of this Save is not checked; only that the export folder still exists
        ' afterwards.
        repository.Save(export, "b.xml")
        Assert.True(Directory.Exists(export))
        ' After the argument-less Save, the removed plant's folder is expected to be gone from the
        ' repository folder.
        Assert.True(repository.Save())
        Assert.False(Directory.Exists(Path.Combine(Folder, "PSPLANT_A1")))

        Dim reader As New Repo()
        ' A fresh reader is expected to load only the plant that was not removed.
        Assert.Equal(1, reader.Load())
        Assert.Equal("Villa Rossi", reader.Plants(0).Name)
    End Sub

    <Fact>
    Public Sub NodesOfTheWrongKindAreRefusedByIsValidNode()
        Dim doc As New XmlDocument()
        ' Bare elements are enough here, because only the node's name is being tested.
        Dim node = Function(name As String) doc.CreateElement(name)

        Assert.True(CE64Area.IsValidNode(node("AREA")))
        Assert.False(CE64Area.IsValidNode(node("AREE")))
        ' The name match is case-sensitive: lower-case "area" is refused.
        Assert.False(CE64Area.IsValidNode(node("area")))
        ' A name that starts with the right type name but goes on is refused, so the match is on
        ' the whole name.
        Assert.False(CE64Area.IsValidNode(node(CE64Area.ObjectType & "X")))
        ' Nothing gives False rather than an exception.
        Assert.False(CE64Area.IsValidNode(Nothing))

        Assert.True(CE64InModule.IsValidNode(node("MODULOIN")))
        Assert.False(CE64InModule.IsValidNode(node("MODULOOUT")))
        Assert.False(CE64InModule.IsValidNode(node("MODULIIN")))

        Assert.True(CE64AudioModule.IsValidNode(node("MODULOAUDIO")))
        Assert.False(CE64AudioModule.IsValidNode(node("AREA")))

        Assert.True(CE64ExternalModule.IsValidNode(node("MODULOESTERNO")))
        Assert.False(CE64ExternalModule.IsValidNode(node("MODULOAUDIO")))
    End Sub

    <Fact>
    Public Sub AStrayNodeInAListIsSkippedWhenThePlantLoads()
        Dim writer As New Repo()
        SaveAs003(writer, "C3", "Negozio",
                  Sub(frame)
                      Dim centrale As XmlNode = AddCentrale(frame, "Negozio", "", CE64Plant.Model.CE64T, "", "")
                      Dim moduliIn As XmlNode = Child(centrale, "MODULIIN")
                      ' An output module placed first inside MODULIIN is skipped, and the input
                      ' module after it still loads, so one stray node does not end the list.
                      AddOutModule(moduliIn, 9, "Uscite fuori posto", 2)
                      AddInModule(moduliIn, 1, "Ingressi", 8, False)
                      ' An AREA placed in MODULIAUDIO leaves the audio list empty. With no AREE
                      ' container written, the plant's areas are empty too.
                      AddArea(Child(centrale, "MODULIAUDIO"), 1, "Area fuori posto", True)
                  End Sub)

        Dim reader As New Repo()
        Assert.Equal(1, reader.Load())
        Dim plant As CE64Plant = reader.GetPlant("C3")
        Assert.Single(plant.InModules)
        Assert.Equal("Ingressi", plant.InModules(0).Nome)
        Assert.Empty(plant.AudioModules)
        Assert.Empty(plant.Aree)
    End Sub

    <Fact>
    Public Sub LoadFromXmlReportsAValueThatDoesNotConvert()
        Dim doc As New XmlDocument()
        ' The audio module sits under a bare root in a new document rather than in a plant frame,
        ' so LoadFromXml is tried on a lone node.
        Dim root As XmlNode = doc.AppendChild(doc.CreateElement("MODULIAUDIO"))
        AddAudioModule(root, 1, "Mic", 1, 0)
        Dim mic As XmlNode = root.FirstChild
        ' 300 is more than a Byte's maximum of 255, so the Area value cannot convert.
        mic.SelectSingleNode("Area").InnerText = "300"

        Dim item As New CE64AudioModule()
        ' The test expects False, and still expects Nome to have been taken from the node.
        Assert.False(item.LoadFromXml(mic))
        Assert.Equal("Mic", item.Nome)

        Dim area As New CE64Area()
        ' Passing Nothing is expected to give False, not an exception.
        Assert.False(area.LoadFromXml(Nothing))
    End Sub

End Class
