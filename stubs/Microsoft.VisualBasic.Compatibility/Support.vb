' Stand-in for the module Microsoft.VisualBasic.Compatibility.VB6.Support of Microsoft's VB6
' compatibility library (Microsoft.VisualBasic.Compatibility.dll), which is not to be had here: the
' net48 reference pack holds only its metadata and Mono has no implementation. Only the members that
' 001, 002 and 003 call are here. Being a Module, its members are also reached as VB6.X and
' unqualified in files that import the namespace.
Imports System.Globalization

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ' 1440 twips an inch over 96 pixels an inch: 15 twips a pixel, whatever the screen.
        Private Const TwipsPerPixel As Double = 15.0

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixel
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixel
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixel
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixel
        End Function

#Region "Format"

        ''' <summary>
        ''' VB6's Format. Numbers (and numeric text) take the digit styles ("0", "00", "000" ...),
        ''' which mean the same as .NET's custom numeric formats; dates take VB6's date styles, read
        ''' here and not by Strings.Format, whose date styles under Mono differ from VB6. An empty
        ''' style gives the value's plain text. Nothing and DBNull give "".
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If Style Is Nothing Then Style = ""
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull Then Return ""

            If TypeOf Expression Is Date Then Return FormatDate(DirectCast(Expression, Date), Style)

            If TypeOf Expression Is String OrElse TypeOf Expression Is Char Then
                Dim text As String = Expression.ToString()
                If Style.Length = 0 Then Return text
                If Information.IsNumeric(text) Then Return FormatNumber(CDbl(text), Style)
                If Information.IsDate(text) Then Return FormatDate(CDate(text), Style)
                Return text
            End If

            If TypeOf Expression Is Boolean Then
                Dim b As Boolean = DirectCast(Expression, Boolean)
                If Style.Length = 0 Then Return b.ToString()
                ' VB6's True is -1.
                Return FormatNumber(If(b, -1, 0), Style)
            End If

            If TypeOf Expression Is [Enum] Then Expression = Convert.ChangeType(Expression, [Enum].GetUnderlyingType(Expression.GetType()), CultureInfo.InvariantCulture)

            If IsNumber(Expression) Then
                If Style.Length = 0 Then Return Convert.ToString(Expression, CultureInfo.CurrentCulture)
                Return FormatNumber(Expression, Style)
            End If

            Return Expression.ToString()
        End Function

        Private Function IsNumber(ByVal value As Object) As Boolean
            Select Case Type.GetTypeCode(value.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>
        ''' Through Decimal where it fits, so that halves round away from zero as in VB6 and a Double
        ''' shows no binary noise.
        ''' </summary>
        Private Function FormatNumber(ByVal value As Object, ByVal style As String) As String
            Dim culture As CultureInfo = CultureInfo.CurrentCulture
            Dim code As TypeCode = Type.GetTypeCode(value.GetType())
            If code = TypeCode.Single OrElse code = TypeCode.Double Then
                Dim d As Double = Convert.ToDouble(value, CultureInfo.InvariantCulture)
                If Double.IsNaN(d) OrElse Double.IsInfinity(d) OrElse Math.Abs(d) >= 7.9E+28 Then Return d.ToString(style, culture)
                Return Convert.ToDecimal(d).ToString(style, culture)
            End If
            Return Convert.ToDecimal(value, CultureInfo.InvariantCulture).ToString(style, culture)
        End Function

        ' A piece of a date style: a letter run (d, m, y, h, n, s, w, q), an AM/PM marker, or text.
        Private Structure StylePart
            Dim Letter As Char      ' lower-case letter, "a" for an AM/PM marker, NUL for text
            Dim Count As Integer
            Dim Text As String
        End Structure

        ''' <summary>
        ''' VB6's date styles, case-insensitive: d dd ddd dddd ddddd dddddd, m mm mmm mmmm, yy yyyy,
        ''' y (day of the year), h hh, n nn, s ss, w ww, q, AM/PM am/pm A/P a/p AMPM, "/" and ":" as
        ''' the culture's separators, "text" and \c as literals. m and mm are minutes right after an
        ''' h or hh, or right before an s; hours are 24-hour unless the style has an AM/PM marker.
        ''' An empty style gives the general date: the date, the time, or both.
        ''' </summary>
        Private Function FormatDate(ByVal value As Date, ByVal style As String) As String
            Dim dtf As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
            If style.Length = 0 Then
                If value.TimeOfDay = TimeSpan.Zero Then Return value.ToString(dtf.ShortDatePattern, dtf)
                If value.Date = New Date(1899, 12, 30) Then Return value.ToString(dtf.LongTimePattern, dtf)
                Return value.ToString(dtf.ShortDatePattern, dtf) & " " & value.ToString(dtf.LongTimePattern, dtf)
            End If

            Dim parts As List(Of StylePart) = SplitDateStyle(style, dtf)
            Dim twelveHour As Boolean = parts.Exists(Function(p) p.Letter = "a"c)
            Dim sb As New System.Text.StringBuilder()

            For i As Integer = 0 To parts.Count - 1
                Dim p As StylePart = parts(i)
                Select Case p.Letter
                    Case ChrW(0)
                        sb.Append(p.Text)
                    Case "d"c
                        Select Case p.Count
                            Case 1 : sb.Append(value.Day)
                            Case 2 : sb.Append(value.Day.ToString("00"))
                            Case 3 : sb.Append(dtf.GetAbbreviatedDayName(value.DayOfWeek))
                            Case 4 : sb.Append(dtf.GetDayName(value.DayOfWeek))
                            Case 5 : sb.Append(value.ToString(dtf.ShortDatePattern, dtf))
                            Case Else : sb.Append(value.ToString(dtf.LongDatePattern, dtf))
                        End Select
                    Case "m"c
                        If p.Count <= 2 AndAlso IsMinute(parts, i) Then
                            sb.Append(If(p.Count = 1, value.Minute.ToString(), value.Minute.ToString("00")))
                        Else
                            Select Case p.Count
                                Case 1 : sb.Append(value.Month)
                                Case 2 : sb.Append(value.Month.ToString("00"))
                                Case 3 : sb.Append(dtf.GetAbbreviatedMonthName(value.Month))
                                Case Else : sb.Append(dtf.GetMonthName(value.Month))
                            End Select
                        End If
                    Case "n"c
                        sb.Append(If(p.Count = 1, value.Minute.ToString(), value.Minute.ToString("00")))
                    Case "y"c
                        Dim left As Integer = p.Count
                        Do While left > 0
                            If left >= 4 Then
                                sb.Append(value.Year.ToString("0000")) : left -= 4
                            ElseIf left >= 2 Then
                                sb.Append((value.Year Mod 100).ToString("00")) : left -= 2
                            Else
                                sb.Append(value.DayOfYear) : left -= 1
                            End If
                        Loop
                    Case "h"c
                        Dim hour As Integer = value.Hour
                        If twelveHour Then
                            hour = hour Mod 12
                            If hour = 0 Then hour = 12
                        End If
                        sb.Append(If(p.Count = 1, hour.ToString(), hour.ToString("00")))
                    Case "s"c
                        sb.Append(If(p.Count = 1, value.Second.ToString(), value.Second.ToString("00")))
                    Case "w"c
                        If p.Count = 1 Then
                            sb.Append(CInt(value.DayOfWeek) + 1)
                        Else
                            sb.Append(DateAndTime.DatePart(DateInterval.WeekOfYear, value))
                        End If
                    Case "q"c
                        sb.Append((value.Month - 1) \ 3 + 1)
                    Case "a"c
                        If p.Text Is Nothing Then
                            sb.Append(If(value.Hour < 12, dtf.AMDesignator, dtf.PMDesignator))
                        Else
                            Dim slash As Integer = p.Text.IndexOf("/"c)
                            sb.Append(If(value.Hour < 12, p.Text.Substring(0, slash), p.Text.Substring(slash + 1)))
                        End If
                End Select
            Next
            Return sb.ToString()
        End Function

        Private Function SplitDateStyle(ByVal style As String, ByVal dtf As DateTimeFormatInfo) As List(Of StylePart)
            Dim parts As New List(Of StylePart)
            Dim i As Integer = 0
            Do While i < style.Length
                Dim c As Char = style(i)
                If c = """"c Then
                    Dim close As Integer = style.IndexOf(""""c, i + 1)
                    If close < 0 Then close = style.Length
                    parts.Add(TextPart(style.Substring(i + 1, close - i - 1)))
                    i = close + 1
                ElseIf c = "\"c Then
                    If i + 1 < style.Length Then parts.Add(TextPart(style(i + 1).ToString()))
                    i += 2
                ElseIf c = "/"c Then
                    parts.Add(TextPart(dtf.DateSeparator)) : i += 1
                ElseIf c = ":"c Then
                    parts.Add(TextPart(dtf.TimeSeparator)) : i += 1
                ElseIf String.Compare(style, i, "AM/PM", 0, 5, StringComparison.OrdinalIgnoreCase) = 0 Then
                    parts.Add(New StylePart With {.Letter = "a"c, .Count = 1, .Text = style.Substring(i, 5)}) : i += 5
                ElseIf String.Compare(style, i, "A/P", 0, 3, StringComparison.OrdinalIgnoreCase) = 0 Then
                    parts.Add(New StylePart With {.Letter = "a"c, .Count = 1, .Text = style.Substring(i, 3)}) : i += 3
                ElseIf String.Compare(style, i, "AMPM", 0, 4, StringComparison.OrdinalIgnoreCase) = 0 Then
                    parts.Add(New StylePart With {.Letter = "a"c, .Count = 1, .Text = Nothing}) : i += 4
                Else
                    Dim letter As Char = Char.ToLowerInvariant(c)
                    If "dmyhnswq".IndexOf(letter) >= 0 Then
                        Dim n As Integer = 1
                        Do While i + n < style.Length AndAlso Char.ToLowerInvariant(style(i + n)) = letter
                            n += 1
                        Loop
                        parts.Add(New StylePart With {.Letter = letter, .Count = n})
                        i += n
                    Else
                        parts.Add(TextPart(c.ToString())) : i += 1
                    End If
                End If
            Loop
            Return parts
        End Function

        Private Function TextPart(ByVal text As String) As StylePart
            Return New StylePart With {.Letter = ChrW(0), .Text = text}
        End Function

        ''' <summary>
        ''' An m run is minutes when the nearest letter run before it is an h run, or the nearest one
        ''' after it is an s run (text between them does not count).
        ''' </summary>
        Private Function IsMinute(ByVal parts As List(Of StylePart), ByVal index As Integer) As Boolean
            For j As Integer = index - 1 To 0 Step -1
                If parts(j).Letter <> ChrW(0) Then
                    If parts(j).Letter = "h"c Then Return True
                    Exit For
                End If
            Next
            For j As Integer = index + 1 To parts.Count - 1
                If parts(j).Letter <> ChrW(0) Then Return parts(j).Letter = "s"c
            Next
            Return False
        End Function

#End Region

#Region "List items"

        Private Function ItemsOf(ByVal lst As Control) As IList
            If TypeOf lst Is ListBox Then Return DirectCast(lst, ListBox).Items
            If TypeOf lst Is ComboBox Then Return DirectCast(lst, ComboBox).Items
            Throw New ArgumentException("Not a ListBox, CheckedListBox or ComboBox.", NameOf(lst))
        End Function

        ''' <summary>
        ''' The ItemData of a ListBoxItem; 0 for an item added as plain text.
        ''' </summary>
        Public Function GetItemData(ByVal lst As Control, ByVal Item As Integer) As Integer
            Dim lbi As ListBoxItem = TryCast(ItemsOf(lst)(Item), ListBoxItem)
            Return If(lbi Is Nothing, 0, lbi.ItemData)
        End Function

        ''' <summary>
        ''' A plain item becomes a ListBoxItem with the same text.
        ''' </summary>
        Public Sub SetItemData(ByVal lst As Control, ByVal Item As Integer, ByVal ItemData As Integer)
            Dim items As IList = ItemsOf(lst)
            Dim current As Object = items(Item)
            Dim lbi As ListBoxItem = TryCast(current, ListBoxItem)
            If lbi IsNot Nothing Then
                lbi.ItemData = ItemData
            Else
                items(Item) = New ListBoxItem(If(current Is Nothing, "", current.ToString()), ItemData)
            End If
        End Sub

        Public Function GetItemString(ByVal lst As Control, ByVal Item As Integer) As String
            Dim current As Object = ItemsOf(lst)(Item)
            Dim lbi As ListBoxItem = TryCast(current, ListBoxItem)
            If lbi IsNot Nothing Then Return lbi.ItemString
            Return If(current Is Nothing, "", current.ToString())
        End Function

        ''' <summary>
        ''' Keeps the item's ItemData. The item is put back so that the list shows the new text.
        ''' </summary>
        Public Sub SetItemString(ByVal lst As Control, ByVal Item As Integer, ByVal ItemString As String)
            Dim items As IList = ItemsOf(lst)
            Dim lbi As ListBoxItem = TryCast(items(Item), ListBoxItem)
            If lbi IsNot Nothing Then
                items(Item) = New ListBoxItem(ItemString, lbi.ItemData)
            Else
                items(Item) = ItemString
            End If
        End Sub

#End Region

        ''' <summary>
        ''' Modal 1 shows the form as a dialog owned by OwnerForm; 0 shows it modeless.
        ''' </summary>
        Public Sub ShowForm(ByVal Form As Form, Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As Form = Nothing)
            Select Case Modal
                Case 1
                    Form.ShowDialog(OwnerForm)
                Case 0
                    If OwnerForm Is Nothing Then Form.Show() Else Form.Show(OwnerForm)
                Case Else
                    Throw New ArgumentException("Modal must be 0 or 1.", NameOf(Modal))
            End Select
        End Sub

        ''' <summary>
        ''' A shallow copy of the array; Nothing stays Nothing.
        ''' </summary>
        Public Function CopyArray(ByVal SourceArray As Array) As Array
            If SourceArray Is Nothing Then Return Nothing
            Return DirectCast(SourceArray.Clone(), Array)
        End Function

    End Module

End Namespace
