''' <summary>Mail: the card's QR image to one customer (frmRec_AltaClientes), and a message to every filtered customer (frmRec_ConsultaClientes).</summary>
Public Class CorreoTests
    ''' <summary>
    ''' The test mail server stores each received message as one file in this folder.
    ''' </summary>
    Private Const CORREO As String = "/tmp/lanvivik-correo/new"

    ''' <summary>The messages that arrived at the mail server since intAntes.</summary>
    Private Function Llegados(ByVal intAntes As Integer) As List(Of String)
        ' Files are sorted by write time and the intAntes already counted are skipped, so only
        ' messages arriving after Cuantos was called remain.
        Return IO.Directory.GetFiles(CORREO).Select(Function(f) New IO.FileInfo(f)).OrderBy(Function(f) f.LastWriteTimeUtc).Skip(intAntes).Select(Function(f) IO.File.ReadAllText(f.FullName)).ToList
    End Function

    Private Function Cuantos() As Integer
        ' The folder is created first so the count works before the first message arrives.
        IO.Directory.CreateDirectory(CORREO)
        Return IO.Directory.GetFiles(CORREO).Length
    End Function

    ''' <summary>
    ''' The row is replaced, the form opened, and the card loaded with Enter, just as a typed card
    ''' would be.
    ''' </summary>
    Private Function Cliente(ByVal strCve As String, ByVal strEma As String) As frmRec_AltaClientes
        Escalar("DELETE FROM VipCli WHERE VipCli_Cve = '" & strCve & "'")
        Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Nom, VipCli_Gpo, VipCli_Ema) VALUES ('" & strCve & "', 'MARTA', '000', '" & strEma & "')")
        Dim frm = Abrir(Of frmRec_AltaClientes)()
        frm.txtClaveVip.Text = strCve
        ConRespuestas(Sub() Tecla(frm.txtClaveVip, Keys.Enter))
        Return frm
    End Function

    <Test>
    Public Sub Enviar_manda_la_tarjeta_en_QR_al_cliente()
        Dim intAntes As Integer = Cuantos()
        Dim frm = Cliente("8000000000000001", "marta@correo.example")
        Clic(frm.EnviarToolStripButton)
        ' The QR image is written to disk and attached by its file name.
        Assert.IsTrue(IO.File.Exists("/t/VelmoraDocs/QRcode_RecVelmora.jpg"))
        Dim strMensaje As String = Llegados(intAntes).Single
        StringAssert.Contains("To: marta@correo.example", strMensaje)
        StringAssert.Contains("Tarjeta de recompensas emitida por Tienda de Prueba", strMensaje)
        StringAssert.Contains("QRcode_RecVelmora.jpg", strMensaje)
        Assert.AreEqual("A Alta: Correo enviado a 8000000000000001, MARTA, marta@correo.example", UltimaSeguridad())
        frm.Close()
    End Sub

    <Test>
    Public Sub Un_envio_fallido_se_avisa_y_no_se_anota()
        Dim strPto As String = mPtoSmtp
        Dim frm = Cliente("8000000000000003", "marta@correo.example")
        Dim strAntes As String = UltimaSeguridad()
        ' Port "1" makes the SMTP send fail. The Finally restores the port so later tests send
        ' normally.
        mPtoSmtp = "1"
        Try
            Clic(frm.EnviarToolStripButton)
        Finally
            mPtoSmtp = strPto
        End Try
        Assert.AreEqual("No se envió el correo electrónico a marta@correo.example", Mensajes.Single)
        ' A failed send adds nothing to the security log and keeps the card loaded.
        Assert.AreEqual(strAntes, UltimaSeguridad())
        Assert.AreEqual("8000000000000003", frm.txtClaveVip.Text)
        frm.Close()
    End Sub

    ''' <summary>
    ''' An empty address and an address without @ give different errors, and neither sends a
    ''' message.
    ''' </summary>
    <TestCase("", "Debe indicar un correo electrónico")>
    <TestCase("marta.correo.example", "Correo electrónico inválido")>
    Public Sub Correo_ausente_o_sin_arroba_rechazado(ByVal strEma As String, ByVal strError As String)
        Dim intAntes As Integer = Cuantos()
        Dim frm = Cliente("8000000000000002", strEma)
        Clic(frm.EnviarToolStripButton)
        Assert.AreEqual(strError, frm.ErrorProv.GetError(frm.ctxtEmail))
        Assert.AreEqual(intAntes, Cuantos())
        frm.Close()
    End Sub

    <Test>
    Public Sub Enviar_a_los_clientes_filtrados_con_correo()
        Escalar("DELETE FROM VipGpo WHERE VipGpo_Cve = '081'")
        Escalar("INSERT INTO VipGpo VALUES ('081', 'BOLETIN')")
        ' Each string splices card and email into the SQL around the separator "', '".
        ' Substring(0, 16) is the card and Substring(20) is the email, which is empty for the
        ' second card.
        For Each strFila In {"8100000000000001', 'a@correo.example", "8100000000000002', '", "8100000000000003', 'c@correo.example"}
            Escalar("DELETE FROM VipCli WHERE VipCli_Cve = '" & strFila.Substring(0, 16) & "'")
            Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Gpo, VipCli_Nom, VipCli_FecAlt, VipCli_Ema) VALUES ('" & strFila.Substring(0, 16) & "', '081', 'BOLETIN', '20230101', '" & strFila.Substring(20) & "')")
        Next
        Escalar("DELETE FROM VipCli WHERE VipCli_Cve = '8100000000000004'")
        ' The fourth card's address has no @.
        Escalar("INSERT INTO VipCli (VipCli_Cve, VipCli_Gpo, VipCli_Nom, VipCli_FecAlt, VipCli_Ema) VALUES ('8100000000000004', '081', 'ALBA', '20230101', 'alba en correo')")
        Dim intAntes As Integer = Cuantos()
        Dim frm = Abrir(Of frmRec_ConsultaClientes)()
        frm.ctxtClaveGrupo.Text = "081"
        frm.txtAsunto.Text = "Promoción"
        frm.txtMensaje.Text = "Doble de puntos"
        Clic(frm.EnviarToolStripButton, DialogResult.Yes)
        ' Of the 4 filtered cards, the one with no address and the one without @ are skipped, so 2
        ' are sent.
        Assert.AreEqual("Fueron enviados 2 de 4 correos electrónicos", Mensajes.Last)
        Dim lstLlegados = Llegados(intAntes)
        Assert.AreEqual(2, lstLlegados.Count)
        Assert.IsTrue(lstLlegados.All(Function(m) m.Contains("Doble de puntos")))
        frm.Close()
    End Sub
End Class
