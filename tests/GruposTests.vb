''' <summary>Groups (frmRec_AltaGrupos) and the group look-up (frmRec_ConsultaGrupos).</summary>
Public Class GruposTests
    ''' <summary>
    ''' The key is typed and Enter pressed under ConRespuestas, so any box it raises is answered.
    ''' </summary>
    Private Sub Capturar(ByVal frm As frmRec_AltaGrupos, ByVal strCve As String)
        frm.txtClaveGrupo.Text = strCve
        ConRespuestas(Sub() Tecla(frm.txtClaveGrupo, Keys.Enter))
    End Sub

    <Test>
    Public Sub Alta_cambio_y_baja_de_grupo()
        Dim frm = Abrir(Of frmRec_AltaGrupos)()
        Capturar(frm, "21")
        ' The typed "21" is padded to three digits.
        Assert.AreEqual("021", frm.txtClaveGrupo.Text)
        frm.cstrGrupo.Text = "MAYOREO"
        Clic(frm.GuardarToolStripButton)
        Assert.AreEqual("MAYOREO", Escalar("SELECT VipGpo_Des FROM VipGpo WHERE VipGpo_Cve = '021'"))
        Assert.AreEqual("A Alta: Grupo, 021, MAYOREO", UltimaSeguridad())
        ' After the save, the grid is refilled and includes the new group.
        Assert.IsTrue(CType(frm.grdGpo.DataSource, DataView).Cast(Of DataRowView).Any(Function(r) r("aCve") = "021"))

        ' Capturing an existing key loads its description, so the next save is a modification.
        Capturar(frm, "021")
        Assert.AreEqual("MAYOREO", frm.cstrGrupo.Text)
        frm.cstrGrupo.Text = "MENUDEO"
        Clic(frm.GuardarToolStripButton)
        Assert.AreEqual("MENUDEO", Escalar("SELECT VipGpo_Des FROM VipGpo WHERE VipGpo_Cve = '021'"))
        Assert.AreEqual("M Modificación: Grupo, 021, MENUDEO", UltimaSeguridad())

        Capturar(frm, "021")
        Clic(frm.CortarToolStripButton, DialogResult.Yes)
        Assert.AreEqual(0, Escalar("SELECT COUNT(*) FROM VipGpo WHERE VipGpo_Cve = '021'"))
        ' The delete log carries the description the group had when it was deleted.
        Assert.AreEqual("B Baja: Grupo, 021, MENUDEO", UltimaSeguridad())
        frm.Close()
    End Sub

    <Test>
    Public Sub Baja_rechazada_si_un_cliente_tiene_el_grupo()
        ' No delete comes first here; the test relies on Preparar having emptied the tables.
        Escalar("INSERT INTO VipGpo VALUES ('022', 'CON CLIENTE')")
        Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Nom, VipCli_Gpo) VALUES ('9000000000000022', 'CLIENTE 22', '022')")
        Dim frm = Abrir(Of frmRec_AltaGrupos)()
        Capturar(frm, "022")
        Clic(frm.CortarToolStripButton, DialogResult.Yes)
        StringAssert.StartsWith("No se permite la baja", Mensajes.Single)
        Assert.AreEqual(1, Escalar("SELECT COUNT(*) FROM VipGpo WHERE VipGpo_Cve = '022'"))
        frm.Close()
    End Sub

    <Test>
    Public Sub Consulta_devuelve_el_grupo_elegido()
        Escalar("INSERT INTO VipGpo VALUES ('031', 'PRIMERO')")
        Escalar("INSERT INTO VipGpo VALUES ('032', 'SEGUNDO')")
        Dim frm = Abrir(Of frmRec_ConsultaGrupos)()
        Dim davGrupo As DataView = frm.grdGrupo.DataSource
        ' The row is found by its key, because the test does not assume the grid's order.
        frm.grdGrupo.CurrentRowIndex = Enumerable.Range(0, davGrupo.Count).First(Function(i) davGrupo(i)("VipGpo_Cve") = "032")
        Clic(frm.InsertarToolStripButton)
        Assert.AreEqual("032", modClaveGrupo)
    End Sub

    <Test>
    Public Sub Consulta_sin_grupos_abre_y_el_grid_vacio_no_falla_al_tomar_el_foco()
        ' All groups are removed, so the grid opens empty. Giving it focus must not throw, and the
        ' counter must read "0".
        Escalar("DELETE FROM VipGpo")
        Dim frm = Abrir(Of frmRec_ConsultaGrupos)()
        frm.grdGrupo.Focus()
        Application.DoEvents()
        Assert.AreEqual("0", frm.lblReg.Text)
        frm.Close()
    End Sub
End Class
