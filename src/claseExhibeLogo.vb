''' <summary>
''' Every form creates one; the logo itself is shown through claseLogoSierra.
''' </summary>
Public Class claseExhibeLogo
End Class
