' Extends the month calendar with a DoubleClickEx event, raised when a mouse-down follows the last
' recorded one within the system double-click time.
Option Strict On
Option Explicit On

Imports System.Windows.Forms

Public Class MyCalendar
    Inherits MonthCalendar

    Private lastClickTick As Integer = CInt(((CLng(Environment.TickCount) - SystemInformation.DoubleClickTime + &H80000000L) And &HFFFFFFFFL) - &H80000000L)
    Public Delegate Sub DoubleClickExEventHandler(ByVal sender As Object)
    Public Event DoubleClickEx As DoubleClickExEventHandler

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim NewClickTick As Integer = Environment.TickCount
        ' The 32-bit mask keeps the gap right across TickCount wraparound: last 2147483637 and new
        ' -2147483643 give 16. A quick third click also counts, because only single clicks update
        ' lastClickTick.
        Dim deltaClickTicks As Long = (CLng(NewClickTick) - lastClickTick) And &HFFFFFFFFL
        If deltaClickTicks <= SystemInformation.DoubleClickTime Then
            RaiseEvent DoubleClickEx(Me)
        Else
            MyBase.OnMouseDown(e)
            lastClickTick = NewClickTick
        End If
    End Sub

End Class
