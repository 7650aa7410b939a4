Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' The plant's INI export writes dates and numbers through the VB6 compatibility stand-in's
''' Format: the time program's clock as "DD/MM/YY hh:mm:ss" (24-hour, mm minutes after hh) and an
''' action's number as "00".
''' </summary>
<Collection("Program")>
Public Class ExportFormatTests

    <Fact>
    Public Sub TheTimeProgramAndAnActionWriteTheirDateAndNumberInTheVB6Styles()
        ' A plant as File, New builds it (frmMain.CaricaImpianto), outside the document window.
        Dim plant As New CCentrale With {.Numero = 99, .Nuovo = True, .ModelloCentrale = 3}
        modCE64.AggiornaModello(3, "")
        plant.CreaStruttura()
        plant.ProgrammatoreOrario.DataOraSolare = New Date(2026, 10, 5, 15, 7, 9)
        Dim action As CAzione = CType(plant.Azioni(7), CAzione)

        Dim file As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".ini")
        Try
            plant.ProgrammatoreOrario.Esporta(file)
            action.Esporta(file)
            Dim lines() As String = IO.File.ReadAllLines(file)
            Assert.Contains(modMain.GetLocaleString(0, "str1348") & ":=05/10/26 15:07:09", lines)
            Assert.Contains(modMain.GetLocaleString(0, "str1067") & "=07", lines)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub AnInputModuleImportsTheTerminalCountItsExportWrote()
        ' Two plants as File, New builds them; the first's input module 1 exported, the second's imported.
        Dim plants(1) As CCentrale
        For i As Integer = 0 To 1
            plants(i) = New CCentrale With {.Numero = 97 + i, .Nuovo = True, .ModelloCentrale = 3}
            modCE64.AggiornaModello(3, "")
            plants(i).CreaStruttura()
        Next
        Dim exported As CModuloInOut = CType(plants(0).ModuliInput(2), CModuloInOut)
        Dim imported As CModuloInOut = CType(plants(1).ModuliInput(2), CModuloInOut)
        exported.NMorsetti = 4

        Dim file As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".ini")
        Try
            exported.Esporta(file)
            imported.Importa(file)
            Assert.Equal(CShort(4), imported.NMorsetti)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

End Class
