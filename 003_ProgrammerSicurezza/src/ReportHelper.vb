' Maps each report kind to a Crystal Reports file under the REPORTS folder beside the executable,
' and to a key suffix. It then loads and fills that report and either previews or prints it.
' ShowReport drives the sequence: it resolves both lookups, loads the document, passes it through
' LocalizeReport and UpdateLayout, and asks SetDataSource to bind data. SetDataSource either runs
' an OLE DB query over a view and binds the resulting DataTable or, for two report kinds, points
' the report's own tables at the database. Previews reuse a child form of the calling main form
' when one is registered under the same key.
Imports System.IO
Imports UserCE64
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb

Partial Class ReportHelper
#Region "Ottieni i percorsi dei file di report"
    ''' <summary>
    ''' Every member has an entry in both ReportFilenames and ReportKeySuffix and a case in
    ''' SetDataSource; a new member needs all three, or the dictionary lookups in ShowReport throw
    ''' KeyNotFoundException.
    ''' </summary>
    Public Enum ReportType
        AzioniAreaUtente
        CentraleAreaAzioni
        CentraleAreaLed
        CentraleAreaRubrica
        CentraleAreaUscite
        CentraleAreaUtente
        CentraleAreaUtenti
        CentraleAreaUtentiUser
        CentraleAree
        CentraleAreeCanali
        CentraleAreeComuni
        CentraleAreePartizioni
        CentraleDialler
        CentraleDiallers
        CentraleRubricaUtente
        InseritoriPresenti
        ModuliAudio
        ModuliUscitePresenti
        ModuloLineePresenti
        ProgOrario
        TastierePresenti
        UsciteEventi
        ModuloLan
        ModuliAusiliari
        WLInterno
    End Enum
#End Region

#Region "Associazione Reporttype -> FullPathName of report"
    'Dictionary<reportType, FullPathName>
    Private Shared _reportFilenames As Dictionary(Of ReportType, String)
    ''' <summary>
    ''' Built on first access and cached in the shared field, so the paths stay fixed to the startup
    ''' folder for the rest of the run.
    ''' </summary>
    Private Shared ReadOnly Property ReportFilenames() As Dictionary(Of ReportType, String)
        Get
            If _reportFilenames Is Nothing Then
                _reportFilenames = New Dictionary(Of ReportType, String)
                ' Example: ProgOrario resolves to the startup folder, then REPORTS, then
                ' crptProgOrario.rpt, joined by Path.Combine.
                Dim workDiretory As String = Path.Combine(Application.StartupPath, "REPORTS")
                With _reportFilenames
                    .Add(ReportType.AzioniAreaUtente, Path.Combine(workDiretory, "crptAzioniAreaUtente.rpt"))
                    .Add(ReportType.CentraleAreaAzioni, Path.Combine(workDiretory, "crptCentraleAreaAzioni.rpt"))
                    .Add(ReportType.CentraleAreaLed, Path.Combine(workDiretory, "crptCentraleAreaLed.rpt"))
                    .Add(ReportType.CentraleAreaRubrica, Path.Combine(workDiretory, "crptCentraleAreaRubrica.rpt"))
                    .Add(ReportType.CentraleAreaUscite, Path.Combine(workDiretory, "crptCentraleAreaUscite.rpt"))
                    .Add(ReportType.CentraleAreaUtente, Path.Combine(workDiretory, "crptCentraleAreaUtente.rpt"))
                    .Add(ReportType.CentraleAreaUtenti, Path.Combine(workDiretory, "crptCentraleAreaUtenti.rpt"))
                    .Add(ReportType.CentraleAreaUtentiUser, Path.Combine(workDiretory, "crptCentraleAreaUtentiUser.rpt"))
                    .Add(ReportType.CentraleAree, Path.Combine(workDiretory, "crptCentraleAree.rpt"))
                    .Add(ReportType.CentraleAreeCanali, Path.Combine(workDiretory, "crptCentraleAreeCanali.rpt"))
                    .Add(ReportType.CentraleAreeComuni, Path.Combine(workDiretory, "crptCentraleAreeComuni.rpt"))
                    .Add(ReportType.CentraleAreePartizioni, Path.Combine(workDiretory, "crptCentraleAreePartizioni.rpt"))
                    .Add(ReportType.CentraleDialler, Path.Combine(workDiretory, "crptCentraleDialler.rpt"))
                    .Add(ReportType.CentraleDiallers, Path.Combine(workDiretory, "crptCentraleDiallers.rpt"))
                    .Add(ReportType.CentraleRubricaUtente, Path.Combine(workDiretory, "crptCentraleRubricaUtente.rpt"))
                    .Add(ReportType.InseritoriPresenti, Path.Combine(workDiretory, "crptInseritoriPresenti.rpt"))
                    .Add(ReportType.ModuliAudio, Path.Combine(workDiretory, "crptModuliAudio.rpt"))
                    .Add(ReportType.ModuliUscitePresenti, Path.Combine(workDiretory, "crptModuliUscitePresenti.rpt"))
                    .Add(ReportType.ModuloLineePresenti, Path.Combine(workDiretory, "crptModuloLineePresenti.rpt"))
                    .Add(ReportType.ProgOrario, Path.Combine(workDiretory, "crptProgOrario.rpt"))
                    .Add(ReportType.TastierePresenti, Path.Combine(workDiretory, "crptTastierePresenti.rpt"))
                    ' The ModuloLan file name does not follow the crpt-plus-member-name pattern of
                    ' the other entries.
                    .Add(ReportType.ModuloLan, Path.Combine(workDiretory, "crptCentraleAreeMODLAN.rpt"))
                    .Add(ReportType.ModuliAusiliari, Path.Combine(workDiretory, "crptModuliAusiliari.rpt"))
                    .Add(ReportType.WLInterno, Path.Combine(workDiretory, "crptWLInterno.rpt"))
                    .Add(ReportType.UsciteEventi, Path.Combine(workDiretory, "crptUsciteEventi.rpt"))
                End With
            End If
            Return _reportFilenames
        End Get
    End Property
#End Region

#Region "Associazione Reporttype -> KeySuffix dei form contenenti i rispettivi report"
    Private Shared _reportKeySuffix As Dictionary(Of ReportType, String)
    ''' <summary>
    ''' Suffixes are not unique. CentraleAreaUtente and CentraleAreaUtenti share AX, CentraleDialler
    ''' and CentraleDiallers share D, and CentraleAreaLed and UsciteEventi share U. Each pair
    ''' therefore builds the same form key in ShowReport, and a preview of one replaces the other in
    ''' the same window.
    ''' </summary>
    Public Shared ReadOnly Property ReportKeySuffix() As Dictionary(Of ReportType, String)
        Get
            If _reportKeySuffix Is Nothing Then
                _reportKeySuffix = New Dictionary(Of ReportType, String)
                With _reportKeySuffix
                    .Add(ReportType.AzioniAreaUtente, "ZX")
                    .Add(ReportType.CentraleAreaAzioni, "AZ")
                    .Add(ReportType.CentraleAreaLed, "U")
                    .Add(ReportType.CentraleAreaRubrica, "AR")
                    .Add(ReportType.CentraleAreaUscite, "AU")
                    .Add(ReportType.CentraleAreaUtente, "AX")
                    .Add(ReportType.CentraleAreaUtenti, "AX")
                    .Add(ReportType.CentraleAreaUtentiUser, "XX")
                    .Add(ReportType.CentraleAree, "A")
                    .Add(ReportType.CentraleAreeCanali, "AN")
                    .Add(ReportType.CentraleAreeComuni, "AY")
                    .Add(ReportType.CentraleAreePartizioni, "AP")
                    .Add(ReportType.CentraleDialler, "D")
                    .Add(ReportType.CentraleDiallers, "D")
                    .Add(ReportType.CentraleRubricaUtente, "RX")
                    .Add(ReportType.InseritoriPresenti, "C")
                    .Add(ReportType.ModuliAudio, "H")
                    .Add(ReportType.ModuliUscitePresenti, "O")
                    .Add(ReportType.ModuloLineePresenti, "I")
                    .Add(ReportType.ProgOrario, "G")
                    .Add(ReportType.TastierePresenti, "T")
                    .Add(ReportType.UsciteEventi, "U")
                    .Add(ReportType.ModuloLan, "l")
                    .Add(ReportType.ModuliAusiliari, "W")
                    .Add(ReportType.WLInterno, "Yw")
                End With
            End If
            Return _reportKeySuffix
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Shared, so it holds the caller from the latest ShowReport call that got past the file check,
    ''' and each such call overwrites it.
    ''' </summary>
    Private Shared CallerForm As frmMain

#Region "Visualizza Report"
    ''' <summary>
    ''' With preview True the report opens in a report window; with False it is sent to the printer
    ''' and released. paramValue goes to SetDataSource, which substitutes -1 when it has no value.
    ''' </summary>
    Public Shared Sub ShowReport(ByVal currentReportType As ReportType, ByVal pCallerForm As frmMain, ByVal preview As Boolean, Optional ByVal paramValue As Integer? = Nothing)
        Dim reporthFullFilename As String = ReportFilenames.Item(currentReportType)
        ' The key joins "C", the number of CentraleCorrente passed through String.Format, and the
        ' report's suffix; it identifies the preview form in RptChildren.
        Dim currentKey As String = "C" & String.Format(CStr(CentraleCorrente.Numero), "00") & ReportKeySuffix.Item(currentReportType)
        ' A missing report file ends the call silently, before any document is created or
        ' CallerForm is changed.
        If Not File.Exists(reporthFullFilename) Then
            Exit Sub
        End If
        CallerForm = pCallerForm
        Dim reportDocument As New ReportDocument
        Dim formTitle As String = String.Empty

        reportDocument.Load(reporthFullFilename)
        ' Localization and layout run on the freshly loaded document before any data is bound.
        LocalizeReport(reportDocument, currentReportType, formTitle)
        UpdateLayout(reportDocument, currentReportType)
        If SetDataSource(reportDocument, currentReportType, paramValue) Then
            If preview Then
                Dim currentForm As ReportForm
                Dim oldDocument As ReportDocument = Nothing
                ' An existing form under the same key gets the new document and title instead of a
                ' second window being opened.
                If CallerForm.RptChildren.ContainsKey(currentKey) Then
                    currentForm = TryCast(pCallerForm.RptChildren.Item(currentKey), ReportForm)
                    oldDocument = currentForm.ReportDocument
                    currentForm.ReportDocument = reportDocument
                    currentForm.FormTitle = formTitle
                Else
                    currentForm = New ReportForm(formTitle, reportDocument, CallerForm, currentKey)
                End If
                currentForm.ShowReport(False)
                currentForm.Show()
                ' The previous document is closed and disposed only after the form has switched to
                ' the new one and been shown; the identity check keeps the new document from being
                ' disposed.
                If oldDocument IsNot Nothing AndAlso oldDocument IsNot reportDocument Then
                    oldDocument.Close()
                    oldDocument.Dispose()
                End If
            Else 'preview false
                ' The Finally releases the document even when printing throws.
                Try
                    reportDocument.PrintToPrinter(1, False, 0, 0)
                Finally
                    reportDocument.Close()
                    reportDocument.Dispose()
                End Try
            End If
        Else
            ' A failed data binding releases the document without showing or printing anything.
            reportDocument.Close()
            reportDocument.Dispose()
        End If
    End Sub
#End Region

#Region "Crea e collega al report la query richiesta"
    ''' <summary>
    ''' Returns True when data was bound or the table logons were redirected. Returns False when the
    ''' query text is empty or DBConnection.GetDataView returns Nothing.
    ''' </summary>
    Private Shared Function SetDataSource(ByVal reportDocument As ReportDocument, ByVal currentReportType As ReportType, ByVal paramValue As Integer?) As Boolean
        Dim Ok As Boolean = False
        Dim cmd As New OleDbCommand
        Dim param As OleDbParameter
        ' A missing parameter becomes -1, which is bound to @NArea for the four report kinds that
        ' take it; for example, showing CentraleAreaUtente with no paramValue binds -1.
        Dim value As Integer = If(paramValue.HasValue, paramValue, -1)
        ' The command uses the shared connection from DBConnection; each case only sets the text
        ' and, where needed, the parameter.
        cmd.Connection = DBConnection.Connection
        cmd.CommandType = CommandType.Text
        Select Case currentReportType
            Case ReportType.AzioniAreaUtente
                cmd.CommandText = "select * from Vw_CentraleAzioniUtente"
                ' OLE DB binds parameters by position rather than by the @NArea name.
                param = New OleDbParameter("@NArea", OleDbType.Integer)
                param.Value = value
                cmd.Parameters.Add(param)
            Case ReportType.CentraleAreaAzioni
                cmd.CommandText = "select * from Vw_CentraleAreeAzioni"
            Case ReportType.CentraleAreaLed
                cmd.CommandText = "select * from Vw_CentraleAreeLed"
            Case ReportType.CentraleAreaRubrica
                cmd.CommandText = "select * from Vw_CentraleAreaRubrica"
            Case ReportType.CentraleAreaUscite
                cmd.CommandText = "select * from Vw_CentraleAreeUscite"
            Case ReportType.CentraleAreaUtente
                cmd.CommandText = "select * from Vw_CentraleAreaUtente"
                param = New OleDbParameter("@NArea", OleDbType.Integer)
                param.Value = value
                cmd.Parameters.Add(param)
            Case ReportType.CentraleAreaUtenti
                cmd.CommandText = "select * from Vw_CentraleAreaUtenti"
            Case ReportType.CentraleAreaUtentiUser
                cmd.CommandText = "select * from Vw_CentraleAreaUtentiUser"
                param = New OleDbParameter("@NArea", OleDbType.Integer)
                param.Value = value
                cmd.Parameters.Add(param)
            Case ReportType.CentraleAree
                cmd.CommandText = "select * from Vw_CentraleAree"
            Case ReportType.CentraleAreeCanali
                cmd.CommandText = "select * from Vw_CentraleAreeCanali"
            Case ReportType.CentraleAreeComuni
                cmd.CommandText = "select * from Vw_CentraleAreeComuni"
            Case ReportType.CentraleAreePartizioni
                cmd.CommandText = "select * from Vw_CentraleAreePartizioni"
            Case ReportType.CentraleDialler
                cmd.CommandText = "select * from Vw_CentraleDialler"
            Case reportType.CentraleDiallers
                cmd.CommandText = "select * from Vw_CentraleDiallers"
            Case ReportType.CentraleRubricaUtente
                cmd.CommandText = "select * from Vw_CentraleRubricaUtente"
                param = New OleDbParameter("@NArea", OleDbType.Integer)
                param.Value = value
                cmd.Parameters.Add(param)
            Case ReportType.InseritoriPresenti
                cmd.CommandText = "select * from Vw_CentraleInseritori"
            Case ReportType.ModuliAudio
                cmd.CommandText = "select * from Vw_CentraleModAudio"
            Case ReportType.ModuliUscitePresenti
                cmd.CommandText = "select * from Vw_CentraleModOut"
            Case ReportType.ModuloLineePresenti
                cmd.CommandText = "select * from Vw_CentraleModIn"
            Case ReportType.ProgOrario
                cmd.CommandText = "select * from Vw_CentraleProgOr"
            Case ReportType.TastierePresenti
                cmd.CommandText = "select * from Vw_CentraleTastiere"
            Case ReportType.UsciteEventi
                cmd.CommandText = "select * from Vw_CentraleUscite"
            Case ReportType.ModuloLan
                cmd.CommandText = "select * from Vw_CentraleAreeModuloLan"
            ' These two kinds get no DataTable: the report keeps its own tables and only their
            ' logon details are replaced, in the main report and every subreport, before True is
            ' returned straight away.
            Case ReportType.ModuliAusiliari, ReportType.WLInterno
                'causa cambiamento vista web lan interno
                Dim tableLogonInfos As New TableLogOnInfos
                Dim tableLogonInfo As TableLogOnInfo = New TableLogOnInfo()
                Dim connectionInfo As ConnectionInfo = New ConnectionInfo()

                ' The database name from DBConnection is set as the server name, with DatabaseName
                ' left empty.
                connectionInfo.ServerName = DBConnection.DBName
                connectionInfo.DatabaseName = String.Empty
                connectionInfo.UserID = "Admin"
                connectionInfo.Password = DBConnection.Password

                For Each table As Table In reportDocument.Database.Tables
                    ' Each table's current LogOnInfo is taken so only its ConnectionInfo changes,
                    ' and ApplyLogOnInfo writes the changed info back to the table.
                    tableLogonInfo = table.LogOnInfo
                    tableLogonInfo.ConnectionInfo = connectionInfo
                    table.ApplyLogOnInfo(tableLogonInfo)
                Next

                ' Subreports keep their own table lists, so they are updated separately with the
                ' same connection info.
                For Each subReport As ReportDocument In reportDocument.Subreports
                    For Each table As Table In subReport.Database.Tables
                        tableLogonInfo = table.LogOnInfo
                        tableLogonInfo.ConnectionInfo = connectionInfo
                        table.ApplyLogOnInfo(tableLogonInfo)
                    Next
                Next
                Return True
        End Select
        ' Empty text is reached only for a value outside ReportType, since every member either
        ' sets text or returns earlier.
        If Not String.IsNullOrEmpty(cmd.CommandText) Then
            Dim dt As DataTable = DBConnection.GetDataView(cmd)
            If dt IsNot Nothing Then
                ' The DataTable from the query becomes the report's data source, and only then is
                ' the result marked successful.
                reportDocument.SetDataSource(dt)
                Ok = True
            End If
        End If
        Return Ok
    End Function

#End Region

End Class
