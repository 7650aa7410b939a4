Imports System.Drawing
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports System.Windows.Forms
Imports CE64DipSwitch
Imports Microsoft.VisualBasic.PowerPacks
Imports Xunit

''' <summary>
''' CE64DipSW on a shown form (under Xvfb): Indirizzo lights, for each of bits 0 to 5, the upper
''' (On) shape when the bit is set and the lower (Off) one when it is clear; the shapes of bits 6
''' and 7 keep their dark grey. The shapes are read through the PowerPacks stand-in's
''' ShapeContainer, both as set and as drawn.
''' </summary>
Public Class CE64DipSWTests

    Private Shared ReadOnly DarkGrey As Color = Color.FromArgb(64, 64, 64)

    <Fact>
    Public Sub IndirizzoFillsTheOnShapeOfEachSetBitAndTheOffShapeOfEachClearOne()
        OnUiThread(
            Sub(dip)
                dip.Indirizzo = 5       ' bits 0 and 2
                Assert.Equal(CByte(5), dip.Indirizzo)
                AssertSwitches(dip, {True, False, True, False, False, False})
                AssertDrawn(dip, {True, False, True, False, False, False})

                dip.Indirizzo = 234     ' bits 1, 3 and 5, and 6 and 7, which are not drawn
                Assert.Equal(CByte(234), dip.Indirizzo)
                AssertSwitches(dip, {False, True, False, True, False, True})
                AssertDrawn(dip, {False, True, False, True, False, True})
            End Sub)
    End Sub

    ''' <summary>
    ''' Runs the check on a thread of its own with CE64DipSW shown on a form, and passes on what
    ''' the check throws.
    ''' </summary>
    Private Shared Sub OnUiThread(ByVal check As Action(Of CE64DipSW))
        Dim failure As Exception = Nothing
        Dim t As New Thread(
            Sub()
                Try
                    Using form As New Form()
                        form.StartPosition = FormStartPosition.Manual
                        form.Location = New Point(20, 20)
                        form.ClientSize = New Size(200, 80)
                        Dim dip As New CE64DipSW()
                        dip.Location = New Point(10, 10)
                        form.Controls.Add(dip)
                        form.Show()
                        Application.DoEvents()
                        check(dip)
                        form.Close()
                    End Using
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Shared Function ShapesOf(ByVal dip As CE64DipSW) As ShapeContainer
        Dim panel As Control = dip.Controls("picDipSW")
        Return DirectCast(panel.Controls("ShapeContainer1"), ShapeContainer)
    End Function

    Private Shared Function Switch(ByVal dip As CE64DipSW, ByVal row As String, ByVal bit As Integer) As RectangleShape
        For Each shape As Shape In ShapesOf(dip).Shapes
            If shape.Name = "_shpDip" & row & "_" & bit Then Return DirectCast(shape, RectangleShape)
        Next
        Throw New Xunit.Sdk.XunitException("no shape _shpDip" & row & "_" & bit)
    End Function

    ''' <summary>
    ''' A set bit: On shape white, Off shape black; a clear bit the other way round.
    ''' </summary>
    Private Shared Sub AssertSwitches(ByVal dip As CE64DipSW, ByVal setBits As Boolean())
        For bit As Integer = 0 To 5
            Assert.Equal(If(setBits(bit), Color.White, Color.Black).ToArgb(), Switch(dip, "On", bit).FillColor.ToArgb())
            Assert.Equal(If(setBits(bit), Color.Black, Color.White).ToArgb(), Switch(dip, "Off", bit).FillColor.ToArgb())
        Next
        For bit As Integer = 6 To 7
            Assert.Equal(DarkGrey.ToArgb(), Switch(dip, "On", bit).FillColor.ToArgb())
            Assert.Equal(DarkGrey.ToArgb(), Switch(dip, "Off", bit).FillColor.ToArgb())
        Next
    End Sub

    ''' <summary>
    ''' Paints the ShapeContainer into a bitmap and reads the pixel at the middle of each shape.
    ''' </summary>
    Private Shared Sub AssertDrawn(ByVal dip As CE64DipSW, ByVal setBits As Boolean())
        Dim container = ShapesOf(dip)
        Using picture As New Bitmap(container.Width, container.Height)
            container.DrawToBitmap(picture, New Rectangle(Point.Empty, container.Size))
            For bit As Integer = 0 To 7
                For Each row As String In {"On", "Off"}
                    Dim shape = Switch(dip, row, bit)
                    Dim middle = picture.GetPixel(shape.Left + shape.Width \ 2, shape.Top + shape.Height \ 2)
                    Dim expected As Color
                    If bit >= 6 Then
                        expected = DarkGrey
                    ElseIf setBits(bit) = (row = "On") Then
                        expected = Color.White
                    Else
                        expected = Color.Black
                    End If
                    Assert.True(expected.ToArgb() = middle.ToArgb(), "_shpDip" & row & "_" & bit & " drawn " & middle.ToString() & ", not " & expected.ToString())
                Next
            Next
        End Using
    End Sub

End Class
