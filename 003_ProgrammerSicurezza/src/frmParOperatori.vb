' Lets a user view and save the area option of a named operator: on load it fills a combo with one
' entry per area plus an "all areas" entry and selects the stored value, and the update button
' maps the selection back and saves it. Set Nome before the form loads, because load copies it
' into the operator object.
Option Strict Off
Option Explicit On
Imports UserCE64T
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmParOperatori
    Inherits System.Windows.Forms.Form
    Public Nome As String
    Dim Livello As COperatore.CE64TLivelli
    Dim COp As New COperatore

    Private Sub cmdOperatore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOperatore.Click
        Dim Index As Short = cmdOperatore.GetIndex(eventSender)

        Select Case Index
            Case 0 'Aggiornamento
                ' The last index (NMAX_AREE) is stored as 0; any other index i is stored as i+1,
                ' so index 2 saves option 3.
                If cmbOpzioni.SelectedIndex = NMAX_AREE Then
                    COp.Opzioni = 0
                Else
                    COp.Opzioni = cmbOpzioni.SelectedIndex + 1
                End If
                COp.Salva()
            Case 1 'esci
                Me.Close()
        End Select
    End Sub

    Private Sub Form_Initialize_Renamed()
    End Sub

    Private Sub frmParOperatori_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        COp.Nome = Nome
        ' The loop adds NMAX_AREE+1 items, with "all areas" last at index NMAX_AREE.
        For i = 0 To NMAX_AREE
            If i = NMAX_AREE Then
                cmbOpzioni.Items.Add(GetLocaleString(IDLingua, "str" & 1265))  'Tutte le aree
            Else
                cmbOpzioni.Items.Add(GetLocaleString(IDLingua, "str" & 1051) & " " & VB6.Format(i + 1, "00")) 'Area i
            End If
        Next

        If COp.Esiste Then
            If COp.Livello >= COperatore.CE64TLivelli.CE64TAmministratore Then
                cmbOpzioni.Enabled = True
                ' With "all areas" removed, a stored 0 selects nothing, which the count check
                ' below allows for.
                cmbOpzioni.Items.RemoveAt(NMAX_AREE)
            End If
            If COp.Opzioni = 0 Then
                If cmbOpzioni.Items.Count > NMAX_AREE Then cmbOpzioni.SelectedIndex = NMAX_AREE
            Else
                cmbOpzioni.SelectedIndex = COp.Opzioni - 1
            End If
        End If
        lblOperatore(1).Text = Nome

        AggiornaStringhe(Me)
    End Sub
End Class
