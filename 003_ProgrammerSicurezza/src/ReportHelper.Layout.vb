Imports CrystalDecisions.CrystalReports.Engine

Partial Class ReportHelper

    ''' <summary>
    ''' The window title is the name of the report's section in the report options window
    ''' (frmSetReport), in the current language: the section bits that frmMain's StampaImpianto
    ''' tests for each report give the string of that section's box.
    ''' </summary>
    Private Shared Sub LocalizeReport(ByVal reportDocument As ReportDocument, ByVal currentReportType As ReportType, ByRef formTitle As String)
        Dim stringId As Integer
        Select Case currentReportType
            Case ReportType.TastierePresenti, ReportType.CentraleAreaLed
                stringId = 1921
            Case ReportType.InseritoriPresenti
                stringId = 1922
            Case ReportType.ModuloLineePresenti
                stringId = 1923
            Case ReportType.ModuliUscitePresenti
                stringId = 1924
            Case ReportType.ModuliAudio
                stringId = 1925
            Case ReportType.CentraleAree, ReportType.WLInterno, ReportType.CentraleAreaUtente
                stringId = 1937
            Case ReportType.CentraleAreePartizioni
                stringId = 1938
            Case ReportType.CentraleAreeComuni
                stringId = 1926
            Case ReportType.UsciteEventi
                stringId = 1930
            Case ReportType.CentraleAreaUscite
                stringId = 1927
            Case ReportType.CentraleAreaUtenti, ReportType.CentraleAreaUtentiUser
                stringId = 1935
            Case ReportType.CentraleDialler, ReportType.CentraleDiallers, ReportType.ModuliAusiliari, ReportType.ModuloLan
                stringId = 1414
            Case ReportType.CentraleAreeCanali
                stringId = 1929
            Case ReportType.CentraleAreaRubrica, ReportType.CentraleRubricaUtente
                stringId = 1934
            Case ReportType.ProgOrario
                stringId = 1342
            Case ReportType.CentraleAreaAzioni, ReportType.AzioniAreaUtente
                stringId = 1928
        End Select
        formTitle = GetLocaleString(IDLingua, "str" & CStr(stringId))
    End Sub

    ''' <summary>
    ''' The report is printed on the printer chosen in the main window's print dialog (File, Print
    ''' setup, or the dialog that File, Print shows first).
    ''' </summary>
    Private Shared Sub UpdateLayout(ByVal reportDocument As ReportDocument, ByVal currentReportType As ReportType)
        reportDocument.PrintOptions.PrinterName = CallerForm.dlgCommonDialogPrint.PrinterSettings.PrinterName
    End Sub

End Class
