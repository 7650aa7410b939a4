' Runs a login dialog. The operator code is typed on an on-screen digit pad or the keyboard, and
' the user type and interface type are picked from two combos whose leading digit is the value
' stored. Load captures the current session values from fMainForm and the operator level, builds
' the interface list for that level and prefills the code. OK (button 12 or Enter) writes the
' code, user type and interface type to fMainForm and raises flags that FormClosing reads; other
' closes either abort or write back the captured values. Riconnessione must be set before Load,
' which disables the digit pad from it.
Option Strict Off
Option Explicit On

Imports UserCE64T
Friend Class frmLogin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by an OK path; when it is True, FormClosing skips writing back the session values
    ''' captured at load.
    ''' </summary>
    Dim CloseWithValidCodes As Boolean = False
    Dim I As Short
    ''' <summary>
    ''' True only between an OK path and its Close call, and FormClosing resets it; a user close
    ''' while it is False is treated as an abort.
    ''' </summary>
    Dim closeByOk As Boolean = False
    ''' <summary>
    ''' Interface type read at load, shifted by one for level 3 to become a combo index;
    ''' TipoInterfacciaLetta keeps the unshifted value for restoring.
    ''' </summary>
    Dim TipoInterfaccia As Short
    Dim TipoInterfacciaLetta As Short
    ''' <summary>
    ''' Operator level with 255 mapped to 0; used as the user-type combo index, to choose the
    ''' interface list and to restore TipoUtenteSessione.
    ''' </summary>
    Dim TipoSessione As Short

    Dim CodiceSessione As String
    ''' <summary>
    ''' When True, the digit buttons and text box are disabled and OK leaves the session code and
    ''' user type unchanged, updating only the interface type.
    ''' </summary>
    Public Riconnessione As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Form_Initialize_Renamed()
    End Sub

    Private Sub cmbTipoInterfaccia_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTipoInterfaccia.SelectedIndexChanged

        ' Takes the leading digit of the item text, e.g. "2 - ..." gives "2", converted implicitly
        ' because Option Strict is Off. It also runs when Load sets SelectedIndex, so fMainForm
        ' changes before any OK; this is why FormClosing may need to restore TipoInterfacciaLetta.
        fMainForm.TipoInterfacciaSessione = Microsoft.VisualBasic.Left(cmbTipoInterfaccia.Text, 1)

    End Sub

    Private Sub cmbTipoUSer_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTipoUSer.SelectedIndexChanged

        ' The index equals the number in front of each item added by InitCombo, so the index is
        ' the user type.
        fMainForm.TipoUtenteSessione = cmbTipoUSer.SelectedIndex

    End Sub

    Private Sub Form_Initialize_Renamed()

    End Sub

    Private Sub frmLogin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        AggiornaStringhe(Me)

        InitPulsanti()
        ' Both combos must be filled before the SelectedIndex assignments below.
        InitCombo()

        CodiceSessione = fMainForm.CodiceUtenteSessione
        TipoSessione = OperatoreCorrente.Livello
        ' Level 255 is treated as type 0; any other value is used directly as the combo index.
        TipoSessione = IIf(TipoSessione = 255, 0, TipoSessione)
        cmbTipoUSer.SelectedIndex = TipoSessione


        TipoInterfaccia = fMainForm.TipoInterfacciaSessione
        TipoInterfacciaLetta = TipoInterfaccia

        CloseWithValidCodes = False

        cmbTipoInterfaccia.Items.Clear()
        Select Case TipoSessione
            Case 0
                ' With no child forms open, level 0 may choose between interfaces 0 and 1.
                If fMainForm.frmChildren.Count = 0 Then
                    cmbTipoInterfaccia.Items.Add("0 - " & GetLocaleString(IDLingua, "str" & CStr(1881)))
                    cmbTipoInterfaccia.Items.Add("1 - " & GetLocaleString(IDLingua, "str" & CStr(1832)))
                Else
                    cmbTipoInterfaccia.Items.Add("0 - " & GetLocaleString(IDLingua, "str" & CStr(1881)))
                    ' The only item, whatever session was asked before (Tastiera remota asks the keypad).
                    TipoInterfaccia = 0
                End If

            Case 1, 2
                cmbTipoInterfaccia.Items.Add("0 - " & GetLocaleString(IDLingua, "str" & CStr(1881)))
                cmbTipoInterfaccia.Items.Add("1 - " & GetLocaleString(IDLingua, "str" & CStr(1832)))
                cmbTipoInterfaccia.Items.Add("2 - " & GetLocaleString(IDLingua, "str" & CStr(1882)))

            Case 3
                cmbTipoInterfaccia.Items.Add("1 - " & GetLocaleString(IDLingua, "str" & CStr(1832)))
                cmbTipoInterfaccia.Items.Add("2 - " & GetLocaleString(IDLingua, "str" & CStr(1882)))

                ' Level 3 lists start at interface 1, so the value becomes an index: interface 2
                ' gives index 1, while 0 stays 0 and selects interface 1.
                If TipoInterfaccia Then TipoInterfaccia = TipoInterfaccia - 1

            Case 4


        End Select

        ' TipoInterfaccia is limited to the last item just added. For type 4 the list is empty, and
        ' -1 is set.
        cmbTipoInterfaccia.SelectedIndex = Math.Min(CInt(TipoInterfaccia), cmbTipoInterfaccia.Items.Count - 1)

        ' An empty saved code leaves the text box as designed.
        If CodiceSessione <> "" Then txtLogin.Text = CodiceSessione

    End Sub

    Private Sub frmLogin_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' A user close without OK clears the active-operator flag and hands Abort back to the
        ' caller of the dialog.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing And closeByOk = False Then
            CodiceOperatoreAttivo = False
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            closeByOk = False
        Else
            ' Closed for another reason without OK: write back the values read at load, undoing
            ' what the combo handlers already wrote.
            If CloseWithValidCodes = False Then
                fMainForm.CodiceUtenteSessione = CodiceSessione
                fMainForm.TipoUtenteSessione = TipoSessione
                fMainForm.TipoInterfacciaSessione = TipoInterfacciaLetta

                CodiceOperatoreAttivo = False

            End If

            eventArgs.Cancel = Cancel
            closeByOk = False
        End If

    End Sub

    Private Sub ssCmdNumeri_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ssCmdNumeri.Click
        Dim Index As Short = ssCmdNumeri.GetIndex(eventSender)
        Dim StrOut As String
        Dim SelLenght As Short, SelStart As Short

        ' An empty box gets its caret at 0, so the splicing below starts from the beginning.
        If txtLogin.Text = "" Then
            txtLogin.SelectionStart = Len(txtLogin.Text)
        End If

        Select Case Index

            Case 1 To 10

                ' The digit replaces the current selection: with "123", selection start 1 and
                ' length 1, button 7 gives "1" & "7" & "3" = "173". Button 10 inserts 0.
                ' Afterwards the caret moves to the end.
                StrOut = Microsoft.VisualBasic.Left(txtLogin.Text, txtLogin.SelectionStart)
                If Index = 10 Then
                    StrOut = StrOut & 0 & Mid(txtLogin.Text, txtLogin.SelectionStart + txtLogin.SelectionLength + 1)
                Else
                    StrOut = StrOut & Index & Mid(txtLogin.Text, txtLogin.SelectionStart + txtLogin.SelectionLength + 1)
                End If
                txtLogin.Text = StrOut
                txtLogin.SelectionStart = Len(txtLogin.Text)

            Case 11 'Cancella

                If txtLogin.Text = "" Then Exit Select

                ' With no selection, the character before the caret is removed, e.g. "173" with
                ' the caret at 3 becomes "17"; with the caret at 0 nothing is removed.
                If txtLogin.SelectionLength = 0 Then
                    If txtLogin.SelectionStart = 0 Then Exit Select
                    SelLenght = 1
                    SelStart = txtLogin.SelectionStart - 1
                Else
                    SelStart = txtLogin.SelectionStart
                    SelLenght = txtLogin.SelectionLength
                End If
                StrOut = Microsoft.VisualBasic.Left(txtLogin.Text, SelStart)
                StrOut = StrOut & Mid(txtLogin.Text, SelStart + SelLenght + 1)
                txtLogin.Text = StrOut
                txtLogin.SelectionStart = Len(txtLogin.Text)

            Case 12 'click Ok
                ' A level 1 operator whose code begins with 9 closes without setting the endpoint
                ' authentication code and without re-enabling the menus.
                If OperatoreCorrente.Livello = 1 And Microsoft.VisualBasic.Left(txtLogin.Text, 1) = "9" Then
                    If Not Riconnessione Then
                        CodiceOperatoreAttivo = True
                        fMainForm.CodiceUtenteSessione = txtLogin.Text
                        fMainForm.TipoUtenteSessione = cmbTipoUSer.SelectedIndex
                    End If

                    fMainForm.TipoInterfacciaSessione = Microsoft.VisualBasic.Left(cmbTipoInterfaccia.Text, 1)

                    CloseWithValidCodes = True
                    closeByOk = True
                    Me.Close()
                Else
                    If Not Riconnessione Then
                        CodiceOperatoreAttivo = True
                        fMainForm.CodiceUtenteSessione = txtLogin.Text
                        fMainForm.TipoUtenteSessione = cmbTipoUSer.SelectedIndex
                        ' The code goes to the endpoint only outside stand-alone mode; any
                        ' exception there is ignored, and the login still completes.
                        Try
                            If fMainForm.standAloneMode = False Then
                                fMainForm.mIpEndPoint.AuthenticationCode = txtLogin.Text
                            End If
                        Catch ex As Exception

                        End Try
                    End If

                    fMainForm.TipoInterfacciaSessione = Microsoft.VisualBasic.Left(cmbTipoInterfaccia.Text, 1)

                    CloseWithValidCodes = True
                    closeByOk = True
                    Me.Close()

                    ' These run after Close returns, by which time FormClosing has already seen
                    ' the OK flags.
                    fMainForm.AbilitaMenu()
                    fMainForm.SetAllMenu(True)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The number in front of each item equals its index, which Load and the user-type handler rely
    ''' on.
    ''' </summary>
    Sub InitCombo()


        cmbTipoUSer.Items.Add("0 - " & GetLocaleString(IDLingua, "str" & CStr(1305)))
        cmbTipoUSer.Items.Add("1 - " & GetLocaleString(IDLingua, "str" & CStr(1306)))
        cmbTipoUSer.Items.Add("2 - " & GetLocaleString(IDLingua, "str" & CStr(1307)))
        cmbTipoUSer.Items.Add("3 - " & GetLocaleString(IDLingua, "str" & CStr(1309)) & " " & GetLocaleString(IDLingua, "str" & CStr(1311)))
        cmbTipoUSer.Items.Add("4 - " & GetLocaleString(IDLingua, "str" & CStr(1309)) & " " & GetLocaleString(IDLingua, "str" & CStr(1312)))

    End Sub

    Private Sub InitPulsanti()
        For I = 1 To 10

            ssCmdNumeri.Item(I).Enabled = Not (Riconnessione)

        Next
        txtLogin.Enabled = Not (Riconnessione)
    End Sub

    Private Sub txtLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLogin.KeyDown
        If e.KeyData = Keys.Enter Then

            ' Enter repeats the OK logic.
            If OperatoreCorrente.Livello = 1 And Microsoft.VisualBasic.Left(txtLogin.Text, 1) = "9" Then
                If Not Riconnessione Then
                    CodiceOperatoreAttivo = True
                    fMainForm.CodiceUtenteSessione = txtLogin.Text
                    fMainForm.TipoUtenteSessione = cmbTipoUSer.SelectedIndex
                End If

                fMainForm.TipoInterfacciaSessione = Microsoft.VisualBasic.Left(cmbTipoInterfaccia.Text, 1)

                CloseWithValidCodes = True
                closeByOk = True
                Me.Close()
            Else
                If Not Riconnessione Then
                    CodiceOperatoreAttivo = True
                    fMainForm.CodiceUtenteSessione = txtLogin.Text
                    fMainForm.TipoUtenteSessione = cmbTipoUSer.SelectedIndex
                    Try
                        If fMainForm.standAloneMode = False Then
                            fMainForm.mIpEndPoint.AuthenticationCode = txtLogin.Text
                        End If
                    Catch ex As Exception

                    End Try
                End If

                fMainForm.TipoInterfacciaSessione = Microsoft.VisualBasic.Left(cmbTipoInterfaccia.Text, 1)

                CloseWithValidCodes = True
                closeByOk = True

                Me.Close()
                fMainForm.AbilitaMenu()
                fMainForm.SetAllMenu(True)
            End If

        End If

        ' Escape closes with closeByOk False, then re-enables the menus whichever closing branch
        ' ran.
        If e.KeyData = Keys.Escape Then
            closeByOk = False
            Me.Close()
            fMainForm.AbilitaMenu()
            fMainForm.SetAllMenu(True)
        End If

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

    End Sub

    Private Sub txtLogin_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLogin.TextChanged

    End Sub
End Class
