Option Strict Off
Option Explicit On
Friend Class frmModemOption
    Inherits System.Windows.Forms.Form

    ' Mostra le stringhe e i tempi del modem che frmMain passa al driver
    Private Sub frmModemOption_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        txtModem(0).Text = fmainform.StringaInitA
        txtModem(1).Text = fmainform.StringaInitB
        txtModem(2).Text = fmainform.StringaNumeroTel
        txtModem(3).Text = fmainform.StringaCallBack
        txtModem(4).Text = fmainform.StringaHangUp
        txtModem(5).Text = CStr(fmainform.MaxTimeCallback)
        txtModem(6).Text = CStr(fmainform.MaxTimeConnection)
        txtModem(7).Text = CStr(fmainform.ModemOperationTime)
    End Sub

    ' I valori vanno al driver e nel file dei parametri insieme a quelli della porta
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        fmainform.StringaInitA = txtModem(0).Text
        fmainform.StringaInitB = txtModem(1).Text
        fmainform.StringaNumeroTel = txtModem(2).Text
        fmainform.StringaCallBack = txtModem(3).Text
        fmainform.StringaHangUp = txtModem(4).Text
        fmainform.MaxTimeCallback = Val(txtModem(5).Text)
        fmainform.MaxTimeConnection = Val(txtModem(6).Text)
        fmainform.ModemOperationTime = Val(txtModem(7).Text)
        fmainform.SalvaParametriCom()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
