Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports ProtocolloTelegestione
Imports RepositoryBrowser
Imports CE64Repository

Imports ProgrammerSicurezza.CentraleControls
Imports Pelromex.Utils
Imports CE64Driver

Partial Module modCE64

#Region "Invio dati"

    ''' <summary>
    ''' Families other than CE64 and DEFENDER fall through the Select, so nothing is sent for them.
    ''' </summary>
    Private Sub InvioCompleto()
        Select Case fmainform.FamigliaCentrale
            Case Pelromex.Utils.PanelFamily.CE64
                InvioCompletoVP()
            Case Pelromex.Utils.PanelFamily.DEFENDER
                SM_invio.InvioCompletoSM()
        End Select
    End Sub

#End Region
#Region "MetodiDiRisposta"
#End Region
#Region "FunzioniGenericheIntensive"

#End Region

End Module
