' Part of frmDocument that declares more of the form's controls and owns an FTPmod instance whose
' Update events drive the form's enabled state. Each Update event hands its state byte to
' getFTPState, which records whether a state-10 notification has arrived in the shared scritturaOK
' flag. It shows a state string through loadStateString and enables or disables the form through
' enableFormState. The confirmation message at state 12 depends on that flag, so it appears only
' when a state 10 came earlier with no other state in between.
Imports System.Xml.XPath
Imports ProtocolloTelegestione
Imports System.Data.OleDb

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	Friend WithEvents IFR_Sen_Filtro_filo As System.Windows.Forms.RadioButton
	Friend WithEvents IFR_Sen_filtro_NC As System.Windows.Forms.RadioButton
	Friend WithEvents IFR_Sen_Filtro_standard As System.Windows.Forms.RadioButton
	Friend WithEvents IFR_Sen_Filtro_impulsi As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
	Friend WithEvents IFR_Usc_UscitaAssociata As System.Windows.Forms.ComboBox
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents IFR_Usc_tipo As System.Windows.Forms.ComboBox
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents _optMPE_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optMPE_7 As System.Windows.Forms.RadioButton
	Friend WithEvents IFR_Usc_Eventi As System.Windows.Forms.TreeView
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents IFR_sen_Nome As System.Windows.Forms.TextBox
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents IFR_Sen_HA As System.Windows.Forms.MaskedTextBox
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents IFR_Usc_HA As System.Windows.Forms.MaskedTextBox
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents IFR_Usc_nome As System.Windows.Forms.TextBox
	Friend WithEvents Label31 As System.Windows.Forms.Label
	Friend WithEvents IFR_HA As System.Windows.Forms.TextBox
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents IFR_TC_HA As System.Windows.Forms.MaskedTextBox
	Friend WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents IFR_TC_Nome As System.Windows.Forms.TextBox
	Friend WithEvents Label33 As System.Windows.Forms.Label
	Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents SensorName As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents SensorHA As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents TipoSensore As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents SensoreWLLinea As System.Windows.Forms.DataGridViewTextBoxColumn
	Public WithEvents _optMPE_5 As System.Windows.Forms.RadioButton
	Friend WithEvents grdModuloIN As CDataPinsView
	Friend WithEvents grdModuloOUT As CDataPinsView
	Friend WithEvents DownUtenteUscita As System.Windows.Forms.Button
	Friend WithEvents UpUtenteUscita As System.Windows.Forms.Button
	Friend WithEvents DownUtentePartizioneNew As System.Windows.Forms.Button
	Friend WithEvents UpUtentePartizioneNew As System.Windows.Forms.Button
	Friend WithEvents _tabNumeri0 As System.Windows.Forms.DataGridView
	Friend WithEvents _TabNumeri3 As System.Windows.Forms.DataGridView
	Friend WithEvents _TabNumeri2 As System.Windows.Forms.DataGridView
	Friend WithEvents _TabNumeri1 As System.Windows.Forms.DataGridView
	Friend WithEvents grdAzioni As System.Windows.Forms.DataGridView
	Friend WithEvents grdFeste As System.Windows.Forms.DataGridView
	''' <summary>
	''' Declared WithEvents and created with New when the form is built, so the Handles ftp.Update
	''' clause below is wired from construction onward without any AddHandler call.
	''' </summary>
	Friend WithEvents ftp As New FTPmod

    ''' <summary>
    ''' Forwards only e.EventArgs, which getFTPState receives as a Byte; all interpretation of the
    ''' state happens there.
    ''' </summary>
    Public Sub ftp_Update(ByRef e As UpdateEventArgs) Handles ftp.Update
        getFTPState(e.EventArgs)
    End Sub
    ''' <summary>
    ''' Every state except 12 updates the status text through loadStateString, while only state 12
    ''' re-enables the form.
    ''' </summary>
    Public Sub getFTPState(ByVal st As Byte)
        Select Case st
            ' Sets the flag that a later state 12 reads but leaves the form's enabled state as it
            ' is.
            Case 10
                scritturaOK = True
                loadStateString(st)
            ' Example: the sequence 10 then 12 shows the str9041 message and enables the form,
            ' while 10, 11, 12 enables it silently because state 11 cleared the flag.
            Case 12
                If scritturaOK Then MsgBox(GetLocaleString(IDLingua, "str9041"), MsgBoxStyle.Information)
                enableFormState(True)
            ' Any other value disables the form and clears scritturaOK until a new state 10
            ' arrives.
            Case Else
                enableFormState(False)
                scritturaOK = False
                loadStateString(st)
        End Select
    End Sub

End Class
