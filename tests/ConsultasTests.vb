''' <summary>Customer look-up (frmRec_ConsultaClientes) and points summary (frmRec_ConsultarRes).</summary>
Public Class ConsultasTests
    ''' <summary>
    ''' The row is replaced rather than added. The email is built from the name in lower case.
    ''' </summary>
    Private Sub Cliente(ByVal strCve As String, ByVal strNom As String, ByVal strGpo As String, ByVal strSex As String, ByVal strEdoCiv As String, ByVal strNac As String, ByVal strAlt As String)
        Escalar("DELETE FROM VipCli WHERE VipCli_Cve = '" & strCve & "'")
        Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Nom, VipCli_Gpo, VipCli_Sex, VipCli_EdoCiv, VipCli_FecNac, VipCli_FecAlt, VipCli_Ema) VALUES ('" & _
                strCve & "', '" & strNom & "', '" & strGpo & "', '" & strSex & "', '" & strEdoCiv & "', '" & strNac & "', '" & strAlt & "', '" & strNom.ToLower & "@correo.example')")
    End Sub

    Private Function Tarjetas(ByVal grd As DataGrid) As String
        ' Substring(14) keeps the last two digits of each 16-digit card, joined in grid order, for
        ' example "01 02".
        Return String.Join(" ", CType(grd.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("aCve").ToString.Substring(14)))
    End Function

    ''' <summary>
    ''' The fixture runs once. Group 051 feeds the filter test, and group 061 feeds the points
    ''' summary.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub Datos()
        Escalar("DELETE FROM VipGpo WHERE VipGpo_Cve IN ('051', '061')")
        Escalar("INSERT INTO VipGpo VALUES ('051', 'CONSULTA')")
        Escalar("INSERT INTO VipGpo VALUES ('061', 'RESUMEN')")
        Cliente("5100000000000001", "ZAIRA", "051", "1", "1", "19900507", "20200115")
        ' Card …002 turns 16 today. It is the only one matching the current month, and it falls
        ' below a minimum age of 18.
        Cliente("5100000000000002", "ZOE", "051", "0", "0", Format(Today.AddYears(-16), "yyyyMMdd"), "20240601")
        Cliente("6100000000000001", "YOLANDA", "061", "1", "0", "19800101", "20220101")
        Cliente("6100000000000002", "YAEL", "061", "0", "0", "19800101", "20220101")
        Cliente("6100000000000003", "YARA", "061", "0", "0", Format(Today.AddYears(-30).AddDays(1), "yyyyMMdd"), "20220101")
        Escalar("DELETE FROM VipCdx WHERE VipCdx_Cve LIKE '61%'")
        ' The seventh and eighth values are points obtained and points used. Card 61…01 gets
        ' charges of 100 and 50 and one use of 30.
        Escalar("INSERT INTO VipCdx VALUES ('6100000000000001', '20240131', '001', '', '', '', '100', '0', '1')")
        Escalar("INSERT INTO VipCdx VALUES ('6100000000000001', '20240201', '001', '', '', '', '50', '0', '1')")
        Escalar("INSERT INTO VipCdx VALUES ('6100000000000001', '20240202', '001', '', '', '', '0', '30', '1')")
    End Sub

    <Test>
    Public Sub Cada_filtro_reduce_la_lista_y_se_elige_un_cliente()
        Dim frm = Abrir(Of frmRec_ConsultaClientes)()
        frm.ctxtClaveGrupo.Text = "051"
        ' The filters stack on the group filter. Each one is reset before the next, so every
        ' assert isolates one filter.
        Assert.AreEqual("01 02", Tarjetas(frm.grdCli))
        frm.txtNombre.Text = "ZA"
        Assert.AreEqual("01", Tarjetas(frm.grdCli))
        ' The asterisk works as a wildcard, so Z*A still matches only card …01.
        frm.txtNombre.Text = "Z*A"
        Assert.AreEqual("01", Tarjetas(frm.grdCli))
        frm.txtNombre.Text = ""
        ' Non-numeric text in the day box is ignored and leaves both cards.
        frm.cmbDia.Text = "ab"
        Assert.AreEqual("01 02", Tarjetas(frm.grdCli))
        frm.cmbDia.SelectedIndex = 0
        For Each cmb As ComboBox In {frm.cmbSexo, frm.cmbEdoCivil}
            ' Index 2 of sex and of civil status matches the value "1" that only card …01 has.
            cmb.SelectedIndex = 2
            Assert.AreEqual("01", Tarjetas(frm.grdCli), cmb.Name)
            cmb.SelectedIndex = 0
        Next
        ' Day index 7 matches card …01, born on the 7th.
        frm.cmbDia.SelectedIndex = 7
        Assert.AreEqual("01", Tarjetas(frm.grdCli))
        frm.cmbDia.SelectedIndex = 0
        frm.cmbMes.SelectedIndex = Today.Month
        Assert.AreEqual("02", Tarjetas(frm.grdCli))
        frm.cmbMes.SelectedIndex = 0
        frm.nupMin.Value = 18
        Assert.AreEqual("01", Tarjetas(frm.grdCli))
        frm.nupMin.Value = 0
        ' From 2023-01-01 only card …002 remains, because card …001 was enrolled in 2020.
        frm.dtpFecha1.Value = New Date(2023, 1, 1)
        Assert.AreEqual("02", Tarjetas(frm.grdCli))
        ' Insertar hands the selected row's card back to the caller through modClaveVip.
        frm.grdCli.CurrentRowIndex = 0
        Clic(frm.InsertarToolStripButton)
        Assert.AreEqual("5100000000000002", modClaveVip)
    End Sub

    <Test>
    Public Sub La_caja_de_edad_escribe_su_numero_fuera_de_sus_botones()
        Dim frm = Abrir(Of frmRec_ConsultaClientes)()
        Dim txt As Control = frm.nupMin.Controls.OfType(Of TextBox).First
        ' The text box's right edge must not pass the left edge of the other child, the buttons.
        Assert.LessOrEqual(txt.Right, frm.nupMin.Controls.Cast(Of Control).First(Function(c) c IsNot txt).Left)
        frm.Close()
    End Sub

    <Test>
    Public Sub Calcular_resume_los_puntos_y_se_ocultan_los_saldos_en_cero()
        Dim frm = Abrir(Of frmRec_ConsultarRes)()
        frm.ctxtClaveGrupo.Text = "061"
        Clic(frm.CalcularToolStripButton)
        Dim dicFilas = CType(frm.grdCli.DataSource, DataView).Cast(Of DataRowView).ToDictionary(Function(r) r("aCve").ToString)
        Dim filCon = dicFilas("6100000000000001"), filSin = dicFilas("6100000000000002")
        ' For card 61…01: 2 charges totalling 150, 1 use of 30, and a balance of 120 - 30 = 120?
        ' No: 150 - 30 = 120. Card 61…02 has no movements, so all five columns are zero.
        Assert.AreEqual({2, 150, 1, 30, 120}, {filCon("aNcar"), filCon("aCar"), filCon("aNabo"), filCon("aAbo"), filCon("aSal")}.Select(Function(o) CInt(o)).ToArray)
        Assert.AreEqual({0, 0, 0, 0, 0}, {filSin("aNcar"), filSin("aCar"), filSin("aNabo"), filSin("aAbo"), filSin("aSal")}.Select(Function(o) CInt(o)).ToArray)
        ' Card 61…03's birthday is tomorrow, so its age is 29, not 30.
        Assert.AreEqual(29, dicFilas("6100000000000003")("aEdad"))
        ' Checking the box hides rows whose balance is zero.
        frm.chkZro.Checked = True
        Dim lstVisibles = CType(frm.grdCli.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("aCve").ToString).ToList
        CollectionAssert.Contains(lstVisibles, "6100000000000001")
        CollectionAssert.DoesNotContain(lstVisibles, "6100000000000002")
        ' Hiding rows shifts positions, so the index is looked up in the filtered view.
        frm.grdCli.CurrentRowIndex = lstVisibles.IndexOf("6100000000000001")
        Clic(frm.InsertarToolStripButton)
        Assert.AreEqual("6100000000000001", modClaveVip)
    End Sub
End Class
