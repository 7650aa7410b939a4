Imports UserCE64T
Imports Xunit

Public Class COperatoreTests
    Implements IDisposable

    ' A test-only application name, so the real operator list is untouched.
    Private ReadOnly App As String = "UserCE64T.Tests." & Guid.NewGuid().ToString("N")

    Private Function Operatore(ByVal nome As String) As COperatore
        Dim op As New COperatore()
        ' NomeApp is set before anything is saved, so every setting goes under this test's own
        ' application name.
        op.NomeApp = App
        op.Nome = nome
        Return op
    End Function

    <Fact>
    Public Sub SavedOperatorIsVerifiedWithItsLevelAndPasswordUntilDeleted()
        Dim op = Operatore("mario")
        op.Livello = COperatore.CE64TLivelli.CE64TMaster
        op.Password = "segreta"
        op.Salva()

        ' A blank operator reads everything back. After Verifica succeeds, it has Livello and
        ' Password loaded from the stored entry.
        Dim letto = Operatore("")
        ' res starts at 9, so the check below proves that Verifica wrote 0 into it.
        Dim res As Byte = 9
        Assert.True(letto.Verifica("mario", "segreta", res))
        Assert.Equal(0, res)
        Assert.Equal(COperatore.CE64TLivelli.CE64TMaster, letto.Livello)
        Assert.Equal("segreta", letto.Password)

        op.Elimina()
        Assert.False(Operatore("").Verifica("mario", "segreta", res))
        ' After Elimina the same name and password fail, and Verifica sets res to 1.
        Assert.Equal(1, res)
    End Sub

    <Fact>
    Public Sub EachOperatorKeepsItsOwnPlaceInTheListAndASecondSaveAddsNone()
        Operatore("anna").Salva()
        Operatore("luca").Salva()
        Operatore("piero").Salva()
        ' Saving "anna" a second time must reuse OP01 instead of adding a fourth key.
        Operatore("anna").Salva()
        Dim elenco = GetAllSettings(App, "Elenco")
        Dim voci = Enumerable.Range(0, elenco.GetLength(0)).Select(Function(i) elenco(i, 0) & "=" & elenco(i, 1))
        ' The entries are sorted first, because GetAllSettings does not promise any order.
        Assert.Equal({"OP01=anna", "OP02=luca", "OP03=piero"}, voci.OrderBy(Function(v) v))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' DeleteSetting throws ArgumentException when the application has no settings, so that
            ' case is ignored.
            DeleteSetting(App)
        Catch ex As ArgumentException
        End Try
    End Sub

End Class
