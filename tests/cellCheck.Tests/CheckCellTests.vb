Imports Xunit

Public Class CheckCellTests

    <Fact>
    Public Sub SettingValueChecksTheBoxAndRaisesCheckedChanged()
        Dim cell As New cellCheck.checkCell()
        Dim seen As Boolean? = Nothing
        ' CheckedChanged passes the new state first, so seen becomes True only if the event fires
        ' after value is set.
        AddHandler cell.CheckedChanged, Sub(ch, sender, e) seen = ch
        cell.value = True
        Assert.True(cell.value)
        Assert.Equal(True, seen)
    End Sub

End Class
