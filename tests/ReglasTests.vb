''' <summary>The rules in the program's own classes that the jobs rest on.</summary>
Public Class ReglasTests
    <TestCase("2000-06-15", "2024-06-14", 23, 11, 30)>
    <TestCase("2000-06-15", "2024-06-15", 24, 0, 0)>
    <TestCase("2000-01-31", "2024-03-01", 24, 1, 1)>
    Public Sub Edad_cuenta_el_cumpleanos_solo_cuando_llega(ByVal strNac As String, ByVal strHoy As String, ByVal intAnos As Integer, ByVal intMeses As Integer, ByVal intDias As Integer)
        ' Claculation input goes through the shared fields mdatFecIni and mdatFecFin, and the
        ' result comes back in mintAnos, mintMeses and mintDias, so both dates must be set before
        ' the call.
        mdatFecIni = CDate(strNac)
        mdatFecFin = CDate(strHoy)
        Call New claseCalcularEdad().Calcular_Edad()
        ' The first case is one day short of the birthday, so it must give 23 years, 11 months and
        ' 30 days, not 24. The third case expects 2000-01-31 to 2024-03-01 to give 24 years, 1
        ' month and 1 day.
        Assert.AreEqual({intAnos, intMeses, intDias}, {mintAnos, mintMeses, mintDias})
    End Sub

    <Test>
    Public Sub Logo_ausente_lanza_y_el_presente_se_lee()
        Dim strArchivo As String = "/t/SierraDocs/Imag/LogoSierra.png"
        ' The logo file is removed first, so the first display runs with no file present.
        IO.File.Delete(strArchivo)
        Dim claLogo As New claseLogoSierra
        claLogo.clase_ExhibeLogo()
        ' With no file, reading clase_picLogo1c must throw FileNotFoundException rather than yield
        ' an empty image.
        Assert.Throws(Of IO.FileNotFoundException)(Sub() claLogo.clase_picLogo1c.ToString())
        Using bmp As New Bitmap(4, 4)
            ' A 4×4 image is written so that a width of 4 proves the picture was read from this
            ' file.
            bmp.Save(strArchivo, Imaging.ImageFormat.Png)
        End Using
        ' clase_ExhibeLogo is called again so the same object picks up the file that now exists.
        claLogo.clase_ExhibeLogo()
        Assert.AreEqual(4, claLogo.clase_picLogo1c.Width)
        IO.File.Delete(strArchivo)
    End Sub

    ''' <summary>When the server goes away, each screen's first look-up shows its error and the screen goes on.</summary>
    <Test>
    Public Sub Sin_servidor_cada_consulta_avisa_y_sigue()
        Dim frmCli = Abrir(Of frmRec_ConsultaClientes)(), frmRes = Abrir(Of frmRec_ConsultarRes)()
        Dim frmGpo = Abrir(Of frmRec_AltaGrupos)(), frmPun = Abrir(Of frmRec_AltaPuntos)(), frmAlt = Abrir(Of frmRec_AltaClientes)()
        Dim strCnn As String = modstrcnnBDVIP
        ' Port 1 with a two-second timeout makes every connection fail quickly instead of waiting
        ' for a real server.
        modstrcnnBDVIP = "Data Source=127.0.0.1,1;Initial Catalog=BDVIP;User ID=sa;Password=x;Connect Timeout=2"
        ' The Finally block puts the real connection string back, even when an assertion fails, so
        ' later tests reach the database.
        Try
            For Each txt As TextBox In {frmCli.ctxtClaveGrupo, frmRes.ctxtClaveGrupo}
                ' On these two screens, typing the group key is enough to start the look-up; no
                ' key press is needed.
                ConRespuestas(Sub() txt.Text = "051")
                Assert.IsNotEmpty(Mensajes, txt.FindForm.Name)
            Next
            For Each txt As TextBox In {frmGpo.txtClaveGrupo, frmPun.txtCve, frmAlt.txtClaveVip}
                ' The group screen takes a two-digit key, and the point and client screens take a
                ' sixteen-digit one.
                txt.Text = If(txt Is frmGpo.txtClaveGrupo, "51", "1234567890123456")
                ConRespuestas(Sub() Tecla(txt, Keys.Enter))
                Assert.IsNotEmpty(Mensajes, txt.FindForm.Name)
            Next
            ' With the server unreachable, the delete button must refuse and say so; it must not
            ' fail silently.
            Clic(frmGpo.CortarToolStripButton)
            StringAssert.StartsWith("No se permite la baja", Mensajes.Last)
        Finally
            modstrcnnBDVIP = strCnn
        End Try
        For Each frm As Form In {frmCli, frmRes, frmGpo, frmPun, frmAlt}
            frm.Close()
        Next
    End Sub
End Class
