Imports System.Diagnostics
Imports Xunit

''' <summary>
''' The program started as the README starts it, with options on its command line, in a home of
''' its own (so its settings, operators and driver folder are new), and no panel to answer.
''' </summary>
Public Class CommandLineTests

    <Fact>
    Public Sub AnAutomaticConnectionThatFailsEndsTheProgramWithCode129()
        Dim home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(home)
        Try
            Dim start As New ProcessStartInfo("mono", "ProgrammerSicurezza.exe -uINST -OPC") With {
                .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory,
                .UseShellExecute = False}
            start.EnvironmentVariables("HOME") = home
            start.EnvironmentVariables.Remove("XDG_DATA_HOME")
            start.EnvironmentVariables.Remove("XDG_CONFIG_HOME")
            start.EnvironmentVariables("MONO_IOMAP") = "all"
            Using program As Process = Process.Start(start)
                If Not program.WaitForExit(60000) Then
                    program.Kill()
                    Assert.True(False, "still running after a minute")
                End If
                ' -OPC connects at start; frmMain's connect handler ends with 129 when it fails.
                Assert.Equal(129, program.ExitCode)
            End Using
        Finally
            Directory.Delete(home, True)
        End Try
    End Sub

End Class
