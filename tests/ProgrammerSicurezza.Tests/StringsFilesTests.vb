Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Every string id that 003's code asks GetLocaleString for, and every id its designers carry
''' in Tag or as a menu item's Text, is read from each strings file the way the program reads it.
''' </summary>
Public Class StringsFilesTests

    ''' <summary>
    ''' Walks up from the test output folder to the first parent holding
    ''' 003_ProgrammerSicurezza\src; if none does, dir becomes Nothing and the return line throws.
    ''' </summary>
    Private Shared Function SourceFolder() As String
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until dir Is Nothing OrElse Directory.Exists(Path.Combine(dir.FullName, "003_ProgrammerSicurezza", "src"))
            dir = dir.Parent
        Loop
        Return Path.Combine(dir.FullName, "003_ProgrammerSicurezza", "src")
    End Function

    Private Shared Function UsedIds() As SortedSet(Of Integer)
        Dim ids As New SortedSet(Of Integer)
        ' Matches GetLocaleString(x, "str123") and concatenated forms such as "str" & CStr(123);
        ' group 1 holds a literal id, group 2 a concatenated one.
        Dim inCode As New Regex("\[?GetLocaleString\]?\(\s*[\w.]+\s*,\s*\(?\s*(?:""str(\d+)""|""str""\s*[&+]\s*(?:CStr\(|CType\(|\()?\s*""?(\d+)""?\s*(?:,\s*String\s*)?\)*)\s*\)")
        ' A four-digit Tag, optionally after a number and a dash, as "2-1234", gives 1234.
        Dim inDesigner As New Regex("\.Tag\s*=\s*""(?:\d+-)?(\d{4})""")
        Dim menuText As New Regex("Me\.\w+\.Text\s*=\s*""(\d{4})""")
        ' Only files directly in src are read, not its subfolders.
        For Each f As String In Directory.GetFiles(SourceFolder(), "*.vb")
            Dim text As String = File.ReadAllText(f)
            For Each m As Match In inCode.Matches(text)
                ' The SortedSet drops duplicates, so an id used in many files is checked once.
                ids.Add(CInt(If(m.Groups(1).Success, m.Groups(1).Value, m.Groups(2).Value)))
            Next
            For Each m As Match In inDesigner.Matches(text)
                ids.Add(CInt(m.Groups(1).Value))
            Next
            For Each m As Match In menuText.Matches(text)
                ids.Add(CInt(m.Groups(1).Value))
            Next
        Next
        Return ids
    End Function

    <Theory>
    <InlineData("resources_ita.ini")>
    <InlineData("resources_fra.ini")>
    <InlineData("resources_eng.ini")>
    Public Sub EveryStringIdIsInTheStringsFile(ByVal fileName As String)
        Dim ini As New ProgrammerSicurezza.FileIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, fileName))
        ini.Load()
        Dim strings As ProgrammerSicurezza.Gruppo = ini.GetGroupByName("[strings]")
        Dim ids As SortedSet(Of Integer) = UsedIds()
        ' Guards against the patterns matching nothing, which would let the emptiness check below
        ' pass with no ids tested.
        Assert.True(ids.Count > 800, "too few ids found: " & ids.Count)
        Dim missing As New List(Of Integer)
        For Each id As Integer In ids
            ' A null or empty value counts as missing, whichever the lookup returns.
            If String.IsNullOrEmpty(strings.GetValueByKey("str" & id)) Then missing.Add(id)
        Next
        Assert.Empty(missing)
    End Sub

End Class
