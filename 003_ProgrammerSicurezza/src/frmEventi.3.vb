' Keeps an area index in sync with an eight-option radio group: reading returns the first checked
' option, assigning checks the matching option.
Partial Friend Class frmEventi
    Inherits System.Windows.Forms.Form

    Public Property EvArea() As Byte
        Get
            Dim k As Byte

            For k = 0 To 7
                If optAreaEv(k).Checked Then
                    mEvArea = k
                    Exit For
                End If
            Next k
            ' When no option is checked, the previously stored index is returned unchanged.
            EvArea = mEvArea

        End Get
        Set(ByVal Value As Byte)
            mEvArea = Value
            optAreaEv(mEvArea).Checked = True

        End Set
    End Property
End Class
