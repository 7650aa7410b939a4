''' <summary>
''' Two enumerations: Short model codes with &amp;HFF marking NotUsed, and supervision interval
''' choices with an off setting.
''' </summary>
Enum WL_Modello
    WL04 = &H0S
    WL16 = &H1S
    WLHB = &H2S
    WL24 = &H3S
    WL40 = &H4S
    NotUsed = &HFFS
End Enum 'WL_Modello

Enum SupervisioneEnum
    s5min = 0
    s10min = 1
    s20min = 2
    s60min = 3
    sOFF = 4
End Enum
