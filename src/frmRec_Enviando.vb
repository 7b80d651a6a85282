''' <summary>
''' The small waiting window shown while mail is sent.
''' </summary>
Public Class frmRec_Enviando
    Inherits System.Windows.Forms.Form

    Friend lblMensaje As New Label

    Public Sub New()
        lblMensaje.Dock = DockStyle.Fill
        lblMensaje.TextAlign = ContentAlignment.MiddleCenter
        Controls.Add(lblMensaje)
        ClientSize = New Size(260, 60)
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "Sistema de Recompensas"
    End Sub

    ''' <summary>
    ''' This hides Form.Show with a version that takes the message. Refresh paints the label at
    ''' once, so the text shows even while the calling code stays busy and the message loop cannot
    ''' repaint.
    ''' </summary>
    Public Overloads Sub Show(ByVal strMensaje As String)
        lblMensaje.Text = strMensaje
        MyBase.Show()
        Refresh()
    End Sub
End Class
