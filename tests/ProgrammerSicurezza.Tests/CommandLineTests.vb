Imports System.Diagnostics
Imports Xunit

''' <summary>
''' The program started as the README starts it, with options on its command line, in a home of
''' its own (so its settings, operators and driver folder are new), and no panel to answer but the
''' stand-in a test starts.
''' </summary>
Public Class CommandLineTests

    ''' <summary>Runs the program with the arguments in a new home; its exit code (the home is given to check).</summary>
    Private Shared Function Run(ByVal arguments As String, Optional ByVal check As Action(Of String) = Nothing) As Integer
        Dim home As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(home)
        Try
            Dim start As New ProcessStartInfo("mono", "ProgrammerSicurezza.exe " & arguments) With {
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
                If check IsNot Nothing Then check(home)
                Return program.ExitCode
            End Using
        Finally
            Directory.Delete(home, True)
        End Try
    End Function

    <Fact>
    Public Sub AnAutomaticConnectionThatFailsEndsTheProgramWithCode129()
        ' -OPC connects at start; frmMain's connect handler ends with 129 when it fails.
        Assert.Equal(129, Run("-uINST -OPC"))
    End Sub

    ''' <summary>
    ''' As a calling program starts it, for an administrator, pointed at the stand-in (-o host, -t port,
    ''' -p login port, -c panel code): -OPC connects there, the code opens the programming session, the
    ''' panel is read into the plant of that host, and -OPE ends the program (code 0) once read.
    ''' </summary>
    <Fact>
    Public Sub TheGivenPanelIsConnectedAndReadForAnAdministrator()
        Using panel As New StandInPanel("123456", "--model", "0")
            Dim plant As String = Nothing
            Assert.Equal(0, Run("-o127.0.0.1 -t" & panel.ConfigPort & " -p" & panel.AuthPort & " -c123456 -uADMIN -OPC -OPE",
                                Sub(home) plant = Directory.GetFiles(home, "Config.XML", SearchOption.AllDirectories).FirstOrDefault()))
            Assert.Contains("session programming opened", panel.ErrorLog)
            Assert.EndsWith(Path.Combine("PSPLANT_127.0.0.1", "Config.XML"), plant)
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyArgumentIsPassedOver()
        ' A calling program that leaves an option out may pass it empty: the others still count.
        Assert.Equal(129, Run("-uINST """" -OPC"))
    End Sub

End Class
