Option Strict Off
Option Explicit On
Imports UserCE64T
''' <summary>
''' Collects an operator name and password, checks them through the COperatore object given via
''' CurrOp, and leaves the outcome in VerOK for the caller to read after the form closes. CurrOp
''' must be set before Authenticate runs, since every check goes through LclOperatore. The radio
''' buttons only prefill the name box. The first command button calls Authenticate, and the second
''' closes with VerOK False. When Verifica reports an unknown operator and the object's Nome is one
''' of four reserved names, Authenticate stores that operator with a fixed level and counts it as
''' verified.
''' </summary>
Friend Class frmVerifica
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The wrong-password branch and the unknown-unreserved-name branch leave this unchanged, so it
    ''' keeps whatever value it had before.
    ''' </summary>
    Public VerOK As Boolean
    Private LclOperatore As COperatore

    Private Sub cmdOperatore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOperatore.Click
        ' Index 0 is the confirm button and 1 the cancel button. On confirm the form closes only
        ' when Authenticate returns True, so a failed attempt keeps it open for another try.
        Dim Index As Integer = cmdOperatore.GetIndex(eventSender)

        Select Case Index
            Case 0
                If Authenticate(UCase(txtOperatore(0).Text), txtOperatore(1).Text, True) Then
                    Me.Close()
                End If
            Case 1
                VerOK = False
                Me.Close()
        End Select
    End Sub

    Private Sub Form_Initialize_Renamed()
    End Sub

    Private Sub frmVerifica_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        AggiornaStringhe(Me)

    End Sub
    Public Function Authenticate(ByVal user As String, ByVal pssw As String, ByVal display_messages As Boolean) As Boolean
        ' Verifica sets this as the failure reason. 1 means the operator does not exist and 2
        ' means a wrong password. Any other value sets VerOK False.
        Dim ris As Byte


        With LclOperatore
            If .Verifica(UCase(user), pssw, ris) Then
                VerOK = True
            Else
                If ris = 1 Then 'Operatore non esiste
                    If UCase(.Nome) = "INST" Then
                        .Livello = COperatore.CE64TLivelli.CE64TInstallatore
                        ' The stored password is read from the password box, not from the pssw
                        ' argument.
                        .Password = txtOperatore(1).Text
                        .Opzioni = 0
                        .Salva()
                        VerOK = True
                    ElseIf UCase(.Nome) = "ADMIN" Then
                        .Livello = COperatore.CE64TLivelli.CE64TAmministratore
                        .Password = txtOperatore(1).Text
                        .Opzioni = 0
                        .Salva()
                        VerOK = True
                    ElseIf UCase(.Nome) = "MASTER" Then
                        .Livello = COperatore.CE64TLivelli.CE64TMaster
                        .Password = txtOperatore(1).Text
                        ' MASTER and USER are saved with Opzioni 1, while INST and ADMIN get 0.
                        .Opzioni = 1
                        .Salva()
                        VerOK = True
                    ElseIf UCase(.Nome) = "USER" Then
                        .Livello = COperatore.CE64TLivelli.CE64TModificabile
                        .Password = txtOperatore(1).Text
                        .Opzioni = 1
                        .Salva()
                        VerOK = True
                    Else
                        ' The message appears only when display_messages is True, but both boxes
                        ' are cleared either way and focus returns to the name.
                        If display_messages = True Then MsgBox(GetLocaleString(IDLingua, "str" & 1823), MsgBoxStyle.Exclamation, Text)
                        txtOperatore(0).Text = ""
                        txtOperatore(1).Text = ""
                        txtOperatore(0).Focus()
                    End If
                ElseIf ris = 2 Then 'Password errata
                    If display_messages = True Then MsgBox(GetLocaleString(IDLingua, "str" & 1824), MsgBoxStyle.Exclamation, Text)
                    txtOperatore(1).Text = ""
                    txtOperatore(1).Focus()
                Else
                    VerOK = False
                End If
            End If
        End With
        Authenticate = VerOK
    End Function

    Public Property CurrOp() As UserCE64T.COperatore
        Get
            Return LclOperatore
        End Get
        Set(ByVal Value As COperatore)
            LclOperatore = Value
        End Set
    End Property
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        setOperator(0)
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        setOperator(1)
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        setOperator(2)
    End Sub
    ''' <summary>
    ''' Any value above 2 falls back to "inst". The lowercase names still reach the reserved cases
    ''' because Authenticate upper-cases the name.
    ''' </summary>
    Public Sub setOperator(ByVal i As Byte)
        Dim s As String
        Select Case i
            Case 0
                s = "inst"
            Case 1
                s = "master"
            Case 2
                s = "admin"
            Case Else
                s = "inst"
        End Select


        txtOperatore(0).Text = s
    End Sub

End Class
