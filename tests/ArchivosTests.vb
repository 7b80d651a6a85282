Imports System.Reflection

''' <summary>The card writer's file (frmRec_ConsultaClientes) and the vendor tools behind the password (frmRec_AltaClientes).</summary>
Public Class ArchivosTests
    ''' <summary>
    ''' Group 091 and its two cards are recreated so that filtering by 091 yields exactly these two
    ''' cards. The test then checks the layout of the written file: a two-line setup header,
    ''' "[DATA]" at index 15, and from index 18 one block per card.
    ''' </summary>
    <Test>
    Public Sub Crear_escribe_el_archivo_ISO_de_los_filtrados()
        ' Each insert is preceded by a delete, so a row left by an earlier run cannot collide with
        ' it.
        Escalar("DELETE FROM VipGpo WHERE VipGpo_Cve = '091'")
        Escalar("INSERT INTO VipGpo VALUES ('091', 'ISO')")
        For Each strCve In {"9100000000000011", "9100000000000012"}
            Escalar("DELETE FROM VipCli WHERE VipCli_Cve = '" & strCve & "'")
            Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Gpo, VipCli_Nom, VipCli_FecAlt) VALUES ('" & strCve & "', '091', 'ISO', '20230101')")
        Next
        Dim frm = Abrir(Of frmRec_ConsultaClientes)()
        frm.ctxtClaveGrupo.Text = "091"
        ' The Yes answers the confirmation box shown before the file is written.
        Clic(frm.CrearToolStripButton, DialogResult.Yes)
        StringAssert.Contains("Recompensas_2.iso", Mensajes.First)
        Dim strLineas As String() = IO.File.ReadAllLines("/t/SierraDocs/RecompensasISO/Recompensas_2.iso")
        Assert.AreEqual({"[SETUP]", "CARDTYPE =0"}, strLineas.Take(2))
        Assert.AreEqual("[DATA]", strLineas(15))
        ' Each card's block is three lines, prefixed Chr(1), Chr(2) with the number, and Chr(3)
        ' with "No data", followed by two blank lines. The cards appear in number order.
        Assert.AreEqual({Chr(1), Chr(2) & "9100000000000011", Chr(3) & "No data", "", "", Chr(1), Chr(2) & "9100000000000012", Chr(3) & "No data", "", ""}, strLineas.Skip(18))

        ' Moving the output folder aside makes the second creation fail. The Finally moves it back
        ' even if Clic throws, so later tests still find the folder.
        IO.Directory.Move("/t/SierraDocs/RecompensasISO", "/t/SierraDocs/RecompensasISO.aparte")
        Try
            Clic(frm.CrearToolStripButton, DialogResult.Yes)
        Finally
            IO.Directory.Move("/t/SierraDocs/RecompensasISO.aparte", "/t/SierraDocs/RecompensasISO")
        End Try
        ' Clic cleared Mensajes, so these two texts come from the failed run only. The last one
        ' must not be the success report.
        Assert.AreEqual(2, Mensajes.Count)
        Assert.IsFalse(Mensajes.Last.Contains("creado"), Mensajes.Last)
        frm.Close()
    End Sub

    <Test>
    Public Sub La_clave_del_logo_rechaza_una_clave_invalida()
        Dim frm = Abrir(Of frmRec_AltaClientes)()
        ' OnClick is protected, so it is invoked through reflection to raise the logo's Click as a
        ' real click would. Responder types its fixed answer into the password box, and the form
        ' reports it invalid.
        ConRespuestas(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.PicLogo, {EventArgs.Empty}))
        Assert.AreEqual("Contraseña inválida", Mensajes.Single)
        ' After the rejection, both hidden tools must stay hidden.
        Assert.IsFalse(frm.btnAltAut.Visible Or frm.ImportarToolStripButton1.Visible)
        frm.Close()
    End Sub

    <Test>
    Public Sub Importar_da_de_alta_las_tarjetas_validas_y_anota_las_rechazadas()
        ' Every card starting with 92 is cleared, with its movements first, so the counts below
        ' start from zero.
        Escalar("DELETE FROM VipCdx WHERE VipCdx_Cve LIKE '92%'")
        Escalar("DELETE FROM VipCli WHERE VipCli_Cve LIKE '92%'")
        Dim strArchivo As String = "/t/VelmoraDocs/Pdv/Archivos/Rewards_prueba.csv"
        ' Row 1 is complete with 150 points, row 2 has 12 digits, and row 3 holds letters. Row 4
        ' is swiped-style with sentinels and zero points, so 2 of the 4 rows are valid.
        IO.File.WriteAllLines(strArchivo, {"1,9200000000000001,150,0,0,IMPORTADO UNO,5551234,CALLE 1,CIUDAD,uno@correo.example",
                                           "2,920000000001,50", "3,92000000000000AB,50", "4,;9200000000000002?,0,0,0,IMPORTADO DOS"})
        Dim frm = Abrir(Of frmRec_AltaClientes)()
        ' The button normally appears only after the password, so it is shown directly here.
        frm.ImportarToolStripButton1.Visible = True
        ' Responder fills this open-file dialog with ArchivoElegido once its window is visible.
        Dialogo = Campo(Of FileDialog)(frm, "opfExplorador")
        ArchivoElegido = strArchivo
        Clic(frm.ImportarToolStripButton1, DialogResult.Yes)
        StringAssert.StartsWith("Se detectaron 2 tarjetas con error", Mensajes(1))
        Assert.AreEqual("IMPORTADO UNO", Escalar("SELECT VipCli_Nom FROM VipCli WHERE VipCli_Cve = '9200000000000001'"))
        Assert.AreEqual("uno@correo.example", Escalar("SELECT VipCli_Ema FROM VipCli WHERE VipCli_Cve = '9200000000000001'"))
        Assert.AreEqual(150, Escalar("SELECT SUM(VipCdx_Car) FROM VipCdx WHERE VipCdx_Cve = '9200000000000001'"))
        ' The zero-point card is created but gets no movement row.
        Assert.AreEqual(1, Escalar("SELECT COUNT(*) FROM VipCli WHERE VipCli_Cve = '9200000000000002'"))
        Assert.AreEqual(0, Escalar("SELECT COUNT(*) FROM VipCdx WHERE VipCdx_Cve = '9200000000000002'"))
        ' The rejected rows are written with their reasons, one line each, under a header.
        Assert.AreEqual({"REGISTROS  CON  ERROR", "920000000001      No es de 16 dígitos", "92000000000000AB  Sólo números"}, IO.File.ReadAllLines("/t/VelmoraDocs/Pdv/PuntosErr.txt"))
        Assert.AreEqual("A Importación certificados:  Alta de 2 de 4 certificados", UltimaSeguridad())
        frm.Close()
    End Sub

    <Test>
    Public Sub Alta_crea_N_tarjetas_nuevas()
        ' Other tests may also create these cards, so the count is taken before the run and
        ' compared by difference.
        Dim intAntes As Integer = Escalar("SELECT COUNT(*) FROM VipCli WHERE VipCli_Nom = 'RECOMPENSAS'")
        Dim frm = Abrir(Of frmRec_AltaClientes)()
        frm.nudMax.Value = 3
        ' Button.PerformClick does nothing on a control that cannot be selected, so the hidden
        ' button is made visible first.
        frm.btnAltAut.Visible = True
        ConRespuestas(Sub() frm.btnAltAut.PerformClick(), DialogResult.Yes)
        Assert.AreEqual(intAntes + 3, Escalar("SELECT COUNT(*) FROM VipCli WHERE VipCli_Nom = 'RECOMPENSAS'"))
        Assert.AreEqual("P Alta automática: 3 certificados.", UltimaSeguridad())
        frm.Close()
    End Sub
End Class
