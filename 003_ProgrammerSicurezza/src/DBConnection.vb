' Keeps one shared OleDb connection to a Jet database in the Database folder under the
' application's startup path. The connection is created on the first read of Connection and then
' reused by every caller. GetDataAdapter and GetDataView build queries on it, and TestConnection
' probes it. The helpers open the connection only when needed and report failures in a message box
' instead of throwing. Password and DBName are filled in only by that first read of Connection.
Option Strict On
Option Explicit On

Imports System.Data.OleDb
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.IO
Imports System.Data.Common

Friend Class DBConnection

    Private Shared _connection As OleDbConnection
    Private Shared _password As String
    Private Shared _DBName As String

    Shared Property Connection() As OleDbConnection
        Get
            ' When the file is absent the field stays Nothing, so each later read repeats the
            ' existence check; callers must test the result for Nothing.
            If _connection Is Nothing Then
                _DBName = Path.Combine(Application.StartupPath, "Database\CE64TRPT.mdb")
                _password = "YOUR_DB_PASSWORD"

                ' rev 3.5 : controllo preventivo dell'esistenza del file
                If System.IO.File.Exists(DBName) Then
                    Dim strConn As String = _
                      String.Format("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                    "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;" & _
                                    "Data Source={0}", _DBName)
                    _connection = New OleDbConnection(strConn)
                End If
            End If
            Return _connection
        End Get
        Set(ByVal Value As OleDbConnection)
            _connection = Value
        End Set
    End Property

    Shared ReadOnly Property Password() As String
        Get
            Return _password
        End Get
    End Property

    Shared ReadOnly Property DBName() As String
        Get
            Return _DBName
        End Get
    End Property

    Shared Function GetDataAdapter(ByVal sqlSelect As String) As OleDbDataAdapter
        Dim result As New OleDbDataAdapter
        ' The connection is not opened here; filling the adapter later opens and closes it if it
        ' is closed.
        result.SelectCommand = New OleDbCommand(sqlSelect, Connection)
        Return result
    End Function

    Shared Function GetDataView(ByVal command As OleDbCommand) As DataTable
        Dim result As New OleDbDataAdapter
        result.SelectCommand = command
        Dim dataTable As New DataTable
        If Not Connection Is Nothing Then
            ' The state is saved before opening so the Finally closes the connection only if this
            ' call opened it, leaving a caller's already open connection open.
            Dim cs As ConnectionState = Connection.State
            Try
                If Not cs.Equals(ConnectionState.Open) Then Connection.Open()
                result.Fill(dataTable)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "GetDataView", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                If Not cs.Equals(ConnectionState.Open) Then Connection.Close()
            End Try
            
        End If
        ' On an error, or with no connection, the table returned is empty or only partly filled.
        Return dataTable
    End Function
    
    Shared Function TestConnection() As Boolean
        Dim result As Boolean = False

        If Not Connection Is Nothing Then
            Try
                Connection.Open()
                If Connection.State = ConnectionState.Open Then result = True
                Connection.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "DB Connection error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        Return result
    End Function

End Class
