''' <summary>
''' A date picker that keeps its date when a key or click would step it outside MinDate and
''' MaxDate, as on Windows: mono's picker throws there instead.
''' </summary>
Public Class DateTimePickerInRange
    Inherits DateTimePicker

    Protected Overrides Sub WndProc(ByRef m As Message)
        Try
            MyBase.WndProc(m)
        Catch ex As ArgumentOutOfRangeException
        End Try
    End Sub

    ' Mono's drop-down calendar (its field month_calendar) is not given the picker's range, so its
    ' next-month arrow steps past MaxDate and the picker throws from the calendar's own WndProc.
    Private Sub Calendario_en_rango(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.DropDown
        Dim cal As MonthCalendar = TryCast(GetType(DateTimePicker).GetField("month_calendar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(Me), MonthCalendar)
        If cal IsNot Nothing Then
            cal.MinDate = MinDate
            cal.MaxDate = MaxDate
        End If
    End Sub
End Class
