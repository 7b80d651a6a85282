''' <summary>Reports (frmRec_ImpReportes through the report stand-in), from each look-up's Imprimir.</summary>
Public Class ReportesTests
    <Test>
    Public Sub Imprimir_grupos_muestra_el_reporte_8()
        ' The row is deleted before it is inserted so the test can run again without a duplicate
        ' key.
        Escalar("DELETE FROM VipGpo WHERE VipGpo_Cve = '071'")
        Escalar("INSERT INTO VipGpo VALUES ('071', 'REPORTADO')")
        Dim frm = Abrir(Of frmRec_ConsultaGrupos)()
        Clic(frm.ImprimirToolStripButton)
        ' Exactly one report must be shown, and its text starts with the company name parameter.
        StringAssert.StartsWith("NombreEmpresa: Tienda de Prueba", Mensajes.Single)
        StringAssert.Contains("071" & vbTab & "REPORTADO", Mensajes.Single)
        ' The group look-up must have set modRep to 8 before opening the report screen.
        Assert.AreEqual(8, modRep)
        ' Printing must also leave a security entry that names the report.
        Assert.AreEqual("R Reporte: Catálogo de Grupos", UltimaSeguridad())
        frm.Close()
    End Sub

    <Test>
    Public Sub Imprimir_clientes_muestra_los_filtrados_con_el_filtro()
        Escalar("DELETE FROM VipCli WHERE VipCli_Cve = '7100000000000001'")
        Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Nom, VipCli_Gpo, VipCli_FecAlt) VALUES ('7100000000000001', 'XIMENA', '000', '20230101')")
        Dim frm = Abrir(Of frmRec_ConsultaClientes)()
        ' The name filter must appear both as a report parameter and in the rows.
        frm.txtNombre.Text = "XIM"
        Clic(frm.ImprimirToolStripButton)
        Dim strReporte As String = Mensajes.Single
        StringAssert.Contains("Mensaje: Antigüedad: De ", strReporte)
        StringAssert.Contains("Nombre: XIM", strReporte)
        StringAssert.Contains("7100000000000001", strReporte)
        ' Every test key has a long run of zeros, so exactly one such line means the filter kept
        ' only XIMENA.
        Assert.AreEqual(1, strReporte.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Count(Function(l) l.Contains("00000000000")))
        Assert.AreEqual("R Reporte: Catálogo de clientes", UltimaSeguridad())
        frm.Close()
    End Sub

    <Test>
    Public Sub Imprimir_resumen_tras_calcular_muestra_el_reporte_2()
        Escalar("DELETE FROM VipCli WHERE VipCli_Cve = '7200000000000001'")
        Escalar("DELETE FROM VipCdx WHERE VipCdx_Cve = '7200000000000001'")
        Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Nom, VipCli_Gpo, VipCli_FecAlt) VALUES ('7200000000000001', 'WENDY', '000', '20230101')")
        ' The '80' inserted here is the value the summary line must show between tabs.
        Escalar("INSERT INTO VipCdx VALUES ('7200000000000001', '20240131', '001', '', '', '', '80', '0', '1')")
        Dim frm = Abrir(Of frmRec_ConsultarRes)()
        ' Calcular runs before Imprimir, because the summary is printed from the calculated
        ' results.
        Clic(frm.CalcularToolStripButton)
        Clic(frm.ImprimirToolStripButton)
        ' Single also checks that the client appears on only one line of the report.
        Dim strLinea As String = Mensajes.Single.Split({vbCrLf, vbLf}, StringSplitOptions.None).Single(Function(l) l.Contains("7200000000000001"))
        StringAssert.StartsWith("NombreEmpresa: Tienda de Prueba", Mensajes.Single)
        StringAssert.Contains(vbTab & "80" & vbTab, strLinea)
        StringAssert.StartsWith("R Reporte: Puntos resumen Antigüedad", UltimaSeguridad())
        frm.Close()
    End Sub

    ''' <summary>
    ''' Report 1 shows modMensaje, report 90 shows modFechas, and report 91 shows the company name.
    ''' </summary>
    <TestCase(1, "Mensaje: movimientos")>
    <TestCase(90, "RangoFechas: enero")>
    <TestCase(91, "NombreEmpresa: Tienda de Prueba")>
    Public Sub Los_demas_reportes_abren_con_modRep_y_modDataView(ByVal intRep As Integer, ByVal strParametro As String)
        Dim datTabla As New DataTable
        datTabla.Columns.Add("aDato")
        datTabla.Rows.Add("RENGLON UNICO")
        ' frmRec_ImpReportes picks the report from modRep and takes its rows from modDataView. The
        ' message and the dates are set in every case, so each case checks only the parameter its
        ' own report uses.
        modRep = intRep
        modDataView = datTabla.DefaultView
        modMensaje = "movimientos"
        modFechas = "enero"
        ConRespuestas(Sub() Call New frmRec_ImpReportes().ShowDialog())
        StringAssert.Contains(strParametro, Mensajes.Single)
        StringAssert.Contains("RENGLON UNICO", Mensajes.Single)
    End Sub
End Class
