Imports System.Reflection

''' <summary>Points (frmRec_AltaPuntos): obtained and used, totals, change and delete of a movement.</summary>
Public Class PuntosTests
    ''' <summary>
    ''' The value is typed and Enter pressed, as each field is captured.
    ''' </summary>
    Private Sub Capturar(ByVal txt As TextBox, ByVal strValor As String)
        txt.Text = strValor
        ConRespuestas(Sub() Tecla(txt, Keys.Enter))
    End Sub

    Private Sub DobleClic(ByVal frm As frmRec_AltaPuntos, ByVal intRenglon As Integer)
        ' The cell is set at column 0 of the row, then the protected OnDoubleClick is invoked.
        ' This loads that movement into the capture fields.
        frm.grdCdx.CurrentCell = New DataGridCell(intRenglon, 0)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.grdCdx, {EventArgs.Empty})
    End Sub

    Private Function Totales(ByVal frm As frmRec_AltaPuntos) As String
        ' The three figures are obtained, used and balance, separated by spaces.
        Return frm.lblPunObt.Text & " " & frm.lblPunUti.Text & " " & frm.lblSaldo.Text
    End Function

    <Test>
    Public Sub Puntos_obtenidos_utilizados_cambiados_y_borrados()
        ' No delete comes first; the test relies on the tables Preparar emptied.
        Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Nom, VipCli_Gpo, VipCli_FecAlt) VALUES ('3000000000000001', 'PEDRO', '000', '20240101')")
        Dim frm = Abrir(Of frmRec_AltaPuntos)()
        ' A swiped number with sentinels is accepted and shows the customer's name.
        Capturar(frm.txtCve, ";3000000000000001?")
        Assert.AreEqual("PEDRO", frm.lblNom.Text)
        frm.txtSuc.Text = "001"
        frm.txtCta.Text = "000123"
        frm.txtCaj.Text = "0001"
        frm.txtFol.Text = "000045"
        Capturar(frm.txtPun, "150")
        Clic(frm.GuardarToolStripButton)
        StringAssert.StartsWith("A Alta: Cliente: 1 3000000000000001 PEDRO", UltimaSeguridad())
        StringAssert.EndsWith("Suc:001  Cta:000123  Caj:0001  Fol:000045  Puntos obtenidos:150  Puntos utilizados:0", UltimaSeguridad())
        Capturar(frm.txtPunUti, "40")
        Clic(frm.GuardarToolStripButton)
        ' Each save adds one movement: 150 obtained, then 40 used. This gives a balance of 110
        ' over 2 rows.
        Assert.AreEqual("150 40 110", Totales(frm))
        Assert.AreEqual(2, CInt(frm.lblReg.Text))

        ' Row 0 is the 150 movement. Saving it as 200 modifies that movement, giving 200 - 40 =
        ' 160.
        DobleClic(frm, 0)
        Assert.AreEqual("150", frm.txtPun.Text)
        Assert.AreEqual("001", frm.txtSuc.Text)
        Capturar(frm.txtPun, "200")
        Clic(frm.GuardarToolStripButton)
        Assert.AreEqual("200 40 160", Totales(frm))
        StringAssert.StartsWith("M Modificación: Cliente: 1 3000000000000001 PEDRO", UltimaSeguridad())

        ' Row 1 is the 40 movement. Deleting it leaves 200 0 200 and one row, and the log records
        ' the deleted movement's values.
        DobleClic(frm, 1)
        Clic(frm.BorrarToolStripButton, DialogResult.Yes)
        Assert.AreEqual("200 0 200", Totales(frm))
        Assert.AreEqual(1, Escalar("SELECT COUNT(*) FROM VipCdx WHERE VipCdx_Cve = '3000000000000001'"))
        StringAssert.StartsWith("B Baja: Puntos, Cliente:", UltimaSeguridad())
        StringAssert.EndsWith("Puntos obtenidos:0  Puntos utilizados:40", UltimaSeguridad())
        frm.Close()
    End Sub

    ''' <summary>
    ''' Points both obtained and used, or both zero, are refused with an error on the used box, and
    ''' no row is stored.
    ''' </summary>
    <TestCase("10", "5", "Debe ser puntos obtenidos o utilizados")>
    <TestCase("0", "0", "Los puntos obtenidos y utilizados son cero")>
    Public Sub Ambos_o_ninguno_rechazado(ByVal strObtenidos As String, ByVal strUtilizados As String, ByVal strError As String)
        Escalar("DELETE FROM VipCli WHERE VipCli_Cve = '3000000000000002'")
        Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Nom) VALUES ('3000000000000002', 'LUIS')")
        Dim frm = Abrir(Of frmRec_AltaPuntos)()
        Capturar(frm.txtCve, "3000000000000002")
        frm.txtPun.Text = strObtenidos
        frm.txtPunUti.Text = strUtilizados
        ' The save button is enabled directly so the click reaches the form's validation.
        frm.GuardarToolStripButton.Enabled = True
        Clic(frm.GuardarToolStripButton)
        Assert.AreEqual(strError, frm.ErrorProv.GetError(frm.txtPunUti))
        Assert.AreEqual(0, Escalar("SELECT COUNT(*) FROM VipCdx WHERE VipCdx_Cve = '3000000000000002'"))
        frm.Close()
    End Sub

    <Test>
    Public Sub Enter_sin_clave_deja_la_clave_abierta()
        Dim frm = Abrir(Of frmRec_AltaPuntos)()
        ' Enter with an empty key leaves the key box open for another try.
        Capturar(frm.txtCve, "")
        Assert.IsTrue(frm.txtCve.Enabled)
        frm.Close()
    End Sub

    <Test>
    Public Sub La_pantalla_mas_ancha_cabe_con_sus_textos()
        Dim frm = Abrir(Of frmRec_AltaPuntos)()
        Assert.IsTrue(Screen.PrimaryScreen.WorkingArea.Contains(frm.Bounds), frm.Bounds.ToString)
        ' Every fixed-size label that has text must be at least as wide as that text measured in
        ' the label's own font.
        For Each lbl In Todos(frm).OfType(Of Label).Where(Function(l) Not l.AutoSize AndAlso l.Text <> "")
            Assert.LessOrEqual(TextRenderer.MeasureText(lbl.Text, lbl.Font).Width, lbl.Width, lbl.Name)
        Next
        frm.Close()
    End Sub
End Class
