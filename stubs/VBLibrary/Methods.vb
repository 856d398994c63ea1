' Stand-in for the VB6 migration runtime (VBLibrary): the VB6 functions the program calls.
Imports System.Globalization
Imports System.Text
Imports System.Windows.Forms

Namespace VBLibrary

    Public Module VB6Methods

        ''' <summary>When set, MsgBox6 asks it instead of showing a dialog (prompt, style, title).</summary>
        Public MsgBoxHandler As Func(Of String, MsgBoxStyle, String, MsgBoxResult)
        ''' <summary>When set, a form shown modal (Show(1)) is handed to it instead of ShowDialog.</summary>
        Public ModalHandler As Action(Of Form)
        ''' <summary>Load6 of the MDI form runs the message loop until it closes (as Sub Main needs).</summary>
        Public KeepMessageLoop As Boolean = True

        Public Sub DoEvents6()
            Application.DoEvents()
        End Sub

        Public Function MsgBox6(Prompt As Object, Optional Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional Title As Object = Nothing) As MsgBoxResult
            Dim t = If(Title Is Nothing, Application.ProductName, CStr(Title))
            If MsgBoxHandler IsNot Nothing Then Return MsgBoxHandler(CStr(Prompt), Buttons, t)
            Return MsgBox(Prompt, Buttons, t)
        End Function

        Public Sub Load6(Form As Object)
            Dim f = TryCast(Form, VB6Form)
            If f Is Nothing Then Return
            f.LoadForm()
            If KeepMessageLoop AndAlso TypeOf f Is VB6MdiForm AndAlso Not f.IsDisposed AndAlso Not Application.MessageLoop Then
                Application.Run(f)
            End If
        End Sub

        Public Sub Unload6(Form As Object)
            Dim f = TryCast(Form, VB6Form)
            If f IsNot Nothing Then
                f.Unload6()
            ElseIf TypeOf Form Is Form Then
                DirectCast(Form, Form).Close()
            End If
        End Sub

        Public Function IsDate6(Expression As Object) As Boolean
            If Expression Is Nothing OrElse IsDBNull(Expression) Then Return False
            If TypeOf Expression Is Date Then Return True
            Dim s = CStr(Expression).Trim()
            If s = "" OrElse s.IndexOf("_"c) >= 0 Then Return False
            Return IsDate(s)
        End Function

        Public Function IsNumeric6(Expression As Object) As Boolean
            Return IsNumeric(Expression)
        End Function

        Public Function Len6(Expression As Object) As Integer
            ' Nothing and DBNull give 0 in this stub, whereas VB6's Len returns Null when handed
            ' Null.
            If Expression Is Nothing OrElse IsDBNull(Expression) Then Return 0
            If TypeOf Expression Is String Then Return CStr(Expression).Length
            If Expression.GetType().IsValueType AndAlso Not Expression.GetType().IsPrimitive Then
                Return System.Runtime.InteropServices.Marshal.SizeOf(Expression)
            End If
            Return CStr(Expression).Length
        End Function

        Public Function Dir6(PathName As String, Optional Attributes As FileAttribute = FileAttribute.Normal) As String
            Dim p = PathName.Replace("\"c, IO.Path.DirectorySeparatorChar)
            ' Only an exact path is checked in this stub: a pattern with wildcards gives "", while
            ' VB6's Dir returns the first matching name. The hidden and system attribute bits are
            ' not looked at either.
            If IO.File.Exists(p) Then Return IO.Path.GetFileName(p)
            If (Attributes And FileAttribute.Directory) <> 0 AndAlso IO.Directory.Exists(p) Then Return IO.Path.GetFileName(p.TrimEnd(IO.Path.DirectorySeparatorChar))
            Return ""
        End Function

        ''' <summary>VB6 Format: date styles use VB6 tokens (mm is the month, nn the minutes).</summary>
        Public Function Format6(Expression As Object, Optional Style As String = "", Optional FirstDayOfWeek As Object = Nothing, Optional FirstWeekOfYear As Object = Nothing) As String
            ' FirstDayOfWeek and FirstWeekOfYear are ignored in this stub, unlike VB6's Format,
            ' which uses them for its week-based tokens.
            If Expression Is Nothing OrElse IsDBNull(Expression) Then Return ""
            If Style = "" Then Return CStr(Expression)
            Dim isDateStyle = Style.IndexOfAny("dmyhns".ToCharArray()) >= 0 AndAlso Style.IndexOf("#"c) < 0 AndAlso Style.IndexOf("0"c) < 0
            If isDateStyle Then
                Dim d As Date
                If TypeOf Expression Is Date Then
                    d = CDate(Expression)
                ElseIf IsDate6(Expression) Then
                    d = CDate(Expression)
                Else
                    Return CStr(Expression)
                End If
                Return d.ToString(DateStyle(Style), CultureInfo.CurrentCulture)
            End If
            If TypeOf Expression Is String Then
                If Not IsNumeric(Expression) Then Return CStr(Expression)
                Expression = CDec(Expression)
            End If
            Return Strings.Format(Expression, Style)
        End Function

        Private Function DateStyle(style As String) As String
            Dim sb As New StringBuilder()
            Dim i = 0
            Dim lastWasHour = False
            While i < style.Length
                Dim c = Char.ToLowerInvariant(style(i))
                Dim n = 1
                While i + n < style.Length AndAlso Char.ToLowerInvariant(style(i + n)) = c
                    n += 1
                End While
                Select Case c
                    Case "d"c : sb.Append(New String("d"c, n)) : lastWasHour = False
                    Case "y"c : sb.Append(New String("y"c, n)) : lastWasHour = False
                    Case "h"c : sb.Append(New String("H"c, n)) : lastWasHour = True
                    Case "n"c : sb.Append(New String("m"c, n)) : lastWasHour = False
                    Case "s"c : sb.Append(New String("s"c, n)) : lastWasHour = False
                    Case "m"c
                        sb.Append(New String(If(lastWasHour, "m"c, "M"c), n))
                        lastWasHour = False
                    Case Else
                        For k = 1 To n
                            If Char.IsLetterOrDigit(c) Then sb.Append(c) Else sb.Append("\"c).Append(style(i))
                        Next
                End Select
                i += n
            End While
            Return sb.ToString()
        End Function
    End Module

    Public Module VB6ArrayMethods
        Public Function UBound6(Arr As Array, Optional Rank As Integer = 1) As Integer
            ' A Nothing array gives -1 in this stub, where VB's UBound raises an error.
            If Arr Is Nothing Then Return -1
            Return Arr.GetUpperBound(Rank - 1)
        End Function

        Public Sub Erase6(ByRef Arr As Object)
            Arr = Nothing
        End Sub

        ''' <summary>Resets every element to its type's empty value, keeping the bounds.</summary>
        Public Sub ClearArray6(Arr As Array)
            If Arr Is Nothing Then Return
            Dim t = Arr.GetType().GetElementType()
            For i = Arr.GetLowerBound(0) To Arr.GetUpperBound(0)
                Arr.SetValue(If(t.IsValueType, Activator.CreateInstance(t), Nothing), i)
            Next
        End Sub
    End Module

    Public Module VB6VariantMethods
        Public Function DateAdd6(Interval As String, Number As Double, DateValue As Object) As Object
            Return DateAdd(Interval, Number, CDate(DateValue))
        End Function

        Public Function DateDiff6(Interval As String, Date1 As Object, Date2 As Object, Optional DayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday, Optional WeekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As Long
            Return DateDiff(Interval, CDate(Date1), CDate(Date2), DayOfWeek, WeekOfYear)
        End Function
    End Module

End Namespace
