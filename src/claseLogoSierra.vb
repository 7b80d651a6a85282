''' <summary>
''' The logo and icon from modPathImag (LogoSierra.png and LogoSierra.ico). Reading a property
''' whose file was missing throws, so the caller keeps the designer's image.
''' </summary>
Public Class claseLogoSierra
    Private imgLogo As Image, icoLogo As Icon

    Public Sub clase_ExhibeLogo()
        Try
            imgLogo = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(modPathImag & "\LogoSierra.png")))
        Catch ex As Exception
            imgLogo = Nothing
        End Try
        Try
            icoLogo = New Icon(New IO.MemoryStream(IO.File.ReadAllBytes(modPathImag & "\LogoSierra.ico")))
        Catch ex As Exception
            icoLogo = Nothing
        End Try
    End Sub

    Public ReadOnly Property clase_picLogo1c() As Image
        Get
            If imgLogo Is Nothing Then Throw New IO.FileNotFoundException("No existe el logo", modPathImag & "\LogoSierra.png")
            Return imgLogo
        End Get
    End Property

    Public ReadOnly Property clase_icon() As Icon
        Get
            If icoLogo Is Nothing Then Throw New IO.FileNotFoundException("No existe el icono", modPathImag & "\LogoSierra.ico")
            Return icoLogo
        End Get
    End Property
End Class
