' Stand-in for the outside control library ControlTextBoxString / ControlTextBoxStringNup, which
' can't be had here: the text boxes that the designers place, plain Windows Forms text boxes.
Namespace Global.ControlTextBoxString
    Public Class clase_TextBoxString
        Inherits System.Windows.Forms.TextBox
    End Class
End Namespace

Namespace Global.ControlTextBoxStringNup
    Public Class clase_TextBoxStringNup
        Inherits System.Windows.Forms.TextBox
    End Class
End Namespace
