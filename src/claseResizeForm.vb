''' <summary>
''' Fits a form, and then the grid in mGrd, to the screen against the design size that the
''' caller gives (mWidht x mHeight), with its up-down boxes laid out to show their numbers.
''' </summary>
Public Class claseResizeForm
    Private sngX As Single = 1, sngY As Single = 1

    Public Sub ResizeForm(ByVal frm As Form, ByVal intWidth As Integer, ByVal intHeight As Integer)
        sngX = Screen.PrimaryScreen.Bounds.Width / intWidth
        sngY = Screen.PrimaryScreen.Bounds.Height / intHeight
        frm.Scale(New SizeF(sngX, sngY))
        AcomodaUpDown(frm)
    End Sub

    ' Mono docks an up-down box's text box before its buttons, so the text spans them and
    ' right-aligned digits are drawn under them; brought to the front, the text box docks last.
    Private Sub AcomodaUpDown(ByVal ctl As Control)
        For Each hijo As Control In ctl.Controls
            If TypeOf hijo Is UpDownBase Then
                hijo.Controls.OfType(Of TextBox)().First().BringToFront()
            Else
                AcomodaUpDown(hijo)
            End If
        Next
    End Sub

    Public Sub ResizeGrid()
        For Each tbs As DataGridTableStyle In mGrd.TableStyles
            For Each col As DataGridColumnStyle In tbs.GridColumnStyles
                col.Width = CInt(col.Width * sngX)
            Next
        Next
    End Sub
End Class
