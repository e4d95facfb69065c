' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.Support (Microsoft.VisualBasic.Compatibility.dll,
' the VB6 upgrade support library, which can't be had here): Format as VB6 formatted, the twips/pixels
' conversions and CopyArray, the members the program calls.
Imports System.Globalization
Imports System.Text

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ''' <summary>Formats as VB6's Format did: in a date format, m/mm is the month (minutes after h/hh),
        ''' n/nn the minutes, and h/hh counts 24 hours unless AM/PM is asked for. A string that reads as a
        ''' number or a date is formatted as one.</summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "",
                               Optional ByVal DayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday,
                               Optional ByVal WeekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As String
            If Expression Is Nothing OrElse TypeOf Expression Is DBNull Then Return ""
            If TypeOf Expression Is String AndAlso Style <> "" Then
                Dim s As String = CStr(Expression)
                If IsNumeric(s) Then
                    Expression = CDbl(s)
                ElseIf IsDate(s) Then
                    Expression = CDate(s)
                End If
            End If
            If TypeOf Expression Is Date AndAlso Style <> "" AndAlso Not IsNamedFormat(Style) Then
                Return CDate(Expression).ToString(DateFormatToNet(Style, CDate(Expression)), CultureInfo.CurrentCulture)
            End If
            Return Strings.Format(Expression, Style)
        End Function

        Private Function IsNamedFormat(ByVal style As String) As Boolean
            Select Case style.ToLowerInvariant()
                Case "general date", "long date", "medium date", "short date", "long time", "medium time", "short time"
                    Return True
            End Select
            Return False
        End Function

        ' Turns a VB6 date/time format into a .NET custom format.
        Private Function DateFormatToNet(ByVal style As String, ByVal d As Date) As String
            Dim ampm As Boolean = style.IndexOf("AM/PM", StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                                  style.IndexOf("A/P", StringComparison.OrdinalIgnoreCase) >= 0
            Dim sb As New StringBuilder()
            Dim lastWasHour As Boolean = False
            Dim i As Integer = 0
            While i < style.Length
                Dim c As Char = style(i)
                Dim n As Integer = 1
                While i + n < style.Length AndAlso Char.ToLowerInvariant(style(i + n)) = Char.ToLowerInvariant(c) AndAlso Char.IsLetter(c)
                    n += 1
                End While
                Dim run As String = style.Substring(i, n)
                Select Case Char.ToLowerInvariant(c)
                    Case "d"c
                        Select Case n
                            Case 5 : sb.Append(CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern)
                            Case 6 : sb.Append(CultureInfo.CurrentCulture.DateTimeFormat.LongDatePattern)
                            Case Else : sb.Append(New String("d"c, Math.Min(n, 4)))
                        End Select
                        lastWasHour = False
                    Case "y"c
                        sb.Append(If(n >= 3, "yyyy", If(n = 2, "yy", Quote(d.DayOfYear.ToString()))))
                        lastWasHour = False
                    Case "m"c
                        If n >= 3 Then
                            sb.Append(New String("M"c, Math.Min(n, 4)))
                        ElseIf lastWasHour OrElse NextIsSeconds(style, i + n) Then
                            sb.Append(If(n = 2, "mm", "%m"))
                        Else
                            sb.Append(If(n = 2, "MM", "%M"))
                        End If
                        lastWasHour = False
                    Case "n"c
                        sb.Append(If(n >= 2, "mm", "%m"))
                        lastWasHour = False
                    Case "h"c
                        sb.Append(If(ampm, If(n >= 2, "hh", "%h"), If(n >= 2, "HH", "%H")))
                        lastWasHour = True
                    Case "s"c
                        sb.Append(If(n >= 2, "ss", "%s"))
                        lastWasHour = False
                    Case "t"c
                        If n = 5 Then sb.Append(CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern) Else sb.Append(Quote(run))
                        lastWasHour = False
                    Case "a"c
                        If String.Compare(style, i, "AM/PM", 0, 5, StringComparison.OrdinalIgnoreCase) = 0 Then
                            sb.Append("tt") : n = 5
                        ElseIf String.Compare(style, i, "A/P", 0, 3, StringComparison.OrdinalIgnoreCase) = 0 Then
                            sb.Append("%t") : n = 3
                        Else
                            sb.Append(Quote(run))
                        End If
                        lastWasHour = False
                    Case "\"c
                        If i + 1 < style.Length Then sb.Append(Quote(style(i + 1).ToString()))
                        n = 2
                    Case """"c
                        Dim fin As Integer = style.IndexOf(""""c, i + 1)
                        If fin < 0 Then fin = style.Length
                        sb.Append(Quote(style.Substring(i + 1, fin - i - 1)))
                        n = fin - i + 1
                    Case "/"c, ":"c
                        sb.Append(c)
                    ' Letters with no case above are copied as literal text, so VB6 tokens such as
                    ' c (date and time), w, ww and q come out as the letters themselves. This is
                    ' also why the DayOfWeek and WeekOfYear arguments of Format are never read
                    ' here.
                    Case Else
                        If Char.IsLetter(c) Then sb.Append(Quote(run)) Else sb.Append(Quote(c.ToString()))
                        If Char.IsLetter(c) Then lastWasHour = False
                End Select
                i += n
            End While
            Return sb.ToString()
        End Function

        ' m/mm followed (past separators) by s/ss stands for minutes.
        Private Function NextIsSeconds(ByVal style As String, ByVal pos As Integer) As Boolean
            While pos < style.Length AndAlso Not Char.IsLetter(style(pos))
                pos += 1
            End While
            Return pos < style.Length AndAlso Char.ToLowerInvariant(style(pos)) = "s"c
        End Function

        Private Function Quote(ByVal s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        Private Function Dpi(ByVal horizontal As Boolean) As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return If(horizontal, g.DpiX, g.DpiY)
            End Using
        End Function

        Public Function TwipsPerPixelX() As Single
            Return 1440.0F / Dpi(True)
        End Function

        Public Function TwipsPerPixelY() As Single
            Return 1440.0F / Dpi(False)
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixelX()
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixelY()
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixelY()
        End Function

        ''' <summary>A copy of the array, as VB6 array assignment made one.</summary>
        Public Function CopyArray(ByVal SourceArray As Array) As Array
            If SourceArray Is Nothing Then Return Nothing
            Return CType(SourceArray.Clone(), Array)
        End Function

    End Module

End Namespace
