''' <summary>
''' Keeps an in-memory collection of plants, sorted by key, that mirrors the subfolders of a
''' repository folder, one folder per plant named with a fixed prefix plus the key. Load rebuilds
''' the collection from those folders. Add and Remove only set the Updated and Removed flags; Save
''' later acts on them by writing updated plants and deleting the folders of removed ones. Until
''' Save runs, Plants and NumOfPlants hide removed entries, but the key lookups still see them.
''' Shared helpers resolve the repository folder, find a plant's folder and file name, and append
''' log entries.
''' </summary>
Public Class CE64Repository
#Region "Const"
    Private Const sPlantFolderPrefix As String = "PSPLANT_"
#End Region

#Region "Variables"
    ''' <summary>
    ''' Keyed by plant key, so enumeration and the index-based loops below run in ascending key
    ''' order.
    ''' </summary>
    Public listOfPlants As New SortedList(Of String, CE64Plant)
#End Region

#Region "Readonly Properties"
    ''' <summary>
    ''' Counts only plants not flagged Removed, so it can be lower than listOfPlants.Count until
    ''' Save purges the flagged entries.
    ''' </summary>
    Public ReadOnly Property NumOfPlants() As Integer
        Get
            Dim num As Integer = 0
            For Each item In listOfPlants
                If Not item.Value.Removed Then
                    num += 1
                End If
            Next
            Return num
        End Get
    End Property

    Public ReadOnly Property Plants() As List(Of CE64Plant)
        Get
            Dim res As New List(Of CE64Plant)
            For Each item In listOfPlants
                If Not item.Value.Removed Then
                    res.Add(item.Value)
                End If
            Next
            Return res
        End Get
    End Property
#End Region

#Region "functions"
    ''' <summary>
    ''' The folder that holds the plants. Empty (the default) means the user's
    ''' LocalApplicationData\Programmer Sicurezza\Repository; any other value is used as given, so a
    ''' test or a tool can point the repository at a folder of its own.
    ''' </summary>
    Public Shared Property RepositoryFolder As String = String.Empty

    Private Shared Function GetRepositoryFolder() As String
        ' A non-empty RepositoryFolder overrides the default folder built on the next line.
        If Not String.IsNullOrEmpty(RepositoryFolder) Then Return RepositoryFolder
        Dim sFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Programmer Sicurezza", "Repository")
        Return sFolder
    End Function

    Public Shared Sub SuFile(ByVal tracciaMessage As String)
        Dim sIniFolder As String = GetRepositoryFolder()
        ' Appends to one log file per day, named from the day, month and year, inside the
        ' repository folder.
        Using w As System.IO.StreamWriter = System.IO.File.AppendText(IO.Path.Combine(sIniFolder, "Log__" & Date.Now.ToString("dd_MM_yyyy") & ".txt"))
            Log(tracciaMessage, w)
        End Using
    End Sub

    Private Shared Sub Log(ByVal logMessage As String, ByVal w As System.IO.TextWriter)
        ' Write to the file:
        w.Write(vbCrLf & "Log Entry : ")
        w.WriteLine("{0} {1}", Date.Now.ToLongTimeString(), Date.Now.ToLongDateString())
        ' Write to the file:
        w.WriteLine("  :")
        w.WriteLine("  :{0}", logMessage)
        w.WriteLine("-------------------------------")
    End Sub


    ''' <summary>
    ''' Returns True when it creates a missing folder (base name "Config") or finds an XML file in
    ''' an existing one. It returns False when the folder exists with no XML file, or is missing and
    ''' not created; in those cases base_file_name is left as the caller passed it.
    ''' </summary>
    Public Shared Function GetPlantFolderAndFileNames(ByVal plant_key As String, ByRef folder_name As String,
                                                      ByRef base_file_name As String,
                                                      ByVal create_if_not_present As Boolean) As Boolean
        Dim ris As Boolean = False
        folder_name = GetRepositoryFolder()
        If String.IsNullOrEmpty(folder_name) Then
            Return False
        End If
        ' For example, key "A12" gives the subfolder "PSPLANT_A12".
        folder_name = IO.Path.Combine(folder_name, sPlantFolderPrefix & plant_key)
        '
        If Not IO.Directory.Exists(folder_name) Then
            If create_if_not_present Then
                IO.Directory.CreateDirectory(folder_name)
                base_file_name = "Config"
                ris = True
            End If
        Else
            Dim files As String() = IO.Directory.GetFiles(folder_name, "*.XML")
            If files.Length <> 0 Then
                ' Takes the first XML file returned and drops ".XML" to get the base name, so
                ' "Config.XML" gives "Config".
                base_file_name = IO.Path.GetFileName(files(0)).Replace(".XML", "")
                ris = True
            End If
        End If
        '
        Return ris
    End Function

    Public Function Load() As Integer
        ' Clears first, so a reload never keeps stale entries; any exception ends the scan, and
        ' the return value is the count of plants loaded until then.
        listOfPlants.Clear()

        Try
            Dim sIniFolder As String = GetRepositoryFolder()
            If String.IsNullOrEmpty(sIniFolder) Then Return 0

            Dim dirs As String() = IO.Directory.GetDirectories(sIniFolder, sPlantFolderPrefix & "*.*")
            If dirs.Length > 0 Then
                For Each plantDir As String In dirs
                    Dim folder As String = IO.Path.GetFileName(plantDir)
                    ' Reverses the folder naming: "PSPLANT_A12" gives key "A12".
                    Dim key As String = folder.Replace(sPlantFolderPrefix, String.Empty)
                    Dim plant As New CE64Plant(key)
                    ' A plant whose own Load returns False is left out of the collection.
                    If plant.Load(plantDir) Then listOfPlants.Add(key, plant)
                Next
            End If

        Catch ex As Exception

        End Try

        Return listOfPlants.Count
    End Function

    ''' <summary>
    ''' With no cartella, each plant goes to its own prefixed subfolder of the repository. With a
    ''' cartella, every updated plant is saved into that one folder. nfile is passed on to each
    ''' plant's Save.
    ''' </summary>
    Public Function Save(Optional ByVal cartella As String = "", Optional ByVal nfile As String = "") As Boolean
        Try
            Dim newfol As String
            For pl As Integer = 0 To listOfPlants.Count - 1
                ' For evaluates its upper bound only once. With no folder given, this exits once
                ' removals have made the list shorter than that bound.
                If pl >= listOfPlants.Count And cartella = "" Then Exit For
                If cartella = "" Then
                    newfol = GetRepositoryFolder()
                Else
                    newfol = cartella
                End If
                If String.IsNullOrEmpty(newfol) Then Return False

                If cartella = "" Then newfol = IO.Path.Combine(newfol, sPlantFolderPrefix & listOfPlants.Values(pl).Key)

                If listOfPlants.Values(pl).Removed Then
                    ' A plant flagged Removed has its own repository folder deleted with all
                    ' contents only here, on Save; never a folder the caller gives.
                    newfol = IO.Path.Combine(GetRepositoryFolder(), sPlantFolderPrefix & listOfPlants.Values(pl).Key)
                    If IO.Directory.Exists(newfol) Then IO.Directory.Delete(newfol, True)
                    listOfPlants.RemoveAt(pl)
                    ' Steps back so the plant that shifted into this index after RemoveAt is
                    ' examined next.
                    pl -= 1
                    Continue For
                End If
                ' Plants not flagged Updated are skipped, so no folder is created and nothing is
                ' written for them.
                If Not listOfPlants.Values(pl).Updated Then Continue For
                If Not IO.Directory.Exists(newfol) Then IO.Directory.CreateDirectory(newfol)

                listOfPlants.Values(pl).Save(newfol, nfile)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces any plant with the same key and flags it Updated, so the next Save writes it.
    ''' </summary>
    Public Function Add(ByVal plant As CE64Plant) As Boolean
        If listOfPlants.ContainsKey(plant.Key) Then
            listOfPlants.Remove(plant.Key)
        End If
        plant.Updated = True
        listOfPlants.Add(plant.Key, plant)
        Return True
    End Function

    ''' <summary>
    ''' This only flags the plant; its folder is deleted on the next Save. An unknown key is
    ''' ignored, and the result is always True.
    ''' </summary>
    Public Function Remove(ByVal plant As CE64Plant) As Boolean
        If listOfPlants.ContainsKey(plant.Key) Then
            listOfPlants.Item(plant.Key).Removed = True
        End If
        Return True
    End Function

    Public Function Remove(ByVal key As String) As Boolean
        If listOfPlants.ContainsKey(key) Then
            listOfPlants.Item(key).Removed = True
        End If
        Return True
    End Function

    ''' <summary>
    ''' Removes only the first plant with that name, and only from memory. No Removed flag is set,
    ''' so Save leaves its folder on disk.
    ''' </summary>
    Public Function RemoveFromName(ByVal name As String) As Boolean
        For pl As Integer = 0 To listOfPlants.Count - 1
            If listOfPlants.Values(pl).Name = name Then
                listOfPlants.RemoveAt(pl)
                Exit For
            End If
        Next
        Return True
    End Function

    Public Function Exist(ByVal key As String) As Boolean
        Return listOfPlants.ContainsKey(key)
    End Function

    ''' <summary>
    ''' Returns the key of the first plant, in key order, whose Name matches; returns an empty
    ''' string when none does. Plants flagged Removed are included.
    ''' </summary>
    Public Function ExistName(ByVal name As String) As String
        Dim res As String = String.Empty
        For pl As Integer = 0 To listOfPlants.Count - 1
            If listOfPlants.Values(pl).Name = name Then
                res = listOfPlants.Keys(pl)
                Exit For
            End If
        Next
        '
        Return res
    End Function

    ''' <summary>
    ''' Calls the plant's LoadVarFromXml on every lookup before returning it. Returns Nothing for an
    ''' unknown key.
    ''' </summary>
    Public Function GetPlant(ByVal key As String) As CE64Plant
        Dim plant As CE64Plant = Nothing
        If listOfPlants.ContainsKey(key) Then
            plant = listOfPlants.Item(key)
            plant.LoadVarFromXml("")
        End If
        Return plant
    End Function

    ''' <summary>
    ''' Finds the plant through ExistName, so a duplicated name resolves to the lowest key.
    ''' </summary>
    Public Function GetPlantByName(ByVal name As String) As CE64Plant
        Dim plant As CE64Plant = Nothing
        Dim pkey As String = ExistName(name)
        If pkey <> String.Empty Then
            plant = listOfPlants.Item(pkey)
            plant.LoadVarFromXml("")
        End If
        Return plant
    End Function
#End Region
End Class
