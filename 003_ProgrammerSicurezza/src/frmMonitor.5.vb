' Refreshes what the monitor form shows for the page that is currently active.
' AggiornaStatoCentralecorrente turns the communication indicator green, then branches on
' PaginaAttiva: page 0 refreshes the general states, and pages 1 to 7 call AggiornaStato with that
' page's remembered sub-page index. Finally it clears First. The page and sub-page fields are read
' here but not set.
Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' These buttons are declared WithEvents so that handlers with Handles clauses can attach to
	''' them.
	''' </summary>
	Friend WithEvents _SSCmdPagine_7_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_6_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_5_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_4_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_3_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_2_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_0_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_1_ As System.Windows.Forms.Button
	Friend WithEvents _CmdPerPagina_4_ As System.Windows.Forms.Button
	Friend WithEvents _CmdPerPagina_3_ As System.Windows.Forms.Button
	Friend WithEvents _CmdPerPagina_2_ As System.Windows.Forms.Button
	Friend WithEvents _CmdPerPagina_1_ As System.Windows.Forms.Button
	Friend WithEvents _CmdPerPagina_0_ As System.Windows.Forms.Button
	Friend WithEvents _ZoneRangeSSCommand_1_ As System.Windows.Forms.Button
	Friend WithEvents _ZoneRangeSSCommand_0_ As System.Windows.Forms.Button

    Dim First As Boolean
    ''' <summary>
    ''' The value selects the refresh branch. A value outside 0 to 7 matches no branch, so only the
    ''' colour change and the reset of First take place.
    ''' </summary>
    Dim PaginaAttiva As Short
    ''' <summary>
    ''' Each SubPagina*Attiva field holds the index passed to AggiornaStato when its page is active:
    ''' B goes with 1 and so on, through H with 7.
    ''' </summary>
    Dim SubPaginaBAttiva As Short
    Dim SubPaginaCAttiva As Short
    Dim SubPaginaDAttiva As Short
    Dim SubPaginaEAttiva As Short
    Dim SubPaginaFAttiva As Short
    Dim SubPaginaGAttiva As Short
    Dim SubPaginaHAttiva As Short
#Region "Generali"
#Region "Comuni"
    '***************************************************
    '*                 AggiornaStatoCentraleCorrente
    '*  Legge lo stato attuale della centrale in CE
    '***************************************************
    Public Sub AggiornaStatoCentralecorrente()

        ' An OLE colour is laid out as 0x00BBGGRR, so &HFF00 gives green 255 with red and blue 0,
        ' which is pure green.
        sspComunic.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF00)

        If PaginaAttiva = 0 Then
            AggiornaStatiGenerali()
        End If

        If PaginaAttiva = 1 Then
            AggiornaStato(SubPaginaBAttiva)
        End If

        If PaginaAttiva = 2 Then
            AggiornaStato(SubPaginaCAttiva)
        End If

        ' For example, PaginaAttiva = 3 calls AggiornaStato(SubPaginaDAttiva).
        If PaginaAttiva = 3 Then
            AggiornaStato(SubPaginaDAttiva)
        End If

        If PaginaAttiva = 4 Then
            AggiornaStato(SubPaginaEAttiva)
        End If

        If PaginaAttiva = 5 Then
            AggiornaStato(SubPaginaFAttiva)
        End If

        If PaginaAttiva = 6 Then
            AggiornaStato(SubPaginaGAttiva)
        End If

        If PaginaAttiva = 7 Then
            AggiornaStato(SubPaginaHAttiva)
        End If



        ' First is cleared after every call, even when no page branch ran.
        First = False
    End Sub

#End Region
#End Region

End Class
