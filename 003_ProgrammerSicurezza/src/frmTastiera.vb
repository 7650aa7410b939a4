Option Strict Off
Option Explicit On
Friend Class frmTastiera
    Inherits System.Windows.Forms.Form

    Dim mDisponibile As Boolean
    Dim mTasti As String = "" ' tasti premuti che non sono ancora partiti

    Public ReadOnly Property Visualizzata() As Boolean
        Get
            Visualizzata = mDisponibile
        End Get
    End Property

    Private Sub frmTastiera_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        mDisponibile = True
        AggiornaStringhe(Me)
    End Sub

    ' La sessione tastiera si chiude nel driver alla chiusura della finestra, tranne che
    ' all'uscita dal programma o quando è il driver ad averla già chiusa (CloseSession)
    Private Sub frmTastiera_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mDisponibile And eventArgs.CloseReason <> System.Windows.Forms.CloseReason.ApplicationExitCall Then
            mDisponibile = False
            fmainform.AttivaSessione(False)
            ' As a document's closing does: the link goes too (left open, Connetti would reopen the session).
            fmainform.Disconnect_needed = True
        End If
        mDisponibile = False
    End Sub

    Public Sub CloseSession()
        If mDisponibile Then
            mDisponibile = False
            Me.Close()
        End If
    End Sub

    '********************************************************************************
    '  Ad ogni aggiornamento di stato della sessione tastiera: mostra le due righe del
    '  display, i LED e il suono letti dal driver, poi chiede il prossimo stato
    '********************************************************************************
    Public Sub GestioneTastiera()
        Dim i As Short
        ' Il primo stato di una sessione tastiera arriva a finestra nascosta: la mostra
        If Not Me.Visible Then Me.Show()
        Dim LedRosso, LedInserimento, LedRete As Byte, Suono, PosCur1, PosCur2 As Short, Riga1 As String = "", Riga2 As String = ""
        ' Il driver dà due caratteri per cella: LeggiStatoTastiera ne fa il testo del display
        fmainform.LeggiStatoTastiera(LedRosso, LedInserimento, LedRete, Suono, Riga1, Riga2, PosCur1, PosCur2)
        With fmainform.LclCE64DRv
            lblLCD1.Text = Riga1
            lblLCD2.Text = Riga2
            For i = 0 To 3
                lblLed(i).BackColor = IIf((.CE64TDrvKeybLed() And (2 ^ i)) <> 0, System.Drawing.Color.Red, System.Drawing.SystemColors.Control)
            Next i
            If .CE64TDrvKeybSound() <> 0 Then Beep()
            ' Il driver ha un solo nome di file e serve le letture prima degli invii: una richiesta
            ' parte solo a collegamento libero, un tasto in attesa al posto della lettura di stato
            If .CE64TDrvRisultatoRichiesta <> StatoRichiestaE.RESULT_DATA_BUSY Then
                If mTasti <> "" Then
                    .CE64TDrvNomeFile = ""
                    .CE64TDrvKeyPressed(CByte(.CE64TDrvIndirizzoTastiera), Asc(mTasti), 0, 0, 0)
                    mTasti = Mid(mTasti, 2)
                Else
                    .CE64TDrvNomeFile = NEW_DRV_PATH & DRV_KEYB_FILE
                    .CE64TDrvStatoTastiera(CByte(.CE64TDrvIndirizzoTastiera))
                End If
            End If
        End With
    End Sub

    Private Sub cmdTasto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTasto.Click
        Dim Index As Short = cmdTasto.GetIndex(eventSender)
        Dim Tasto As Byte

        Select Case Index
            Case 0 To 9
                Tasto = Asc("0") + Index
            Case 10
                Tasto = 27 ' CLR
            Case 11
                Tasto = 13 ' ENT
        End Select
        mTasti = mTasti & Chr(Tasto)
    End Sub

    Private Sub TimerOrario_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerOrario.Tick
        Secondi = Secondi + 1
    End Sub
End Class
