Imports System.Diagnostics
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' The stand-in panel (stubs/PanelStandIn) as a process of its own, on loopback ports the system
''' picks, with a panel code and a memory file of the test's. Dispose stops it.
''' </summary>
Public NotInheritable Class StandInPanel
    Implements IDisposable

    Private ReadOnly m_Process As Process
    Private ReadOnly m_Errors As New System.Text.StringBuilder()

    Public ReadOnly Property AuthPort As Integer
    Public ReadOnly Property ConfigPort As Integer
    Public ReadOnly Property MemoryFile As String

    ''' <summary>What the stand-in logged on standard error so far.</summary>
    Public ReadOnly Property ErrorLog As String
        Get
            SyncLock m_Errors
                Return m_Errors.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub New(ByVal code As String, ParamArray extra() As String)
        MemoryFile = Path.Combine(Path.GetTempPath(), "standin-memory-" & Guid.NewGuid().ToString("N") & ".txt")
        ' CodeBase, not Location: the test runner may run a shadow copy of this assembly.
        Dim exe As String = Path.Combine(Path.GetDirectoryName(New Uri(GetType(StandInPanel).Assembly.CodeBase).LocalPath), "PanelStandIn.exe")
        Dim args As String = """" & exe & """ --address 127.0.0.1 --auth-port 0 --code " & code & " --memory """ & MemoryFile & """"
        For Each a As String In extra
            args &= " " & a
        Next
        Dim psi As New ProcessStartInfo("mono", args)
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        m_Process = Process.Start(psi)
        AddHandler m_Process.ErrorDataReceived, Sub(s, e)
                                                    If e.Data IsNot Nothing Then
                                                        SyncLock m_Errors
                                                            m_Errors.AppendLine(e.Data)
                                                        End SyncLock
                                                    End If
                                                End Sub
        m_Process.BeginErrorReadLine()

        ' The first line on standard output tells the ports in use.
        Dim readLine As Func(Of String) = AddressOf m_Process.StandardOutput.ReadLine
        Dim pending = readLine.BeginInvoke(Nothing, Nothing)
        If Not pending.AsyncWaitHandle.WaitOne(30000) Then
            Dispose()
            Throw New TimeoutException("the stand-in did not start: " & ErrorLog)
        End If
        Dim ready As String = readLine.EndInvoke(pending)
        Dim m As Match = Regex.Match(If(ready, ""), "auth=(\d+).*config=(\d+)")
        If Not m.Success Then
            Dispose()
            Throw New InvalidOperationException("unexpected ready line '" & ready & "': " & ErrorLog)
        End If
        AuthPort = Integer.Parse(m.Groups(1).Value)
        ConfigPort = Integer.Parse(m.Groups(2).Value)
    End Sub

    ''' <summary>
    ''' Types a console command (status, open LINE, arm AREA ...) and returns the stand-in's answer
    ''' line. The rest of a status (a line each line, then the sessions) is read too: left unread, it
    ''' would answer the next commands and, once the pipe is full, stop the stand-in writing it.
    ''' </summary>
    Public Function Command(ByVal text As String) As String
        m_Process.StandardInput.WriteLine(text)
        m_Process.StandardInput.Flush()
        Dim answer As String = m_Process.StandardOutput.ReadLine()
        If text = "status" Then
            Dim rest As String
            Do
                rest = m_Process.StandardOutput.ReadLine()
            Loop Until rest Is Nothing OrElse rest.StartsWith("  sessions open:")
        End If
        Return answer
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not m_Process.HasExited Then
                m_Process.StandardInput.WriteLine("quit")
                m_Process.StandardInput.Flush()
                If Not m_Process.WaitForExit(10000) Then m_Process.Kill()
            End If
        Catch ex As Exception
        End Try
        Try
            If File.Exists(MemoryFile) Then File.Delete(MemoryFile)
        Catch ex As Exception
        End Try
    End Sub
End Class
