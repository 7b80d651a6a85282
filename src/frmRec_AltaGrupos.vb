' Maintains the group catalogue in table VipGpo: a three-character group code is looked up, then
' its description can be inserted, updated or deleted. Typing, padding or picking a code from the
' grid or the lookup dialog sets txtClaveGrupo, whose TextChanged handler runs the lookup once the
' text is three characters long. Leer_Grupo sets bolExisteRegistro, which later makes
' Proceso_grabar choose UPDATE or INSERT. Every change goes through Actualiza_datos, which runs
' whatever SQL the caller put in strDatos. Each save, delete or cancel ends in
' Inicializar_camposTxt, which clears the fields and reloads the grid.
Imports System.Data.SqlClient
Public Class frmRec_AltaGrupos
    Inherits System.Windows.Forms.Form

    Dim claExhibeLogo As New claseExhibeLogo
    Dim cnnBDGpo As New SqlConnection
    Dim cnnBDCli As New SqlConnection
    Dim dapGpo As New SqlDataAdapter
    Dim darGpo As SqlDataReader
    Dim cmdGpo As New SqlCommand
    Dim davGpo As New DataView
    Dim dasGpo As New DataSet
    Dim datGpo As New DataTable()
    Dim strGpo As String
    Dim cmdDatos As New SqlCommand
    Dim strDatos As String
    Dim dapCli As New SqlDataAdapter
    Dim darCli As SqlDataReader
    Dim cmdCli As New SqlCommand
    Dim strCli As String
    Dim bolExiste As Boolean
    Dim claRegSeg As New claseRegistraSeguridad
    Dim bolExisteRegistro As Boolean
    Dim intMensaje As Integer
    Dim Respuesta As Object
    Dim bolError As Boolean
    Dim intI As Integer
    Dim strTemporal As String
    ''' <summary>
    ''' Eleven slots, of which Msg_Error fills indexes 0 to 7; the validators read them, so
    ''' Msg_Error must run before any validation.
    ''' </summary>
    Dim MsgErr(10) As String

#Region " Códido generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Msg_Error runs before Inicializar_camposTxt so the messages exist before any validation; the
    ''' reset also fills the grid before it is resized and shown.
    ''' </summary>
    Private Sub frmVip_AltaGrupos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modClaveGrupo = ""
        Msg_Error()
        Inicializar_camposTxt()
        Dim clalogosierra As LanviVik.claseLogoSierra
        Dim objResizeform As New claseResizeForm
        objResizeform.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdGpo
        objResizeform.ResizeGrid()
        Call CenterToScreen()
        clalogosierra = New LanviVik.claseLogoSierra
        clalogosierra.clase_ExhibeLogo()

        ' A missing logo or icon is ignored so the form still opens.
        Try
            PicLogo.Image = clalogosierra.clase_picLogo1c
        Catch ex As Exception
        End Try

        Try
            Me.Icon = clalogosierra.clase_icon
        Catch ex As Exception
        End Try
        txtClaveGrupo.Focus()
    End Sub
    ''' <summary>
    ''' Clearing the fields here also reloads the grid, because Inicializar_camposTxt calls
    ''' Exhibe_Gpo.
    ''' </summary>
    Private Sub frmVip_AltaGrupos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Inicializar_camposTxt()
        txtClaveGrupo.Focus()
    End Sub

#End Region


    ''' <summary>
    ''' The lookup runs only at exactly three characters. Clearing the box to empty therefore never
    ''' reaches Proceso_claveGrupo, and the key is locked once it has been read.
    ''' </summary>
    Private Sub txtClaveGrupo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClaveGrupo.TextChanged
        If Len(txtClaveGrupo.Text) = 3 Then
            Proceso_claveGrupo()
            txtClaveGrupo.Enabled = False
        End If
    End Sub

    Private Sub txtClaveGrupo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClaveGrupo.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            ' Left-pads the trimmed code with zeros to three characters, e.g. "7" becomes "007".
            ' The new length of 3 raises TextChanged, which performs the lookup.
            txtClaveGrupo.Text = StrDup(3 - Len(txtClaveGrupo.Text.Trim), "0") & txtClaveGrupo.Text.Trim
            txtClaveGrupo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Up or Escape in the description abandons the edit and returns to an empty, editable key.
    ''' </summary>
    Private Sub cstrGrupo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cstrGrupo.KeyUp
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Escape Then
            Inicializar_camposTxt()
            ActivarInactivar_Campos(False)
            txtClaveGrupo.Enabled = True
            txtClaveGrupo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The grid is bound to davGpo, so CurrentRowIndex addresses the same row in the view. Setting
    ''' the three-character code raises TextChanged, which looks the record up again.
    ''' </summary>
    Private Sub grdGpo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdGpo.MouseClick
        If grdGpo.CurrentRowIndex <> -1 Then
            grdGpo.Select(grdGpo.CurrentRowIndex())
            txtClaveGrupo.Text = davGpo.Item(grdGpo.CurrentRowIndex)("aCve").ToString.Trim
            cstrGrupo.Text = davGpo.Item(grdGpo.CurrentRowIndex)("aDes").ToString.Trim
            bolExiste = True
            txtClaveGrupo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' modClaveGrupo is emptied on load; a non-empty value after the modal dialog is copied into
    ''' the key, which can start the lookup.
    ''' </summary>
    Private Sub cmnGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnGpo.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm As New frmRec_ConsultaGrupos()
        frm.ShowDialog()
        frm.Dispose()
        Cursor.Current = Cursors.Default
        If modClaveGrupo <> "" Then
            txtClaveGrupo.Text = modClaveGrupo
        End If
    End Sub

    Private Sub Proceso_grabar()
        If Not (ValidaCampos()) Then
            Exit Sub
        End If
        ' bolExisteRegistro comes from the last Leer_Grupo call; it is true only when a row with
        ' this code was read.
        If bolExisteRegistro Then
            Try
                strGpo = "UPDATE VipGpo SET VipGpo_Des = @Des" & _
                         " WHERE VipGpo_Cve = @Cve"
                dapGpo.UpdateCommand = New SqlCommand(strGpo, cnnBDGpo)
                strDatos = strGpo
                ' Actualiza_datos executes strDatos, so strDatos must hold the UPDATE text before
                ' this call.
                Actualiza_datos(New SqlParameter("@Des", PreparaStr(Me.cstrGrupo.Text)), New SqlParameter("@Cve", PreparaStr(Me.txtClaveGrupo.Text)))
                ' On a database error Actualiza_datos has already shown the message. Exit Try
                ' skips the record-keeping and beep, but the form reset after End If still runs.
                If bolError Then Exit Try
                modClaveGrupo = Me.txtClaveGrupo.Text
                strTipo = "M"
                strActividad = "Modificación: Grupo, " & Me.txtClaveGrupo.Text & ", " & Me.cstrGrupo.Text
                Registra_seguridad()
                Beep()
            Catch exc As Exception
                MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapGpo.Dispose()
            End Try
        Else
            Try
                ' The VALUES list has no column names, so it relies on VipGpo having the code
                ' first and the description second.
                strGpo = "INSERT INTO VipGpo VALUES (@Cve,@Des)"
                dapGpo.InsertCommand = New SqlCommand(strGpo, cnnBDGpo)
                strDatos = strGpo
                Actualiza_datos(New SqlParameter("@Cve", PreparaStr(Me.txtClaveGrupo.Text)), New SqlParameter("@Des", PreparaStr(Me.cstrGrupo.Text)))
                If bolError Then Exit Try
                modClaveGrupo = Me.txtClaveGrupo.Text
                strTipo = "A"
                strActividad = "Alta: Grupo, " & Me.txtClaveGrupo.Text & ", " & Me.cstrGrupo.Text
                Registra_seguridad()
                Beep()
            Catch exc As Exception
                MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapGpo.Dispose()
            End Try
        End If
        ' The form resets whether the save succeeded or not, which also refreshes the grid with
        ' the new data.
        Inicializar_camposTxt()
        ActivarInactivar_Campos(False)
        txtClaveGrupo.Enabled = True
        txtClaveGrupo.Focus()
    End Sub

    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        ActivarInactivar_Campos(False)
        txtClaveGrupo.Enabled = True
        txtClaveGrupo.Focus()
    End Sub

    Private Sub Proceso_borrar()
        ' Message 1 asks Yes/No and leaves the answer in Respuesta. The deletion runs only on Yes,
        ' and the form resets either way.
        intMensaje = 1
        Exhibe_mensaje()
        If Respuesta = vbYes Then
            Try
                strGpo = "DELETE VipGpo WHERE VipGpo_Cve = @Cve"
                dapGpo.DeleteCommand = New SqlCommand(strGpo, cnnBDGpo)
                strDatos = strGpo
                Actualiza_datos(New SqlParameter("@Cve", PreparaStr(Me.txtClaveGrupo.Text)))
                If bolError Then Exit Try
                strTipo = "B"
                strActividad = "Baja: Grupo, " & Me.txtClaveGrupo.Text & ", " & Me.cstrGrupo.Text
                Registra_seguridad()
                Beep()
            Catch exc As Exception
                MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                dapGpo.Dispose()
            End Try
        End If
        Inicializar_camposTxt()
        ActivarInactivar_Campos(False)
        txtClaveGrupo.Enabled = True
        txtClaveGrupo.Focus()
    End Sub

    ''' <summary>
    ''' Valida_ClaveGrupo refuses only an empty code. On success the description and the save/delete
    ''' buttons are enabled before the record is read.
    ''' </summary>
    Private Sub Proceso_claveGrupo()
        If Not (Valida_ClaveGrupo()) Then
            Exit Sub
        End If
        ActivarInactivar_Campos(True)
        Leer_Grupo()
    End Sub

    Private Sub Leer_Grupo()
        Try
            ' Reset first, so a failed or empty lookup leaves the form on the INSERT path.
            bolExisteRegistro = False
            ' The connection is closed and disposed after every use, so its connection string is
            ' assigned again before each Open.
            cnnBDGpo.ConnectionString = modstrcnnBDVIP
            cnnBDGpo.Open()
            strGpo = "SELECT * FROM VipGpo WHERE VipGpo_Cve = @Cve"
            cmdGpo = New SqlCommand(strGpo, cnnBDGpo)
            cmdGpo.Parameters.AddWithValue("@Cve", PreparaStr(txtClaveGrupo.Text))
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDGpo)
            darGpo = cmdGpo.ExecuteReader()
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        ' The second column is read as the description; a NULL makes GetString
                        ' throw, and the box is then left blank.
                        cstrGrupo.Text = (darGpo.GetString(1)).Trim
                    Catch exc As Exception
                        cstrGrupo.Text = ""
                    End Try
                    ' Set even when the description could not be read, so the record is still
                    ' treated as existing.
                    bolExisteRegistro = True
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If Not darGpo Is Nothing Then darGpo.Close()
            cnnBDGpo.Close()
            cnnBDGpo.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Errors are shown here and not rethrown. bolError tells the caller whether to go on to
    ''' its security-log step.
    ''' </summary>
    Private Sub Actualiza_datos(ByVal ParamArray parametros() As SqlParameter)
        ' Cleared on entry, so the flag reflects only this execution.
        bolError = False
        Try
            cnnBDGpo.ConnectionString = modstrcnnBDVIP
            cnnBDGpo.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDGpo)
            ' The caller builds the parameters, so their names must match the placeholders in
            ' strDatos.
            cmdDatos.Parameters.AddRange(parametros)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolError = True
        Finally
            cmdDatos.Dispose()
            cnnBDGpo.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The description and the save and delete buttons are always switched together; a record can
    ''' only be saved or deleted after a key has been looked up.
    ''' </summary>
    Private Sub ActivarInactivar_Campos(ByVal bolValor As Boolean)
        cstrGrupo.Enabled = bolValor
        GuardarToolStripButton.Enabled = bolValor
        CortarToolStripButton.Enabled = bolValor
    End Sub

    Private Sub Inicializar_camposTxt()
        ' Emptying the key raises TextChanged, but a length of 0 does not start a lookup.
        txtClaveGrupo.Text = ""
        cstrGrupo.Text = ""
        txtClaveGrupo.Enabled = True
        cstrGrupo.Enabled = False
        ErrorProv.SetError(txtClaveGrupo, "")
        ErrorProv.SetError(cstrGrupo, "")
        GuardarToolStripButton.Enabled = False
        CortarToolStripButton.Enabled = False
        bolExiste = False
        ' Every reset re-reads the whole list, so the grid and lblReg reflect the latest database
        ' contents.
        Exhibe_Gpo()
        txtClaveGrupo.Focus()
    End Sub

    ''' <summary>
    ''' Fills table "tabGpo" of a new DataSet from vwGpo and binds its DefaultView to the grid.
    ''' grdGpo_MouseClick reads rows by grid index through that same view.
    ''' </summary>
    Private Sub Exhibe_Gpo()
        Try
            cnnBDGpo.ConnectionString = modstrcnnBDVIP
            cnnBDGpo.Open()
            strGpo = "SELECT * FROM vwGpo "
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDGpo)
            dasGpo = New DataSet()
            dapGpo.Fill(dasGpo, "tabGpo")
            datGpo = dasGpo.Tables("tabGpo")
            If Not (dasGpo Is Nothing) Then
                davGpo = dasGpo.Tables("tabGpo").DefaultView
                Enlaza_grid(grdGpo, davGpo)
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapGpo.Dispose()
            dasGpo.Dispose()
            cnnBDGpo.Close()
            cnnBDGpo.Dispose()
        End Try

        ' Runs after the Try, so if loading fails the label shows the count of whatever view
        ' davGpo still holds.
        lblReg.Text = davGpo.Count.ToString

    End Sub

    ''' <summary>
    ''' Blank or all-space text becomes DBNull.Value; anything else is trimmed, so "  AB " is sent
    ''' as "AB".
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As Object
        If strValor.Trim = "" Then
            Return DBNull.Value
        Else
            Return strValor.Trim
        End If
    End Function

    Private Function ValidaCampos() As Boolean
        ' The trimmed text is checked, so a name of only spaces is refused here too.
        If Me.cstrGrupo.Text.Trim = "" Then
            Beep()
            ErrorProv.SetError(cstrGrupo, MsgErr(0))
            Return False
        End If
        ErrorProv.SetError(Me.cstrGrupo, "")
        Return True
    End Function
    ''' <summary>
    ''' Refusal is shown on the key box with message 0.
    ''' </summary>
    Private Function Valida_ClaveGrupo() As Boolean
        If Me.txtClaveGrupo.Text = "" Then
            Beep()
            ErrorProv.SetError(txtClaveGrupo, MsgErr(0))
            Return False
        End If
        ErrorProv.SetError(txtClaveGrupo, "")
        Return True
    End Function
    ''' <summary>
    ''' Checks the description text without trimming and reports message 6 on the key box.
    ''' </summary>
    Private Function Valida_RegistroGrupo() As Boolean
        If Me.cstrGrupo.Text = "" Then
            Beep()
            ErrorProv.SetError(txtClaveGrupo, MsgErr(6))
            Return False
        End If
        ErrorProv.SetError(txtClaveGrupo, "")
        Return True
    End Function
    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de Grupo"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub

    ''' <summary>
    ''' intMensaje selects the dialog: 1 is the delete confirmation, whose answer goes to Respuesta;
    ''' 2 only informs that the record is related.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", "Aviso!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case 2
                MessageBox.Show("El registro está relacionado", "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub

    ''' <summary>
    ''' Any client row with this group code, or a failed query, sets bolExiste.
    ''' CortarToolStripButton_Click then refuses the deletion.
    ''' </summary>
    Private Sub Leer_Cli()
        ' Cleared first, so each delete attempt is decided by a fresh query.
        bolExiste = False
        Try
            cnnBDCli.ConnectionString = modstrcnnBDVIP
            cnnBDCli.Open()
            strCli = "SELECT * FROM VipCli WHERE VipCli_Gpo = @Gpo"
            cmdCli = New SqlCommand(strCli, cnnBDCli)
            cmdCli.Parameters.AddWithValue("@Gpo", PreparaStr(txtClaveGrupo.Text))
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDCli)
            darCli = cmdCli.ExecuteReader()
            ' Only the presence of a row matters; no row is read.
            If darCli.HasRows Then
                bolExiste = True
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message)
            ' A failed query also blocks the deletion.
            bolExiste = True
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If Not darCli Is Nothing Then darCli.Close()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' New simply discards the current entry and returns to an empty key.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Try
            Proceso_cancelar()
        Catch exc As Exception
        End Try
    End Sub

    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Try
            Proceso_grabar()
        Catch exc As Exception
        End Try
    End Sub

    Private Sub CortarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CortarToolStripButton.Click
        ' The client check must run before Proceso_borrar, because bolExiste decides whether the
        ' confirmation is offered at all.
        Leer_Cli()
        If bolExiste = True Then
            MessageBox.Show("No se permite la baja de este registro " & Chr(13) & txtClaveGrupo.Text & " " & cstrGrupo.Text & Chr(13) & "Está asignado a un cliente. ", "Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Try
                Proceso_borrar()
            Catch exc As Exception
            End Try
        End If
    End Sub
End Class
