Option Strict Off
Option Explicit On
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ' Famiglie e modelli della form MDI VB6 (MDIForm1) che frmMonitor confronta con
    ' FamigliaCentrale e Modello: nessun modello di questo programma vi appartiene, per cui
    ' le pagine E ed F restano come disegnate.
    Public Const SICEJNr As Pelromex.Utils.PanelFamily = CType(-1, Pelromex.Utils.PanelFamily)
    Public Const SICEKSNrX As Pelromex.Utils.PanelFamily = CType(-2, Pelromex.Utils.PanelFamily)
    Public Enum ModelliCentrale
        EXL20 = -1
        EXL100 = -2
    End Enum

    ' Tempo di ogni operazione del modem (secondi)
    Public Property ModemOperationTime() As Short
        Get
            LclCE64DRv.CE64TDrvModemOperationTime = mModemOperationTime
            ModemOperationTime = mModemOperationTime
        End Get
        Set(ByVal Value As Short)
            mModemOperationTime = Value
            LclCE64DRv.CE64TDrvModemOperationTime = mModemOperationTime
        End Set
    End Property
End Class
