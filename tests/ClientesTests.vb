''' <summary>Customers (frmRec_AltaClientes): cards typed and swiped, save, groups, delete, new card numbers.</summary>
Public Class ClientesTests
    ''' <summary>
    ''' The box may be disabled after an earlier card, so it is re-enabled first. The function
    ''' returns the number the form left in the box after Enter normalised the input.
    ''' </summary>
    Private Function Tarjeta(ByVal frm As frmRec_AltaClientes, ByVal strLeida As String) As String
        frm.txtClaveVip.Enabled = True
        frm.txtClaveVip.Text = strLeida
        ConRespuestas(Sub() Tecla(frm.txtClaveVip, Keys.Enter))
        Return frm.txtClaveVip.Text
    End Function

    ''' <summary>
    ''' The sentinels ; and ? are stripped. The short %…? read keeps its 7 digits. A %B read keeps
    ''' the digits before the first ^. Nineteen digits become the 16 without the three leading
    ''' zeros.
    ''' </summary>
    <TestCase("1000000000000001", "1000000000000001")>
    <TestCase(";1000000000000002?", "1000000000000002")>
    <TestCase("%1234567?", "1234567")>
    <TestCase("%B1000000000000003^CLIENTE/UNO^2912", "1000000000000003")>
    <TestCase("0001000000000000004", "1000000000000004")>
    Public Sub Tarjeta_tecleada_o_deslizada(ByVal strLeida As String, ByVal strTarjeta As String)
        Dim frm = Abrir(Of frmRec_AltaClientes)()
        Assert.AreEqual(strTarjeta, Tarjeta(frm, strLeida))
        ' A valid card opens the name field for capture.
        Assert.IsTrue(frm.ctxtNombre.Enabled)
        frm.Close()
    End Sub

    <Test>
    Public Sub Tarjeta_con_letra_rechazada()
        Dim frm = Abrir(Of frmRec_AltaClientes)()
        ' A letter anywhere clears the box, shows one message and keeps the name field closed.
        Assert.AreEqual("", Tarjeta(frm, "10000000000A0005"))
        Assert.AreEqual("Tarjeta no válida.", Mensajes.Single)
        Assert.IsFalse(frm.ctxtNombre.Enabled)
        frm.Close()
    End Sub

    <Test>
    Public Sub Alta_y_cambio_de_cliente_con_edad_y_dias()
        Dim frm = Abrir(Of frmRec_AltaClientes)()
        Tarjeta(frm, "2000000000000001")
        frm.ctxtNombre.Text = "ANA LOPEZ"
        frm.ctxtEmail.Text = "ana@correo.example"
        frm.ctxtClaveGrupo.Text = "000"
        frm.cmbSexo.SelectedIndex = 1
        ' The birth date is 30 years ago plus one day, so the birthday is tomorrow and the age is
        ' 29. The enrolment date is 10 days back, giving 10 days.
        frm.dtpFechaNac.Value = Today.AddYears(-30).AddDays(1)
        frm.dtpFechaAlta.Value = Today.AddDays(-10)
        Assert.AreEqual("29", frm.lblEdad.Text)
        Assert.AreEqual("10", frm.lblDias.Text)
        ' This first save of a new card is logged as "A". The second save, after the card is read
        ' back, is logged as "M".
        Clic(frm.GuardarToolStripButton)
        Assert.AreEqual("ANA LOPEZ", Escalar("SELECT VipCli_Nom FROM VipCli WHERE VipCli_Cve = '2000000000000001'"))
        Assert.AreEqual("A Alta: Cliente, 2000000000000001, ANA LOPEZ", UltimaSeguridad())

        ' Reading a saved card reloads every field from the database, including sex and birth
        ' date.
        Tarjeta(frm, "2000000000000001")
        Assert.AreEqual("ANA LOPEZ", frm.ctxtNombre.Text)
        Assert.AreEqual(1, frm.cmbSexo.SelectedIndex)
        Assert.AreEqual(Today.AddYears(-30).AddDays(1), frm.dtpFechaNac.Value.Date)
        frm.ctxtNombre.Text = "ANA LOPEZ RUIZ"
        Clic(frm.GuardarToolStripButton)
        Assert.AreEqual("ANA LOPEZ RUIZ", Escalar("SELECT VipCli_Nom FROM VipCli WHERE VipCli_Cve = '2000000000000001'"))
        Assert.AreEqual("M Modificación: Cliente, 2000000000000001, ANA LOPEZ RUIZ", UltimaSeguridad())
        frm.Close()
    End Sub

    ''' <summary>
    ''' Group 999 does not exist, so nothing is saved and the group box gets an error. Group 041 is
    ''' created by the test, so its card is saved.
    ''' </summary>
    <TestCase("999", 0)>
    <TestCase("041", 1)>
    Public Sub Grupo_inexistente_rechazado(ByVal strGrupo As String, ByVal intGuardados As Integer)
        Escalar("DELETE FROM VipGpo WHERE VipGpo_Cve = '041'")
        Escalar("INSERT INTO VipGpo VALUES ('041', 'EXISTE')")
        Dim frm = Abrir(Of frmRec_AltaClientes)()
        ' The suffix keeps the two cases on different cards. For example, intGuardados 1 gives
        ' "2000000000000101".
        Dim strCve As String = "20000000000001" & intGuardados.ToString("00")
        Tarjeta(frm, strCve)
        frm.ctxtNombre.Text = "CON GRUPO"
        frm.ctxtClaveGrupo.Text = strGrupo
        Clic(frm.GuardarToolStripButton)
        Assert.AreEqual(intGuardados, Escalar("SELECT COUNT(*) FROM VipCli WHERE VipCli_Cve = '" & strCve & "'"))
        Assert.AreEqual(intGuardados = 0, frm.ErrorProv.GetError(frm.ctxtClaveGrupo) <> "")
        frm.Close()
    End Sub

    <Test>
    Public Sub Baja_rechazada_con_movimientos_y_permitida_sin_ellos()
        Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Nom, VipCli_Gpo) VALUES ('2000000000000201', 'CON PUNTOS', '000')")
        Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Nom, VipCli_Gpo) VALUES ('2000000000000202', 'SIN PUNTOS', '000')")
        ' Only card …201 gets a movement row, and that row blocks its deletion.
        Escalar("INSERT INTO VipCdx VALUES ('2000000000000201', '20240131', '001', '', '', '', '50', '0', '1')")
        Dim frm = Abrir(Of frmRec_AltaClientes)()
        Tarjeta(frm, "2000000000000201")
        Clic(frm.CortarToolStripButton, DialogResult.Yes)
        ' With a movement, the delete is refused with a single message and the card stays.
        StringAssert.StartsWith("No se permite la baja de este cliente", Mensajes.Single)
        Assert.AreEqual(1, Escalar("SELECT COUNT(*) FROM VipCli WHERE VipCli_Cve = '2000000000000201'"))

        Tarjeta(frm, "2000000000000202")
        Clic(frm.CortarToolStripButton, DialogResult.Yes)
        Assert.AreEqual(0, Escalar("SELECT COUNT(*) FROM VipCli WHERE VipCli_Cve = '2000000000000202'"))
        Assert.AreEqual("B Baja: Cliente, 2000000000000202, SIN PUNTOS", UltimaSeguridad())
        frm.Close()
    End Sub

    ''' <summary>Weights 1, 3, 1, ... over the 15 digits around it and the check digit add up to a multiple of 10.</summary>
    Private Function DigitoValido(ByVal strTarjeta As String) As Boolean
        ' Remove(7, 1) takes out the check digit at index 7 and leaves 15 digits. These are
        ' weighted 1, 3, 1, … from index 0. For the prefix 3456212 the partial sum is
        ' 3+12+5+18+2+3+2 = 45.
        Dim strSinDigito As String = strTarjeta.Remove(7, 1), intSuma As Integer = 0
        For i As Integer = 0 To 14
            intSuma += If(i Mod 2 = 0, 1, 3) * Val(strSinDigito(i))
        Next
        Return (intSuma + Val(strTarjeta(7))) Mod 10 = 0
    End Function

    <Test>
    Public Sub Crear_da_numeros_nuevos_con_licencia_folio_y_digito()
        Dim frm = Abrir(Of frmRec_AltaClientes)()
        ' The folio is read before any creation. Each Crear takes the next one, so the two cards
        ' carry folio+1 and folio+2.
        Dim intFolio As Integer = Escalar("SELECT VipFol_Num FROM VipFol")
        Clic(frm.CrearToolStripButton)
        Dim strPrimera As String = frm.txtClaveVip.Text
        ' Nuevo clears the form, so the second Crear starts fresh.
        Clic(frm.NuevoToolStripButton)
        Clic(frm.CrearToolStripButton)
        Dim strSegunda As String = frm.txtClaveVip.Text
        ' Without the check digit, a number is the fixed seven-digit prefix followed by the folio
        ' padded to eight digits.
        Assert.AreEqual("3456212" & (intFolio + 1).ToString("00000000"), strPrimera.Remove(7, 1))
        Assert.AreEqual("3456212" & (intFolio + 2).ToString("00000000"), strSegunda.Remove(7, 1))
        Assert.IsTrue(DigitoValido(strPrimera) And DigitoValido(strSegunda))
        frm.Close()
    End Sub
End Class
