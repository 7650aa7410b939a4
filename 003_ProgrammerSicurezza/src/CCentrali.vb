' Holds CCentrale objects in a Collection keyed by prefix and two-digit number, with lookup and
' removal by number and a check for any connected unit.
Imports Microsoft.VisualBasic.Compatibility

Friend Class CCentrali

    Private mCentrali As Collection

    Private Sub Class_Initialize_Renamed()
        mCentrali = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        mCentrali = Nothing
    End Sub

    Public Function Aggiungi(ByVal nCentrale As CCentrale) As CCentrale
        ' The key is IDChar plus Numero padded to two digits, so IDChar "Y" with Numero 5 gives
        ' "Y05"; adding a unit with an existing key replaces the old entry.
        Dim Chiave As String = nCentrale.IDChar & VB6.Format(nCentrale.Numero, "00")
        If mCentrali.Contains(Chiave) Then mCentrali.Remove(Chiave)
        mCentrali.Add(Item:=nCentrale, Key:=Chiave)
        Aggiungi = nCentrale
    End Function

    Public Sub Elimina(ByVal Numero As Short)
        ' Lookup here and below always builds the key with the prefix "Y".
        If mCentrali.Contains("Y" & Numero.ToString("00")) Then mCentrali.Remove("Y" & Numero.ToString("00"))
    End Sub

    Public Function Contains(centrale As CCentrale) As Boolean
        Contains = mCentrali.Contains("Y" & centrale.Numero.ToString("00"))
    End Function

    Public Function GetCentrale(ByVal Numero As Short) As CCentrale
        ' A number with no entry raises an error from Collection.
        GetCentrale = mCentrali("Y" & VB6.Format(Numero, "00"))
    End Function

    Public Function Connesse() As Boolean
        Connesse = False
        ' Returns False on an empty set and stops at the first connected unit.
        For Each Centrale As CCentrale In mCentrali
            Connesse = Centrale.Connessa
            If Connesse Then Exit For
        Next
    End Function

    Public ReadOnly Property Elenco() As Collection
        Get
            ' Hands out the internal Collection itself, so changes through it alter this set.
            Elenco = mCentrali
        End Get
    End Property

End Class
