' Wraps one SELECT statement as an editable in-memory table. The constructor builds an adapter on
' the shared DBConnection and fills the table once, and a command builder supplies the insert,
' update and delete commands. Callers edit Table rows, or mark them all deleted with ClearAllData,
' then call UpdateData; nothing reaches the database before that.
Option Strict On
Option Explicit On 

Imports System.Data.oledb
Imports System.Windows.Forms
Imports System.Text.RegularExpressions


Public Class DbRecordset

    Private m_SqlSelect As String
    Private m_Adapter As OleDbDataAdapter
    Private m_Table As DataTable

    Public ReadOnly Property Adapter() As OleDbDataAdapter
        Get
            Return Me.m_Adapter
        End Get
    End Property

    Public ReadOnly Property Table() As DataTable
        Get
            Return Me.m_Table
        End Get
    End Property

    'Esegue l'Update sul DB
    Public Sub UpdateData()
        If m_Adapter Is Nothing Then Exit Sub
        If m_Table Is Nothing Then Exit Sub
        Try
            'ritorna un datatable con le modifiche effettuate sull'oggetto
            Dim ds As DataTable = m_Table.GetChanges
            ' GetChanges returns Nothing when no row was added, edited or deleted, so then no
            ' database round trip happens. AcceptChanges is applied to m_Table because Update
            ' resets only the copy ds; without it the same changes would be sent again on the next
            ' call.
            If Not ds Is Nothing Then
                m_Adapter.Update(ds)
                m_Table.AcceptChanges()
            End If
        Catch ex As Exception
            ' Pending edits are undone and the table is refilled from the database, so after a
            ' failed write it matches the stored data again.
            m_Table.RejectChanges()
            MessageBox.Show(ex.ToString)
            m_Adapter.Fill(m_Table)
        End Try
    End Sub

    'cancella la tabella associata
    Public Sub ClearAllData()
        Dim row As DataRow
        ' Select with no filter returns an array of the current rows, so deleting inside the loop
        ' does not change what is being iterated. Rows are only marked for deletion until
        ' UpdateData runs.
        For Each row In m_Table.Select
            row.Delete()
        Next
    End Sub

    Public Sub New(ByVal sql As String)
        Me.SqlSelect = sql
    End Sub

    Private Property SqlSelect() As String
        Get
            Return m_SqlSelect
        End Get
        Set(ByVal Value As String)
            m_SqlSelect = Value
            ' The adapter is built and the table filled only on the first assignment; a later
            ' assignment just stores the text.
            If m_Adapter Is Nothing Then
                BuildAdapter()
                If Not m_Adapter Is Nothing Then FillTable()
            End If
        End Set
    End Property

    Private Sub BuildAdapter()
        m_Adapter = DBConnection.GetDataAdapter(m_SqlSelect)
        SetFixedCommands(m_Adapter)
    End Sub

    Private Sub SetFixedCommands(ByRef adapter As OleDbDataAdapter)
        ' A second adapter with the same query gives the command builder a source to generate
        ' from; only its three commands are copied onto the adapter passed in.
        Dim dataAdapter As OleDbDataAdapter = DBConnection.GetDataAdapter(m_SqlSelect)
        Dim commandBuilder As New OleDbCommandBuilder(dataAdapter)

        dataAdapter.UpdateCommand = commandBuilder.GetUpdateCommand
        dataAdapter.DeleteCommand = commandBuilder.GetDeleteCommand
        dataAdapter.InsertCommand = commandBuilder.GetInsertCommand

        'fix bug sulla sql di select che presenta [..] per i campi con spazi
        If (adapter.SelectCommand.CommandText.Contains("[")) Then
            Dim campoConSpazi As String
            ' Each bracketed name is matched in turn. For example, "Select * from
            ' [Moduli Ingressi]" gives "[Moduli Ingressi]", and every plain "Moduli Ingressi" in
            ' the three commands gets bracketed.
            Dim regex As Regex = New Regex("\[[^\]]*\]")
            Dim match As Match = regex.Match(dataAdapter.SelectCommand.CommandText)
            While (match.Success)

                campoConSpazi = match.Value
                ' Strips the brackets: "[Moduli Ingressi]" has length 17, so Substring(1, 15)
                ' gives "Moduli Ingressi".
                Dim campoSenzaSpaziEParentesi As String = campoConSpazi.Substring(1, campoConSpazi.Length - 2)

                dataAdapter.UpdateCommand.CommandText = dataAdapter.UpdateCommand.CommandText.Replace(campoSenzaSpaziEParentesi, campoConSpazi)
                dataAdapter.DeleteCommand.CommandText = dataAdapter.DeleteCommand.CommandText.Replace(campoSenzaSpaziEParentesi, campoConSpazi)
                dataAdapter.InsertCommand.CommandText = dataAdapter.InsertCommand.CommandText.Replace(campoSenzaSpaziEParentesi, campoConSpazi)

                match = match.NextMatch()
            End While
        End If

        'This adapter should always use the stored insert command.
        adapter.InsertCommand = dataAdapter.InsertCommand
        'This can use the stored update command.
        adapter.UpdateCommand = dataAdapter.UpdateCommand
        'This can use the stored delete command.  
        adapter.DeleteCommand = dataAdapter.DeleteCommand

    End Sub

    Private Sub FillTable()
        ' A new empty table is assigned first, so Table is not Nothing after this runs, even with
        ' no connection or when the fill fails.
        m_Table = New DataTable

        If DBConnection.Connection Is Nothing Then Exit Sub
        Dim cs As ConnectionState = DBConnection.Connection.State
        Try
            If Not cs.Equals(ConnectionState.Open) Then DBConnection.Connection.Open()
            m_Adapter.Fill(m_Table)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DbRecordset.FillTable <" & m_SqlSelect & ">", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            If Not cs.Equals(ConnectionState.Open) Then DBConnection.Connection.Close()
        End Try

    End Sub

End Class
