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
End Class
