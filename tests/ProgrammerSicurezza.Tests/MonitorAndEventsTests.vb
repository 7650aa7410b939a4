Imports System.Windows.Forms
Imports ProgrammerSicurezza
Imports Xunit

''' <summary>
''' The modem options as a user reaches them from the main window's connection bar (cmdOption).
''' The event log, monitor and remote keypad jobs have no test yet: see the report of the monitor branch.
''' </summary>
<Collection("Program")>
Public Class MonitorAndEventsTests

    Private Const PanelCode As String = "123456"
    Private ReadOnly Main As frmMain
    ''' <summary>The texts of the message boxes closed while a step ran.</summary>
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>Answers a dialog of the step (besides frmLogin, frmType and message boxes); True when it did.</summary>
    Private OtherDialog As Func(Of Form, Boolean) = Function(f) False

    Public Sub New(ByVal fixture As MainWindowFixture)
        Main = fixture.Main
        modCE64.LclSelectObj.ObjectKey = String.Empty
        modCE64.LclSelectObj.ObjectId = String.Empty
    End Sub

    ''' <summary>Runs the step while a timer answers its dialogs: frmLogin the code and OK, frmType OK, a message box noted and closed.</summary>
    Private Sub WithDialogs(ByVal stepToRun As Action)
        Dim t As New Timer()
        t.Interval = 50
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not f.Visible OrElse OtherDialog(f) Then Continue For
                    If TypeOf f Is frmLogin Then
                        CType(f, frmLogin).txtLogin.Text = PanelCode
                        CType(f, frmLogin).ssCmdNumeri(12).PerformClick()
                    ElseIf TypeOf f Is frmType Then
                        CType(f, frmType)._ComOk_0.PerformClick()
                    ElseIf f.GetType().Name.Contains("MessageBox") Then
                        Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        Messages.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                        f.Close()
                    End If
                Next
            End Sub
        t.Start()
        Try
            stepToRun()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ModemOptionsAreSavedAndReadAgainByANewMainWindow()
        Dim param As String = modCE64.NEW_DRV_PATH & "Param.dat"
        Dim before As Byte() = If(File.Exists(param), File.ReadAllBytes(param), Nothing)
        OtherDialog = Function(f)
                          If Not TypeOf f Is frmModemOption Then Return False
                          Dim m As frmModemOption = CType(f, frmModemOption)
                          m.txtModem(0).Text = "ATZ&F1"
                          m.txtModem(2).Text = "0123456789"
                          m.txtModem(5).Text = "45"
                          m.cmdOK.PerformClick()
                          Return True
                      End Function
        Try
            WithDialogs(Sub() Main.cmdOption.PerformClick())
            Assert.Equal("ATZ&F1", Main.StringaInitA)
            ' A restart: a new main window with its own driver reads Param.dat as its Load does
            ' (the rest of Load would open a second plant in this shared process).
            Using again As New frmMain()
                again.LclCE64DRv = New CE64TDriver.CE64TDrv()
                again.LeggiParametriCom()
                Assert.Equal("ATZ&F1", again.StringaInitA)
                Assert.Equal("0123456789", again.StringaNumeroTel)
                Assert.Equal(45S, CShort(again.MaxTimeCallback))
            End Using
        Finally
            If before IsNot Nothing Then File.WriteAllBytes(param, before)
        End Try
    End Sub
End Class
