''' <summary>
''' Fits a form, and then the grid in mGrd, to the screen against the design size that the
''' caller gives (mWidht x mHeight).
''' </summary>
Public Class claseResizeForm
    Private sngX As Single = 1, sngY As Single = 1

    Public Sub ResizeForm(ByVal frm As Form, ByVal intWidth As Integer, ByVal intHeight As Integer)
        sngX = Screen.PrimaryScreen.Bounds.Width / intWidth
        sngY = Screen.PrimaryScreen.Bounds.Height / intHeight
        frm.Scale(New SizeF(sngX, sngY))
    End Sub

    Public Sub ResizeGrid()
        For Each tbs As DataGridTableStyle In mGrd.TableStyles
            For Each col As DataGridColumnStyle In tbs.GridColumnStyles
                col.Width = CInt(col.Width * sngX)
            Next
        Next
    End Sub
End Class
