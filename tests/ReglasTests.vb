''' <summary>The rules in the program's own classes that the jobs rest on.</summary>
Public Class ReglasTests
    <TestCase("2000-06-15", "2024-06-14", 23, 11, 30)>
    <TestCase("2000-06-15", "2024-06-15", 24, 0, 0)>
    <TestCase("2000-01-31", "2024-03-01", 24, 1, 1)>
    Public Sub Edad_cuenta_el_cumpleanos_solo_cuando_llega(ByVal strNac As String, ByVal strHoy As String, ByVal intAnos As Integer, ByVal intMeses As Integer, ByVal intDias As Integer)
        mdatFecIni = CDate(strNac)
        mdatFecFin = CDate(strHoy)
        Call New claseCalcularEdad().Calcular_Edad()
        Assert.AreEqual({intAnos, intMeses, intDias}, {mintAnos, mintMeses, mintDias})
    End Sub

    <Test>
    Public Sub Logo_ausente_lanza_y_el_presente_se_lee()
        Dim strArchivo As String = "/t/SierraDocs/Imag/LogoSierra.png"
        IO.File.Delete(strArchivo)
        Dim claLogo As New claseLogoSierra
        claLogo.clase_ExhibeLogo()
        Assert.Throws(Of IO.FileNotFoundException)(Sub() claLogo.clase_picLogo1c.ToString())
        Using bmp As New Bitmap(4, 4)
            bmp.Save(strArchivo, Imaging.ImageFormat.Png)
        End Using
        claLogo.clase_ExhibeLogo()
        Assert.AreEqual(4, claLogo.clase_picLogo1c.Width)
        IO.File.Delete(strArchivo)
    End Sub
End Class
