Friend Class frmAbout

  ' Flag di controllo visualizzazione (True =  FormVisualizzato)
  ' ----------------------------------------------------------------------------------------
  ' 03-01-2012 | Aggiunto flag di controllo di stato (visualizzato = True)
  ' ----------------------------------------------------------------------------------------
  Private mVisualizzata As Boolean
  ' ----------------------------------------------------------------------------------------

  Private Sub Form_Initialize_Renamed()
  End Sub

  Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    ' Setta flag visualizzata a TRUE
    ' -----------------------------------------------------------------------------
    mVisualizzata = True

    ' Traduce la form
    ' ---------------------------------------------------------
    AggiornaStringhe(Me)

    ' Cambio testo: aggiunge alla label la versione corrente del programma
    ' ---------------------------------------------------------
    With lblVersion
      .Text = lblVersion.Text & My.Application.Info.Description & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build

    End With

  End Sub

  Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
    ' Enter and Esc both reach this handler, since cmdOK is both AcceptButton and CancelButton.
    Me.Close()
  End Sub

  Private Sub frmAbout_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    ' Setta flag visualizzazione a false
    ' ---------------------------------------
    mVisualizzata = False

  End Sub

  ''' <summary>
  ''' True only from Load until FormClosed; False before the first Load and after closing.
  ''' </summary>
  Public Function Visualizzata() As Boolean
    Visualizzata = mVisualizzata
  End Function

End Class
