Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Many fields act as shared scratch state between a caller and the helper it invokes: strDatos
''' feeds Actualiza_datos, strFol feeds Genera_Folio, strCven comes out of Calcular_DigVer, and
''' strMsg feeds Crear_ArchivoTxt, so each is assigned immediately before the call that reads it.
''' </summary>
Public Class frmRec_AltaClientes
    Private claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Separate connections let a nested lookup run while another connection still has an open
    ''' reader: Leer_Cliente writes the group box, which triggers Leer_Grupo on cnnBDGpo while
    ''' darCli is still reading on cnnBDCli.
    ''' </summary>
    Dim cnnBDCli, cnnBDGpo, cnnBDCdx, cnnBDFol As New SqlConnection
    Dim dapCli As New SqlDataAdapter
    Dim cmdCli As New SqlCommand
    Dim darCli As SqlDataReader
    Dim davCli As New DataView
    Dim datCli As New DataTable
    Dim dasCli As New DataSet
    Dim strCli As String
    Dim dapGpo As New SqlDataAdapter
    Dim darGpo As SqlDataReader
    Dim cmdGpo As New SqlCommand
    Dim strGpo As String
    Dim dapCdx As New SqlDataAdapter
    Dim cmdCdx As New SqlCommand
    Dim darCdx As SqlDataReader
    Dim dasCdx As New DataSet
    Dim strCdx As String
    Dim strDatos As String
    Dim cmdDatos As New SqlCommand
    Dim strFol As String
    Dim cmdFol As New SqlCommand
    Dim bolExiste As Boolean
    ''' <summary>
    ''' The lookup and group-creation dialogs are created with the form; the client lookup is
    ''' recreated by Proceso_consultarClientes whenever a previous use disposed it.
    ''' </summary>
    Dim frmConCliente As New frmRec_ConsultaClientes
    Dim frmConGrupo As New frmRec_ConsultaGrupos
    Dim frmAltaGrupo As New frmRec_AltaGrupos
    Dim strClaveEstado, strFecNacg, strFecAltg, strSexo, strEdoCivil, strStatus As String
    Dim bolExisteVip, bolExistCiu, bolExisteEdo, bolExisteGpo, bolExisteCiudad As Boolean
    Dim intMensaje As Integer
    Dim Respuesta As Object
    Dim bolError, bolPsw As Boolean
    Dim intI As Integer
    Dim strTemporal, strGrupo As String
    ''' <summary>
    ''' Validation texts filled by Msg_Error and shown through ErrorProv; indexes 0 and 6 are the
    ''' ones read in this form.
    ''' </summary>
    Dim MsgErr(10) As String
    Dim strTipoC, strNom, strDom, strCol, strCp, strCiu As String
    Dim strEdo, strTel, strCel, strEma, strGpoX, strTarj As String
    Dim opfExplorador As New OpenFileDialog
    Dim stmRuta As Stream
    Dim intErr, intKont, intAlt As Integer
    Dim strTxt, strLinea, strArch, strPf, strMsg, strLinea2 As String
    ''' <summary>
    ''' Each path starts with the first two characters of the current directory, the drive part such
    ''' as C:, so the documents folder is looked for on the drive the program runs from.
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) & "\VelmoraDocs\Pdv\Archivos\"
    Dim strPathArchErr As String = Mid(CurDir(), 1, 2) & "\VelmoraDocs\Pdv\PuntosErr.txt"
    Dim strPathErr As String = Mid(CurDir(), 1, 2) & "\VelmoraDocs\Pdv\"
    Dim proLoc As New Process
    Dim strDirUti As String = "\Utilerias VELMORA"
    Dim strCon, strNumTar, strFechaG, strPsw As String
    Dim decImp1, decImp2, decImp3, decImp4, decImp As Decimal
    Dim strDes1, strDes2, strDes3, strDes4, strDes5, strDes6, strDes7, strDes8, strDes9, strDes10 As String
    Dim datFec As Date
    ''' <summary>
    ''' bolAut is True only while Alta_Tarjetas runs, and it tells Calcular_DigVer which folio
    ''' method to use.
    ''' </summary>
    Dim bolInter, bolSsl, bolEmail, bolAut, bolOk As Boolean
    Dim intSsl, intK, intSum, intSup, intDig, intFolio, intPc, intJ As Integer
    Dim strCven, strFoln, strFecn As String
    Dim strSuma, strCodBar, strNomCer, strEmail As String
    Dim strVec, strNip As String
    Dim claRegSeg As New claseRegistraSeguridad

    ''' <summary>
    ''' Chooses the program-files folder that Exhibe_Errores later uses and resets the flags that
    ''' the key and batch paths read. It fills the message table before any validation can need it,
    ''' then clears the fields (which also loads the grid through Exhibe_grid) before resizing and
    ''' handing grdCli to the resize helper through mGrd. Logo and icon failures are ignored so a
    ''' missing image does not stop the form from opening.
    ''' </summary>
    Private Sub frmVip_AltaClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the architecture variable reports AMD64, the x86 program-files variable is read
        ' instead, so strPf names the folder where the utilities directory is looked for.
        strPf = System.Environment.GetEnvironmentVariable("processor_architecture")
        If strPf = "AMD64" Then
            strPf = System.Environment.GetEnvironmentVariable("programfiles(x86)")
        Else
            strPf = System.Environment.GetEnvironmentVariable("programfiles")
        End If
        bolOk = True
        modClaveVip = ""
        bolAut = False
        strGrupo = ""
        strTipoC = " "
        Msg_Error()
        Inicializar_camposTxt()
        Dim claResize As New claseResizeForm
        claResize.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdCli
        claResize.ResizeGrid()
        Me.CenterToScreen()
        Dim claLogo As New claseLogoSierra
        claLogo.clase_ExhibeLogo()
        Try
            Me.PicLogo.Image = claLogo.clase_picLogo1c
        Catch ex As Exception
        End Try
        Try
            Me.Icon = claLogo.clase_icon
        Catch ex As Exception
        End Try
        Me.txtClaveVip.Focus()
    End Sub

    ''' <summary>
    ''' Proceso_consultarClientes already loads the chosen key, so the copy here only repeats it
    ''' when a key came back.
    ''' </summary>
    Private Sub mnuVip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVip.Click
        Proceso_consultarClientes()
        If modClaveVip <> "" Then
            Me.txtClaveVip.Text = modClaveVip
        End If
    End Sub

    Private Sub cmnConGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnConGrupo.Click
        Proceso_consultarGrupos()
        Me.ctxtClaveGrupo.Focus()
    End Sub

    Private Sub cmnAltaGrupo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnAltaGrupo.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.frmAltaGrupo.ShowDialog()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.ctxtClaveGrupo.Focus()
    End Sub


    ''' <summary>
    ''' Down or Enter submits the key. bolOk is True only after Proceso_claveCliente accepted a
    ''' numeric key, and only then are the key box and the create button locked, because
    ''' ActivarInactivar_Campos inside that call turned the create button back on.
    ''' </summary>
    Private Sub txtClaveVip_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClaveVip.KeyDown
        Select Case e.KeyCode
            Case Keys.Down, Keys.Enter
                Proceso_claveCliente()
                If bolOk Then
                    txtClaveVip.Enabled = False
                    CrearToolStripButton.Enabled = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Up or Escape in the name box abandons the edit: fields are cleared and disabled, and the
    ''' form goes back to waiting for a key.
    ''' </summary>
    Private Sub ctxtNombre_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtNombre.KeyUp
        Select Case e.KeyCode
            Case Keys.Up, Keys.Escape
                Inicializar_camposTxt()
                ActivarInactivar_Campos(False)
                txtClaveVip.Enabled = True
                CrearToolStripButton.Enabled = True
                txtClaveVip.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Group keys are three characters, so the lookup fires once the third is typed or when
    ''' Leer_Cliente writes a stored group; the empty text set by Inicializar_camposTxt does not
    ''' trigger it.
    ''' </summary>
    Private Sub ctxtClaveGrupo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtClaveGrupo.TextChanged
        If Len(Me.ctxtClaveGrupo.Text) = 3 Then
            Proceso_claveGrupo()
            Me.cmbSexo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter or Down runs the lookup even for a shorter key, so the label is shown or cleared for
    ''' whatever was typed.
    ''' </summary>
    Private Sub ctxtClaveGrupo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtClaveGrupo.KeyDown
        Select Case e.KeyCode
            Case Keys.Down, Keys.Enter
                Proceso_claveGrupo()
                Me.cmbSexo.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Runs on every change, including the ones made by Leer_Cliente and Inicializar_camposTxt, so
    ''' the age label follows the loaded record.
    ''' </summary>
    Private Sub dtpFechaNac_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaNac.ValueChanged
        Calcular_edad()
    End Sub

    Private Sub dtpFechaAlta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFechaAlta.ValueChanged
        Calcular_dias()
    End Sub

    ''' <summary>
    ''' CurrentRowIndex is -1 when the grid has no current row. The row index is used directly on
    ''' davCli, so grid rows are taken to be in the same order as that view, which Exhibe_grid sorts
    ''' by aOrd then aCve.
    ''' </summary>
    Private Sub grdCli_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCli.MouseClick
        If grdCli.CurrentRowIndex = -1 Then
            Exit Sub
        End If
        Me.grdCli.Select(Me.grdCli.CurrentRowIndex)
        Me.txtClaveVip.Text = Me.davCli.Item(Me.grdCli.CurrentRowIndex).Item("aCve").ToString.Trim
        Proceso_Cliente()
    End Sub

    ''' <summary>
    ''' Loads the key already in txtClaveVip and opens it for editing. After
    ''' ActivarInactivar_Campos(True) every editing control and toolbar button is on, so the create
    ''' button is switched back off afterwards.
    ''' </summary>
    Private Sub Proceso_Cliente()
        Leer_Cliente()
        If bolExiste Then
            Me.CortarToolStripButton.Enabled = True
        Else
            Me.CortarToolStripButton.Enabled = False
        End If
        Me.GuardarToolStripButton.Enabled = True
        Me.txtClaveVip.Enabled = False
        ActivarInactivar_Campos(True)
        Me.CrearToolStripButton.Enabled = False
        Me.ctxtNombre.Focus()
    End Sub

    ''' <summary>
    ''' Reads one VipCli row by key into the controls and sets bolExisteVip, which Proceso_grabar
    ''' uses to choose UPDATE or INSERT. Columns are read by position (1 category, 2–10 texts, 11
    ''' group, 12 sex, 13 civil status, 14 birth date, 15 registration date), matching the order of
    ''' the INSERT statements below. Each column has its own Try, so a NULL or badly typed value
    ''' resets only that control. The connection is closed and disposed in Finally, so the next user
    ''' sets its connection string again.
    ''' </summary>
    Private Sub Leer_Cliente()
        Try
            bolExisteVip = False
            ctxtNombre.Text = ""
            ctxtDomicilio.Text = ""
            cnnBDCli.ConnectionString = modstrcnnBDVIP
            cnnBDCli.Open()
            strCli = "SELECT * FROM VipCli WHERE VipCli_Cve = " & PreparaStr(txtClaveVip.Text)
            cmdCli = New SqlCommand(strCli, cnnBDCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDCli)
            darCli = cmdCli.ExecuteReader()
            If darCli.HasRows Then
                If darCli.Read Then
                    Try
                        ' CInt drops leading zeros and spaces, so a stored '01' selects the item
                        ' whose text is '1'; any value that is not a number falls back to the
                        ' first item.
                        cmbCat.Text = CStr(CInt(darCli.GetString(1)))
                    Catch ex As Exception
                        cmbCat.SelectedIndex = 0
                    End Try
                    Try
                        ctxtNombre.Text = darCli.GetString(2).Trim
                    Catch ex As Exception
                        ctxtNombre.Text = ""
                    End Try
                    Try
                        ctxtDomicilio.Text = darCli.GetString(3).Trim
                    Catch ex As Exception
                        ctxtDomicilio.Text = ""
                    End Try
                    Try
                        ctxtColonia.Text = darCli.GetString(4).Trim
                    Catch ex As Exception
                        ctxtColonia.Text = ""
                    End Try
                    Try
                        ctxtCp.Text = darCli.GetString(5).Trim
                    Catch ex As Exception
                        ctxtCp.Text = ""
                    End Try
                    Try
                        ctxtCiudad.Text = darCli.GetString(6).Trim
                    Catch ex As Exception
                        ctxtCiudad.Text = ""
                    End Try
                    Try
                        ctxtEstado.Text = darCli.GetString(7).Trim
                    Catch ex As Exception
                        ctxtEstado.Text = ""
                    End Try
                    Try
                        ctxtTelefono.Text = darCli.GetString(8).Trim
                    Catch ex As Exception
                        ctxtTelefono.Text = ""
                    End Try
                    Try
                        ctxtCelular.Text = darCli.GetString(9).Trim
                    Catch ex As Exception
                        ctxtCelular.Text = ""
                    End Try
                    Try
                        ctxtEmail.Text = darCli.GetString(10).Trim
                    Catch ex As Exception
                        ctxtEmail.Text = ""
                    End Try
                End If
                ' Columns 11 to 15 rely on HasRows and the earlier Read. Setting the group text
                ' raises ctxtClaveGrupo_TextChanged and with it a group lookup on cnnBDGpo.
                Try
                    ctxtClaveGrupo.Text = darCli.GetString(11).Trim
                Catch ex As Exception
                    ' '000' is the one group key that ValidaCampos accepts even without a VipGpo
                    ' row.
                    ctxtClaveGrupo.Text = "000"
                End Try
                Try
                    cmbSexo.SelectedIndex = CInt(darCli.GetString(12))
                Catch ex As Exception
                    cmbSexo.SelectedIndex = 0
                End Try
                Try
                    CmbEdoCivil.SelectedIndex = CInt(darCli.GetString(13))
                Catch ex As Exception
                    CmbEdoCivil.SelectedIndex = 0
                End Try
                Try
                    ' Assigning the pickers raises their ValueChanged events, which refresh the
                    ' age and day-count labels.
                    dtpFechaNac.Value = CDate(darCli.GetDateTime(14))
                Catch ex As Exception
                    dtpFechaNac.Value = Today
                End Try
                Try
                    dtpFechaAlta.Value = CDate(darCli.GetDateTime(15))
                Catch ex As Exception
                    dtpFechaAlta.Value = Today
                End Try
                ' HasRows alone marks the client as existing, so a later save updates the row
                ' instead of inserting one.
                bolExisteVip = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If Not darCli Is Nothing Then darCli.Close()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Existence test for the import loop. It runs on cnnBDCli, which Registrar_tarjetasPuntos
    ''' opened, and closes only the reader, so the same connection can run the INSERT that follows.
    ''' </summary>
    Private Sub Leer_Cliente2()
        Try
            bolExisteVip = False
            strCli = "SELECT * FROM VipCli WHERE VipCli_Cve = " & PreparaStr(strNumTar)
            cmdCli = New SqlCommand(strCli, cnnBDCli)
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDCli)
            darCli = cmdCli.ExecuteReader()
            If darCli.HasRows Then
                If darCli.Read Then
                    bolExisteVip = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If Not darCli Is Nothing Then darCli.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the client lookup modally and disposes it afterwards, which is why it is recreated on
    ''' the next call. An empty modClaveVip after the dialog means nothing was chosen, and the key
    ''' box keeps focus. Otherwise the row is read and the key box is locked, so the key cannot
    ''' change while the record is edited.
    ''' </summary>
    Private Sub Proceso_consultarClientes()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        If frmConCliente.IsDisposed Then
            frmConCliente = New frmRec_ConsultaClientes
        End If
        Me.frmConCliente.ShowDialog()
        frmConCliente.Dispose()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        If modClaveVip = "" Then
            Me.txtClaveVip.Focus()
            Exit Sub
        End If
        Me.txtClaveVip.Text = modClaveVip
        ActivarInactivar_Campos(True)
        Leer_Cliente()
        Me.txtClaveVip.Enabled = False
        Me.CrearToolStripButton.Enabled = False
        Me.ctxtNombre.Focus()
        Me.ctxtNombre.Text = Trim(ctxtNombre.Text)
        Me.ctxtNombre.SelectAll()
    End Sub

    ''' <summary>
    ''' Saves the edited client. ValidaCampos must pass first, and Asignar_Campos then copies the
    ''' controls into the str* fields that the SQL text uses. bolExisteVip from the last
    ''' Leer_Cliente picks UPDATE or INSERT. Whether the statement succeeds or fails, the form is
    ''' cleared and returns to key entry; only on success is an audit entry written, with type M for
    ''' changes and A for new clients.
    ''' </summary>
    Private Sub Proceso_grabar()
        If Not ValidaCampos() Then
            Exit Sub
        End If
        Asignar_Campos()
        Try
            If bolExisteVip Then
                ' The category is stored as the selected index, not the item text.
                Me.strCli = "UPDATE VipCli SET VipCli_Cat = " & PreparaStr(cmbCat.SelectedIndex.ToString) & " ," & _
                               "VipCli_Nom = " & PreparaStr(strNom) & " ," & _
                               "VipCli_Dom = " & PreparaStr(strDom) & " ," & _
                               "VipCli_Col = " & PreparaStr(strCol) & " ," & _
                               "VipCli_Cp = " & PreparaStr(strCp) & " ," & _
                               "VipCli_Ciu = " & PreparaStr(strCiu) & " ," & _
                               "VipCli_Edo = " & PreparaStr(strEdo) & " ," & _
                               "VipCli_Tel = " & PreparaStr(strTel) & " ," & _
                               "VipCli_Cel = " & PreparaStr(strCel) & " ," & _
                               "VipCli_Ema = " & PreparaStr(strEma) & " ," & _
                               "VipCli_Gpo = " & PreparaStr(strGpoX) & " ," & _
                               "VipCli_Sex = " & PreparaStr(strSexo) & " ," & _
                               "VipCli_EdoCiv = " & PreparaStr(strEdoCivil) & " ," & _
                               "VipCli_FecNac = " & PreparaStr(strFecNacg) & " ," & _
                               "VipCli_FecAlt = " & PreparaStr(strFecAltg) & _
                                " WHERE VipCli_Cve = " & PreparaStr(txtClaveVip.Text)
                dapCli.UpdateCommand = New SqlCommand(strCli, cnnBDCli)
                strDatos = strCli
                Actualiza_datos()
                ' Actualiza_datos shows its own error and sets bolError; Exit Try skips the audit
                ' and goes straight to Finally.
                If bolError Then Exit Try
                modClaveVip = txtClaveVip.Text
                strTipo = "M"
                strActividad = "Modificación: Cliente, " & txtClaveVip.Text & ", " & ctxtNombre.Text
                Registra_seguridad()
                Beep()
            Else
                ' VALUES has no column list, so the 17 values must follow the table's column order
                ' exactly. The first 16 match the positions Leer_Cliente reads, and the last is a
                ' string of 100 zero characters.
                strCli = "INSERT INTO VipCli VALUES (" & PreparaStr(txtClaveVip.Text) & "," & _
                           PreparaStr(cmbCat.SelectedIndex.ToString) & "," & _
                           PreparaStr(strNom) & "," & _
                           PreparaStr(strDom) & "," & _
                           PreparaStr(strCol) & "," & _
                           PreparaStr(strCp) & "," & _
                           PreparaStr(strCiu) & "," & _
                           PreparaStr(strEdo) & "," & _
                           PreparaStr(strTel) & "," & _
                           PreparaStr(strCel) & "," & _
                           PreparaStr(strEma) & "," & _
                           PreparaStr(strGpoX) & "," & _
                           PreparaStr(strSexo) & "," & _
                           PreparaStr(strEdoCivil) & "," & _
                           PreparaStr(strFecNacg) & "," & _
                           PreparaStr(strFecAltg) & "," & _
                           PreparaStr(StrDup(100, "0")) & ")"
                dapCli.InsertCommand = New SqlCommand(strCli, cnnBDCli)
                strDatos = strCli
                Actualiza_datos()
                If bolError Then Exit Try
                strTipo = "A"
                strActividad = "Alta: Cliente, " & txtClaveVip.Text & ", " & ctxtNombre.Text
                Registra_seguridad()
                Beep()
            End If
        Catch ex As Exception
            MessageBox.Show("Error al grabar cliente: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
        End Try
        Inicializar_camposTxt()
        ActivarInactivar_Campos(False)
        Me.txtClaveVip.Enabled = True
        Me.CrearToolStripButton.Enabled = True
        Me.txtClaveVip.Focus()
    End Sub

    ''' <summary>
    ''' Copies the edited controls into the fields that Proceso_grabar concatenates. Sex and civil
    ''' status become their list indexes, which Leer_Cliente turns back into SelectedIndex. Both
    ''' dates become eight-digit yyyyMMdd text, a form SQL Server reads the same way under any
    ''' language setting.
    ''' </summary>
    Private Sub Asignar_Campos()
        Try
            strNom = ctxtNombre.Text.Trim
        Catch ex As Exception
            strNom = ""
        End Try
        Try
            strDom = ctxtDomicilio.Text.Trim
        Catch ex As Exception
            strDom = ""
        End Try
        Try
            strCol = ctxtColonia.Text.Trim
        Catch ex As Exception
            strCol = ""
        End Try
        Try
            strCp = ctxtCp.Text.Trim
        Catch ex As Exception
            strCp = ""
        End Try
        Try
            strCiu = ctxtCiudad.Text.Trim
        Catch ex As Exception
            strCiu = ""
        End Try
        Try
            strEdo = ctxtEstado.Text.Trim
        Catch ex As Exception
            strEdo = ""
        End Try
        Try
            strTel = ctxtTelefono.Text.Trim
        Catch ex As Exception
            strTel = ""
        End Try
        Try
            strCel = ctxtCelular.Text.Trim
        Catch ex As Exception
            strCel = ""
        End Try
        Try
            strEma = ctxtEmail.Text.Trim
        Catch ex As Exception
            strEma = ""
        End Try
        Try
            strGpoX = ctxtClaveGrupo.Text.Trim
        Catch ex As Exception
            strGpoX = ""
        End Try
        strSexo = cmbSexo.SelectedIndex.ToString
        strEdoCivil = CmbEdoCivil.SelectedIndex.ToString
        strFecNacg = Format(Me.dtpFechaNac.Value.Date, "yyyyMMdd")
        strFecAltg = Format(Me.dtpFechaAlta.Value.Date, "yyyyMMdd")
    End Sub

    ''' <summary>
    ''' Discards the current edit without saving and returns to key entry.
    ''' </summary>
    Private Sub Proceso_cancelar()
        Inicializar_camposTxt()
        ActivarInactivar_Campos(False)
        Me.txtClaveVip.Enabled = True
        Me.CrearToolStripButton.Enabled = True
        Me.txtClaveVip.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the loaded client after a Yes/No prompt. The movement check runs after the prompt,
    ''' and the DELETE happens only when VipCdx has no row for the key and the answer was Yes. The
    ''' form is reset on every outcome.
    ''' </summary>
    Private Sub Proceso_borrar()
        intMensaje = 1
        Exhibe_mensaje()
        Leer_Cardex()
        If bolExiste = False Then
            ' Respuesta holds a DialogResult and is compared with MsgBoxResult.Yes; both
            ' enumerations give Yes the value 6, so a Yes answer matches.
            If Respuesta = MsgBoxResult.Yes Then
                Try
                    strCli = "DELETE VipCli WHERE VipCli_Cve = " & PreparaStr(txtClaveVip.Text)
                    dapCli.DeleteCommand = New SqlCommand(strCli, cnnBDCli)
                    strDatos = strCli
                    Actualiza_datos()
                    If bolError Then Exit Try
                    dapCli.Dispose()
                    strTipo = "B"
                    strActividad = "Baja: Cliente, " & txtClaveVip.Text & ", " & ctxtNombre.Text
                    Registra_seguridad()
                    Beep()
                Catch ex As Exception
                    MessageBox.Show("Error al borrar cliente: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    dapCli.Dispose()
                End Try
            End If
        Else
            MessageBox.Show("Este registro tiene movimientos. ", "No se permite la baja... ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Inicializar_camposTxt()
        ActivarInactivar_Campos(False)
        Me.txtClaveVip.Enabled = True
        Me.CrearToolStripButton.Enabled = True
        Me.txtClaveVip.Focus()
    End Sub

    ''' <summary>
    ''' Turns the entered or swiped text into a card number in strTarj, accepts it only when it is
    ''' numeric, and then loads it. bolOk starts False, so every early exit reports a rejection to
    ''' the key handler.
    ''' </summary>
    Private Sub Proceso_claveCliente()
        bolOk = False
        If Not Valida_Vip() Then
            Exit Sub
        End If
        ' The first character identifies a swiped format. Example: ';1234567890123456?' starts
        ' with ';' and yields the 16 characters after it.
        Select Case Mid(Me.txtClaveVip.Text, 1, 1)
            Case ";"
                Try
                    strTarj = Mid(Me.txtClaveVip.Text, 2, 16)
                Catch ex As Exception
                    strTarj = ""
                End Try
            ' With '%', a '?' in position 9 marks a short form, so '%1234567?' gives '1234567'.
            ' Otherwise the text before the first '^' is used from its third character, so
            ' '%B1234567890123456^NAME' gives '1234567890123456'.
            Case "%"
                Select Case Mid(Me.txtClaveVip.Text, 9, 1)
                    Case "?"
                        Try
                            strTarj = Mid(Me.txtClaveVip.Text, 2, 7)
                        Catch ex As Exception
                            strTarj = ""
                        End Try
                    Case Else
                        Dim strResult() As String = Split(Me.txtClaveVip.Text, "^")
                        strTarj = Mid(strResult(0), 3)
                End Select
            Case Else
                Try
                    strTarj = Me.txtClaveVip.Text.Trim
                Catch ex As Exception
                    Me.txtClaveVip.Text = ""
                End Try
        End Select
        ' Longer results keep their last 16 characters: for 19 characters, Mid starts at position
        ' 4 and returns characters 4 to 19.
        If Len(strTarj) > 16 Then
            strTarj = Mid(strTarj, Len(strTarj) - 15)
        End If
        ' IsNumeric rejects letters and empty text, so a key of only spaces fails here after
        ' trimming; a rejected key is cleared and focus returns to the key box.
        If Not IsNumeric(strTarj) Then
            Beep()
            MessageBox.Show("Tarjeta no válida.", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            strTarj = ""
            Me.txtClaveVip.Text = ""
            bolOk = False
            ActiveControl = Me.txtClaveVip
            Me.txtClaveVip.Focus()
            Exit Sub
        Else
            Me.txtClaveVip.Text = strTarj
            bolOk = True
        End If
        ' The same path serves new and existing keys; Leer_Cliente tells them apart through
        ' bolExisteVip.
        ActivarInactivar_Campos(True)
        Leer_Cliente()
        ctxtNombre.Focus()
    End Sub

    ''' <summary>
    ''' Runs strDatos as a non-query on its own open/close cycle of cnnBDCli. On failure it shows
    ''' the error and sets bolError, which callers test before auditing; the connection is closed
    ''' and disposed either way.
    ''' </summary>
    Private Sub Actualiza_datos()
        bolError = False
        Try
            cnnBDCli.ConnectionString = modstrcnnBDVIP
            cnnBDCli.Open()
            cmdDatos = New SqlCommand(strDatos, cnnBDCli)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolError = True
        Finally
            cmdDatos.Dispose()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Batch variant: runs strDatos on cnnBDCli without opening or closing it, so the caller opens
    ''' the connection before its loop and closes it afterwards. Each failure is shown and flagged
    ''' in bolError.
    ''' </summary>
    Private Sub Actualiza_datos2()
        bolError = False
        Try
            cmdDatos = New SqlCommand(strDatos, cnnBDCli)
            cmdDatos.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolError = True
        Finally
            cmdDatos.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to its empty key-entry state: it clears every control, removes error marks,
    ''' leaves only the create button enabled, and reloads the grid from the database.
    ''' </summary>
    Private Sub Inicializar_camposTxt()
        Me.txtClaveVip.Text = ""
        cmbCat.SelectedIndex = 0
        Me.ctxtNombre.Text = ""
        Me.ctxtDomicilio.Text = ""
        Me.ctxtColonia.Text = ""
        Me.ctxtCiudad.Text = ""
        Me.ctxtCp.Text = ""
        Me.ctxtEstado.Text = ""
        Me.ctxtTelefono.Text = ""
        Me.ctxtCelular.Text = ""
        Me.ctxtEmail.Text = ""
        Me.ctxtClaveGrupo.Text = ""
        Me.lblGrupo.Text = ""
        Me.cmbSexo.SelectedIndex = 0
        Me.CmbEdoCivil.SelectedIndex = 0
        ' Setting each picker raises ValueChanged, which fills its label; each label is cleared
        ' after its picker is set, so both start empty.
        Me.dtpFechaNac.Value = Today
        Me.lblEdad.Text = ""
        Me.dtpFechaAlta.Value = Today
        Me.lblDias.Text = ""
        Me.cmbCat.SelectedIndex = 0
        ActivarInactivar_Campos(False)
        Me.txtClaveVip.Enabled = True
        ActivarInactivar_Campos(False)
        ErrorProv.SetError(Me.txtClaveVip, "")
        ErrorProv.SetError(Me.ctxtNombre, "")
        ErrorProv.SetError(Me.ctxtDomicilio, "")
        ErrorProv.SetError(Me.ctxtColonia, "")
        ErrorProv.SetError(Me.ctxtCiudad, "")
        ErrorProv.SetError(Me.ctxtCp, "")
        ErrorProv.SetError(Me.ctxtEstado, "")
        ErrorProv.SetError(Me.ctxtTelefono, "")
        ErrorProv.SetError(Me.ctxtCelular, "")
        ErrorProv.SetError(Me.ctxtEmail, "")
        ErrorProv.SetError(Me.ctxtClaveGrupo, "")
        Me.GuardarToolStripButton.Enabled = False
        Me.CortarToolStripButton.Enabled = False
        Me.EnviarToolStripButton.Enabled = False
        Me.CrearToolStripButton.Enabled = True
        ' Reloading on every reset makes saves, deletions and imports appear in the grid.
        Exhibe_grid()
        Me.txtClaveVip.Focus()
    End Sub

    ''' <summary>
    ''' Switches every editing control and all four editing toolbar buttons together, the create
    ''' button included; callers that need the create button in the opposite state set it after this
    ''' call.
    ''' </summary>
    Private Sub ActivarInactivar_Campos(ByVal bolValor As Boolean)
        Me.cmbCat.Enabled = bolValor
        Me.ctxtNombre.Enabled = bolValor
        Me.ctxtDomicilio.Enabled = bolValor
        Me.ctxtColonia.Enabled = bolValor
        Me.ctxtCiudad.Enabled = bolValor
        Me.ctxtCp.Enabled = bolValor
        Me.ctxtEstado.Enabled = bolValor
        Me.ctxtTelefono.Enabled = bolValor
        Me.ctxtCelular.Enabled = bolValor
        Me.ctxtEmail.Enabled = bolValor
        Me.ctxtClaveGrupo.Enabled = bolValor
        Me.cmbSexo.Enabled = bolValor
        Me.CmbEdoCivil.Enabled = bolValor
        Me.dtpFechaNac.Enabled = bolValor
        Me.dtpFechaAlta.Enabled = bolValor
        Me.GuardarToolStripButton.Enabled = bolValor
        Me.CortarToolStripButton.Enabled = bolValor
        Me.EnviarToolStripButton.Enabled = bolValor
        Me.CrearToolStripButton.Enabled = bolValor
    End Sub

    ''' <summary>
    ''' Loads the vwCli view into the DataSet table tabCli and binds that table's default view to
    ''' the grid through Enlaza_grid. If loading fails, davCli keeps its previous view.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            cnnBDCli.ConnectionString = modstrcnnBDVIP
            cnnBDCli.Open()
            strCli = "SELECT * FROM vwCli "
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDCli)
            dasCli = New DataSet
            dapCli.Fill(dasCli, "tabCli")
            datCli = dasCli.Tables("tabCli")
            If Not dasCli Is Nothing Then
                davCli = dasCli.Tables("tabCli").DefaultView()
                Enlaza_grid(grdCli, davCli)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
            dasCli.Dispose()
            cnnBDCli.Close()
            cnnBDCli.Dispose()
        End Try
        ' A second key leaves the view with no single sort column, which mono's DataGrid would look
        ' for among its own on a header click; aOrd is not one of them.
        davCli.Sort = "aOrd, aCve"
        Me.lblReg.Text = davCli.Count.ToString
    End Sub

    ''' <summary>
    ''' Turns a value into a SQL literal for the concatenated statements. Blank or whitespace-only
    ''' text becomes the bare keyword NULL; otherwise single quotes are doubled and the trimmed text
    ''' is quoted, so "ab'c " becomes 'ab''c'. Numeric arguments arrive through implicit conversion
    ''' to String.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return ("NULL")
        End If
        strValor = Replace(strValor, "'", "''")
        Return ("'" & strValor.Trim & "'")
    End Function

    ''' <summary>
    ''' Sets bolExiste when VipCdx has any row for the key in txtClaveVip; deletion is allowed only
    ''' while it stays False. A failed lookup also sets it True, so an unknown state blocks the
    ''' delete.
    ''' </summary>
    Private Sub Leer_Cardex()
        Try
            bolExiste = False
            cnnBDCdx.ConnectionString = modstrcnnBDVIP
            cnnBDCdx.Open()
            strCdx = "SELECT * FROM VipCdx WHERE VipCdx_Cve = " & PreparaStr(txtClaveVip.Text)
            cmdCdx = New SqlCommand(strCdx, cnnBDCdx)
            dapCdx.SelectCommand = New SqlCommand(strCdx, cnnBDCdx)
            darCdx = cmdCdx.ExecuteReader()
            If darCdx.HasRows Then
                bolExiste = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            bolExiste = True
        Finally
            cmdCdx.Dispose()
            dapCdx.Dispose()
            If Not darCdx Is Nothing Then darCdx.Close()
            cnnBDCdx.Close()
            cnnBDCdx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the group and moves focus to the sex list, the next field to fill.
    ''' </summary>
    Private Sub Proceso_claveGrupo()
        Leer_Grupo()
        Me.cmbSexo.Focus()
    End Sub

    ''' <summary>
    ''' Message 1 stores the Yes/No answer in Respuesta for the caller; message 2 is informational
    ''' only.
    ''' </summary>
    Private Sub Exhibe_mensaje()
        Dim strTit As String = "Aviso!"
        Dim strMsg As String
        Select Case intMensaje
            Case 1
                Respuesta = MessageBox.Show("Desea borrar el registro?", strTit, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case 2
                strMsg = "El registro está relacionado"
                MessageBox.Show(strMsg, "Opción no permitida!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub

    ''' <summary>
    ''' Checks what Proceso_grabar needs: a name, a group key, and a group that exists in VipGpo.
    ''' Leer_Grupo is run again so the check uses the current key, and a missing group is accepted
    ''' only for '000', which gets a label of its own. The first failing check marks its control and
    ''' stops.
    ''' </summary>
    Private Function ValidaCampos() As Boolean
        If Me.ctxtNombre.Text = "" Then
            Beep()
            ErrorProv.SetError(Me.ctxtNombre, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(Me.ctxtNombre, "")
        End If
        If Me.ctxtClaveGrupo.Text = "" Then
            Beep()
            ErrorProv.SetError(Me.ctxtClaveGrupo, MsgErr(0))
            Return False
        Else
            ErrorProv.SetError(Me.ctxtClaveGrupo, "")
        End If
        Leer_Grupo()
        If Me.lblGrupo.Text = "" Then
            If Me.ctxtClaveGrupo.Text = "000" Then
                Me.lblGrupo.Text = "GRUPO 000"
            Else
                Beep()
                ErrorProv.SetError(Me.ctxtClaveGrupo, MsgErr(6))
                Return False
            End If
        Else
            ErrorProv.SetError(Me.ctxtClaveGrupo, "")
        End If
        Return True
    End Function

    Private Sub Msg_Error()
        MsgErr(0) = "Este campo requiere información"
        MsgErr(1) = "No se permite la comilla"
        MsgErr(2) = "Sólo números"
        MsgErr(3) = "Sólo letras"
        MsgErr(4) = "Seleccione una fecha"
        MsgErr(5) = "Opción inválida"
        MsgErr(6) = "No existe la clave de ciudad"
        MsgErr(7) = "No existe la tabla de iva"
    End Sub

    ''' <summary>
    ''' Only exact emptiness is tested here; text made only of spaces fails later in the numeric
    ''' check.
    ''' </summary>
    Private Function Valida_Vip() As Boolean
        If Me.txtClaveVip.Text = "" Then
            Beep()
            ErrorProv.SetError(Me.txtClaveVip, MsgErr(0))
            ActivarInactivar_Campos(False)
            Me.txtClaveVip.Focus()
            Return False
        Else
            ErrorProv.SetError(Me.txtClaveVip, "")
            Return True
        End If
    End Function

    ''' <summary>
    ''' Takes the signed-in user from module values, plus the type and text that the caller put in
    ''' strTipo and strActividad just before the call, and has claRegSeg record them.
    ''' </summary>
    Private Sub Registra_seguridad()
        claRegSeg.NumeroUsuario = modClaveUsuarioAcceso
        claRegSeg.NombreUsuario = modNombreUsuarioAcceso
        claRegSeg.Tipo = strTipo
        claRegSeg.Actividad = strActividad
        claRegSeg.Registra_Seguridad()
    End Sub

    ''' <summary>
    ''' Reads the group name for ctxtClaveGrupo into lblGrupo on its own connection, so it can run
    ''' while Leer_Cliente still holds a reader. An empty label afterwards means no group was found,
    ''' which ValidaCampos relies on.
    ''' </summary>
    Private Sub Leer_Grupo()
        Try
            bolExisteGpo = False
            lblGrupo.Text = ""
            cnnBDGpo.ConnectionString = modstrcnnBDVIP
            cnnBDGpo.Open()
            strGpo = "SELECT * FROM VipGpo WHERE VipGpo_Cve = " & PreparaStr(Me.ctxtClaveGrupo.Text)
            cmdGpo = New SqlCommand(strGpo, cnnBDGpo)
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDGpo)
            darGpo = cmdGpo.ExecuteReader()
            If darGpo.HasRows Then
                If darGpo.Read Then
                    Try
                        lblGrupo.Text = darGpo.GetString(1).Trim
                    Catch ex As Exception
                        lblGrupo.Text = ""
                    End Try
                    bolExisteGpo = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If Not darGpo Is Nothing Then darGpo.Close()
            cnnBDGpo.Close()
            cnnBDGpo.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the group lookup modally and reuses it rather than recreating it. An empty
    ''' modClaveGrupo means nothing was chosen. Setting the text can already trigger a lookup
    ''' through TextChanged, and Leer_Grupo runs again here.
    ''' </summary>
    Private Sub Proceso_consultarGrupos()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.frmConGrupo.ShowDialog()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        If modClaveGrupo = "" Then
            Me.ctxtClaveGrupo.Focus()
            Exit Sub
        End If
        Me.ctxtClaveGrupo.Text = modClaveGrupo
        Leer_Grupo()
        Me.cmbSexo.Focus()
        Me.cmbSexo.SelectAll()
    End Sub

    ''' <summary>
    ''' Passes the dates through the module fields mdatFecIni and mdatFecFin to claseCalcularEdad
    ''' and reads the result from mintAnos, so the inputs are set right before the call and the
    ''' result is read right after it.
    ''' </summary>
    Private Sub Calcular_edad()
        mdatFecIni = Me.dtpFechaNac.Value.Date
        mdatFecFin = Now()
        Dim clase_CalcularEdad As New claseCalcularEdad
        clase_CalcularEdad.Calcular_Edad()
        Me.lblEdad.Text = mintAnos.ToString
    End Sub

    ''' <summary>
    ''' Whole days from the registration date to today; a future registration date gives a negative
    ''' number.
    ''' </summary>
    Private Sub Calcular_dias()
        Me.lblDias.Text = CStr(DateDiff(DateInterval.Day, Me.dtpFechaAlta.Value, Today))
    End Sub

    ''' <summary>
    ''' Imports cards from the CSV whose path ImportarToolStripButton1_Click left in strTxt. File 3
    ''' receives the error log and file 2 is the input. One connection is opened for the whole loop
    ''' because Leer_Cliente2 and Actualiza_datos2 expect it open. Each line is validated, checked
    ''' against VipCli and inserted, and it gets an opening VipCdx row when its first amount is
    ''' positive. Rejected lines are logged and counted in intErr, and inserted clients are counted
    ''' in intAlt.
    ''' </summary>
    Private Sub Registrar_tarjetasPuntos()
        Dim aData() As String
        strArch = "PuntosErr.txt"
        intErr = 0
        intAlt = 0
        Try
            ' The old log is removed first; when there is no file, the error is ignored.
            Kill(strPathArchErr)
        Catch ex As Exception
        End Try
        FileOpen(3, strPathArchErr, OpenMode.Output)
        FileOpen(2, strTxt, OpenMode.Input)
        ' The log opens with a heading line, because Crear_ArchivoTxt writes whatever strMsg
        ' holds.
        strMsg = "REGISTROS  CON  ERROR"
        Crear_ArchivoTxt()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        cnnBDCli.ConnectionString = modstrcnnBDVIP
        cnnBDCli.Open()
        While Not EOF(2)
            strLinea = LineInput(2)
            ' Fields by position: 0 is read into strCon, 1 is the card number, 2 to 4 are amounts,
            ' and 5 to 14 are texts. Short lines raise index errors, which each Try turns into an
            ' empty or zero value.
            aData = Split(strLinea, ",")
            Try
                strCon = aData(0).Trim
            Catch ex As Exception
                strCon = ""
            End Try
            Try
                strNumTar = aData(1).Trim
            Catch ex As Exception
                strNumTar = ""
            End Try
            Try
                ' Swipe markers ';' and '?' are removed, so ';1234567890123456?' passes the
                ' 16-digit check.
                strNumTar = Replace(strNumTar, ";", "")
            Catch ex As Exception
            End Try
            Try
                strNumTar = Replace(strNumTar, "?", "")
            Catch ex As Exception
            End Try
            ' Length is checked before digits, so each rejected line logs one reason, and Continue
            ' While skips the insert.
            If Len(strNumTar) <> 16 Then
                strMsg = "No es de 16 dígitos"
                Asignar_Mensaje()
                Continue While
            ElseIf Not IsNumeric(strNumTar) Then
                strMsg = "Sólo números"
                Asignar_Mensaje()
                Continue While
            End If
            ' Amounts convert implicitly from text; text that cannot convert leaves the amount at
            ' zero.
            Try
                decImp1 = aData(2)
            Catch ex As Exception
                decImp1 = 0
            End Try
            Try
                decImp2 = aData(3)
            Catch ex As Exception
                decImp2 = 0
            End Try
            Try
                decImp3 = aData(4)
            Catch ex As Exception
                decImp3 = 0
            End Try
            Try
                strDes1 = aData(5).Trim
            Catch ex As Exception
                strDes1 = ""
            End Try
            Try
                strDes2 = aData(6).Trim
            Catch ex As Exception
                strDes2 = ""
            End Try
            Try
                strDes3 = aData(7).Trim
            Catch ex As Exception
                strDes3 = ""
            End Try
            Try
                strDes4 = aData(8).Trim
            Catch ex As Exception
                strDes4 = ""
            End Try
            Try
                strDes5 = aData(9).Trim
            Catch ex As Exception
                strDes5 = ""
            End Try
            Try
                strDes6 = aData(10).Trim
            Catch ex As Exception
                strDes6 = ""
            End Try
            Try
                strDes7 = aData(11).Trim
            Catch ex As Exception
                strDes7 = ""
            End Try
            Try
                strDes8 = aData(12).Trim
            Catch ex As Exception
                strDes8 = ""
            End Try
            Try
                strDes9 = aData(13).Trim
            Catch ex As Exception
                strDes9 = ""
            End Try
            Try
                strDes10 = aData(14).Trim
            Catch ex As Exception
                strDes10 = ""
            End Try
            ' Keys that already exist are logged as 'Ya existe' and are not overwritten.
            Leer_Cliente2()
            If bolExisteVip Then
                strMsg = "Ya existe"
                Asignar_Mensaje()
                Continue While
            End If
            ' Both date columns get the current date and time as yyyyMMdd HH:mm:ss text.
            strFechaG = Format(Now(), "yyyyMMdd HH:mm:ss")
            ' Uses the same 17-column order as Proceso_grabar, with the CSV texts placed by
            ' position: field 5 goes to the name, 7 to the address, 8 to the city, 6 to the
            ' telephone and 9 to the email. Category, sex and civil status are '0', the group is
            ' '000', and the other columns are NULL.
            strCli = "INSERT INTO VipCli VALUES (" & PreparaStr(strNumTar) & "," & _
                           PreparaStr("0") & "," & _
                           PreparaStr(strDes1) & "," & _
                           PreparaStr(strDes3) & "," & _
                           PreparaStr("") & "," & _
                           PreparaStr("") & "," & _
                           PreparaStr(strDes4) & "," & _
                           PreparaStr("") & "," & _
                           PreparaStr(strDes2) & "," & _
                           PreparaStr("") & "," & _
                           PreparaStr(strDes5) & "," & _
                           PreparaStr("000") & "," & _
                           PreparaStr("0") & "," & _
                           PreparaStr("0") & "," & _
                           PreparaStr(strFechaG) & "," & _
                           PreparaStr(strFechaG) & "," & _
                           PreparaStr(StrDup(100, "0")) & ")"
            dapCli.InsertCommand = New SqlCommand(strCli, cnnBDCli)
            strDatos = strCli
            Actualiza_datos2()
            ' A failed insert is not counted and gets no VipCdx row.
            If bolError Then Continue While
            intAlt = intAlt + 1
            ' The opening-balance row holds the card, the same timestamp, group '000', three NULL
            ' texts, the amount, then 0 and '0'; its result does not change any counter.
            If decImp1 > 0 Then
                strCdx = "INSERT INTO VipCdx VALUES (" & PreparaStr(strNumTar) & "," & _
                               PreparaStr(strFechaG) & "," & _
                               PreparaStr("000") & "," & _
                               PreparaStr("") & "," & _
                               PreparaStr("") & "," & _
                               PreparaStr("") & "," & _
                               PreparaStr(decImp1) & "," & _
                               PreparaStr(0) & "," & _
                               PreparaStr("0") & ")"
                dapCdx.InsertCommand = New SqlCommand(strCdx, cnnBDCli)
                strDatos = strCdx
                Actualiza_datos2()
                dapCdx.Dispose()
            End If
        End While
        ' Both files are closed after the loop, so Exhibe_Errores can open the finished log.
        cnnBDCli.Close()
        cnnBDCli.Dispose()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        FileClose(2)
        FileClose(3)
        ' intKont comes from Calcular_registros and counts every line of the file, so the summary
        ' reads as cards added out of lines read.
        If intAlt > 0 Then
            strMsg = "Alta de " & intAlt.ToString & " de " & intKont.ToString & " certificados"
            strTipo = "A"
            strActividad = "Importación certificados:  " & strMsg
            Registra_seguridad()
        End If
    End Sub

    ''' <summary>
    ''' Counts the lines of strTxt through file number 1 so that the confirmation prompt and the
    ''' import summary can show the total.
    ''' </summary>
    Private Sub Calcular_registros()
        FileOpen(1, strTxt, OpenMode.Input)
        intKont = 0
        While Not EOF(1)
            strLinea = LineInput(1)
            intKont = intKont + 1
        End While
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Opens the error log in the notepad copy under the utilities folder, built from the
    ''' program-files path chosen in Load, and blocks until that window closes.
    ''' </summary>
    Private Sub Exhibe_Errores()
        Try
            proLoc = New Process
            proLoc.StartInfo.FileName = strPf & strDirUti & "\Utilerias de Base de Datos SQL\notepad.exe"
            proLoc.StartInfo.Arguments = strPathArchErr
            proLoc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proLoc.Start()
            proLoc.WaitForExit()
            proLoc.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes strMsg as one line to file number 3, so it may be called only while
    ''' Registrar_tarjetasPuntos has that file open.
    ''' </summary>
    Private Sub Crear_ArchivoTxt()
        strLinea2 = ""
        Try
            strLinea2 = strMsg
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            Print(3, strLinea2)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        PrintLine(3)
    End Sub

    ''' <summary>
    ''' Builds a log line in which the card number is cut or padded with spaces to 16 characters,
    ''' followed by two spaces and the reason. Example: '12345' with 'Sólo números' becomes '12345',
    ''' 11 spaces, two spaces, then the reason.
    ''' </summary>
    Private Sub Asignar_Mensaje()
        If Len(strNumTar) > 16 Then
            strNumTar = Mid(strNumTar, 1, 16)
        End If
        strNumTar += StrDup(16 - Len(strNumTar), " ")
        strMsg = strNumTar & "  " & strMsg
        Crear_ArchivoTxt()
        intErr = intErr + 1
    End Sub

    ''' <summary>
    ''' Same check and effect as PicLogo_Click below.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        strPsw = InputBox("Para uso exclusivo de Velmora...", "Clave de acceso...")
        If strPsw <> ((Now.Year + Now.Month + Now.Day + 1991).ToString) Then
            Beep()
            MessageBox.Show("Contraseña inválida", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolPsw = False
            Exit Sub
        End If
        Me.ImportarToolStripButton1.Visible = True
        Me.nudMax.Visible = True
        Me.btnAltAut.Visible = True
    End Sub

    ''' <summary>
    ''' Encodes str as a 150-by-150 QR code with a margin of 1 and writes it to the fixed image path
    ''' that Enviar_Email attaches. The old image is deleted first, so a failed encoding leaves no
    ''' file, and the email is then not sent rather than carrying an earlier card's code. All errors
    ''' are ignored.
    ''' </summary>
    Public Sub Crear_QrImage(ByVal str As String)
        Try
            Kill(Mid(CurDir(), 1, 2) & "\VelmoraDocs\QRcode_RecVelmora.jpg")
        Catch ex As Exception
        End Try
        Try
            Dim writer As ZXing.BarcodeWriter = New ZXing.BarcodeWriter()
            writer.Format = ZXing.BarcodeFormat.QR_CODE
            writer.Options.Height = 150
            writer.Options.Width = 150
            writer.Options.Margin = 1
            Dim bmp = writer.Write(str)
            ' Saved through a file stream, whose path mono maps like the other file functions.
            Using stmQr As New FileStream(Mid(CurDir(), 1, 2) & "\VelmoraDocs\QRcode_RecVelmora.jpg", FileMode.Create)
                bmp.Save(stmQr, System.Drawing.Imaging.ImageFormat.Png)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Emails the QR image to mEmail using SMTP settings held in module fields. An mSegSmtp of 1
    ''' turns SSL off, and 0 or any other value turns it on. The message is sent only if the
    ''' attachment could be added, and bolInter becomes True only after Send returns; that flag is
    ''' the one result the caller checks, because every error is swallowed.
    ''' </summary>
    Private Sub Enviar_Email()
        Dim att As Net.Mail.Attachment
        Dim objMMD As Net.Mail.MailMessage
        Dim clienteSMTP As Net.Mail.SmtpClient
        Cursor.Current = Cursors.WaitCursor
        Try
            bolInter = False
            Try
                mNomEmp = modNombreEmpresa
            Catch ex As Exception
                mNomEmp = ""
            End Try
            intSsl = mSegSmtp
            Select Case intSsl
                Case 0
                    bolSsl = True
                Case 1
                    bolSsl = False
                Case Else
                    bolSsl = True
            End Select
            Try
                clienteSMTP = New System.Net.Mail.SmtpClient
                clienteSMTP.Credentials = New System.Net.NetworkCredential(mDeEmi, mPswEmi)
                clienteSMTP.Port = mPtoSmtp
                clienteSMTP.Host = mSvrSmtp
                clienteSMTP.EnableSsl = bolSsl
                objMMD = New Net.Mail.MailMessage
                With objMMD
                    .From = New System.Net.Mail.MailAddress(mDeEmi)
                    .To.Add(mEmail)
                    ' mCopia is added as a carbon copy only when it is not empty.
                    If Len(mCopia) > 0 Then
                        .CC.Add(mCopia)
                    End If
                    .Subject = "Tarjeta de recompensas emitida por " & modNombreEmpresa
                    .Body = "Se envía tarjeta de recompensas a " & strNomCer
                    bolEmail = False
                    mRep = Mid(CurDir(), 1, 2) & "\VelmoraDocs\QRcode_RecVelmora.jpg"
                    Try
                        att = New Net.Mail.Attachment(mRep)
                        .Attachments.Add(att)
                        bolEmail = True
                    Catch ex As Exception
                    End Try
                End With
                If bolEmail Then
                    Try
                        clienteSMTP.Send(objMMD)
                        bolInter = True
                        ' Disposing the attachments releases the image file before the next
                        ' Crear_QrImage deletes it.
                        objMMD.Attachments.Dispose()
                    Catch ex As Exception
                    End Try
                End If
                objMMD.Dispose()
                clienteSMTP.Dispose()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a new 16-character card key in strCven. A folio from dbo.sp_FolioVip is zero-padded
    ''' to eight digits and prefixed by licence characters 3–6, a '2' and licence characters 1–2,
    ''' giving 15 characters. A check digit computed from those 15 characters is then inserted as
    ''' character 8.
    ''' </summary>
    Private Sub Calcular_DigVer()
        strFol = "EXEC dbo.sp_FolioVip"
        ' Single creation uses its own connection; the batch loop, with bolAut True, reuses the
        ' open cnnBDFol.
        Select Case bolAut
            Case False
                Genera_Folio()
            Case True
                Genera_Folio2()
        End Select
        ' strFol now holds the padded folio, so 42 becomes '00000042'. The folio must have at most
        ' eight digits, or StrDup receives a negative count.
        strFol = StrDup(8 - Len(intFolio.ToString), "0") & intFolio.ToString
        strCven = Mid(modClaveLicencia, 3, 4) & "2" & Mid(modClaveLicencia, 1, 2) & strFol
        intSum = 0
        intK = 0
        ' Weights alternate 1, 3, 1, 3 starting with 1 on the first character, and Val turns a
        ' non-digit character into 0.
        For intI = 1 To 15
            If intK = 1 Then
                intK = 3
            Else
                intK = 1
            End If
            intSum = intSum + (intK * Val(Mid(strCven, intI, 1)))
        Next
        strSuma = intSum.ToString.Trim
        ' intSup is the next multiple of ten above the sum, built from its leading digits: 87
        ' gives 90 and a digit of 3, and 123 gives 130 and 7. A sum that is already a multiple of
        ' ten, such as 40, gives 50 and a difference of 10, which the next step maps to 0. A
        ' one-digit sum matches neither case and keeps intSup from the previous call.
        Select Case Len(strSuma)
            Case 2
                intSup = (Val(Mid(strSuma, 1, 1)) * 10) + 10
            Case 3
                intSup = (Val(Mid(strSuma, 1, 1)) * 100) + (Val(Mid(strSuma, 2, 1)) * 10) + 10
        End Select
        intDig = intSup - intSum
        If intDig = 10 Then
            intDig = 0
        End If
        ' The digit goes after the first seven characters and ahead of the eight folio digits: 7 +
        ' 1 + 8 = 16 characters.
        strCven = Mid(strCven, 1, 7) & intDig.ToString & Mid(strCven, 8, 8)
    End Sub

    ''' <summary>
    ''' Runs strFol on a connection it opens and disposes, and takes the scalar result as the folio;
    ''' on failure intFolio keeps its previous value.
    ''' </summary>
    Private Sub Genera_Folio()
        Try
            cnnBDFol.ConnectionString = modstrcnnBDVIP
            cnnBDFol.Open()
            cmdFol = New SqlCommand(strFol, cnnBDFol)
            intFolio = CInt(cmdFol.ExecuteScalar())
        Catch ex As Exception
        Finally
            cmdFol.Dispose()
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Batch variant on cnnBDFol, which Alta_Tarjetas opened; the connection is left open for the
    ''' next key.
    ''' </summary>
    Private Sub Genera_Folio2()
        Try
            cmdFol = New SqlCommand(strFol, cnnBDFol)
            intFolio = CInt(cmdFol.ExecuteScalar())
        Catch ex As Exception
        Finally
            cmdFol.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Confirms the batch creation of nudMax cards, with No as the default button.
    ''' </summary>
    Private Sub btnAltAut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAltAut.Click
        Respuesta = MessageBox.Show("Desea dar de alta " & nudMax.Value.ToString & " tarjetas de puntos ?" & vbCr & vbCr & "Confirmar...", "Alta de tarjetas...", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        If Respuesta = MsgBoxResult.Yes Then
            Alta_Tarjetas()
            Beep()
            MessageBox.Show("Archivo " & strArch & " creado...", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Creates nudMax new clients with generated keys. Shared values are prepared once: the name
    ''' comes from the box or defaults to 'RECOMPENSAS', the group from the box or '000', the dates
    ''' from the pickers, and the other texts are empty. bolAut makes Calcular_DigVer reuse
    ''' cnnBDFol, and both connections stay open for the loop. Failed inserts are shown but do not
    ''' stop it, and the audit entry records the requested count. Afterwards the form is reset and
    ''' the batch controls are hidden again.
    ''' </summary>
    Private Sub Alta_Tarjetas()
        Cursor.Current = Cursors.WaitCursor
        bolAut = True
        Try
            strNom = Me.ctxtNombre.Text.Trim
        Catch ex As Exception
            strNom = ""
        End Try
        If strNom = "" Then
            strNom = "RECOMPENSAS"
        End If
        strDom = ""
        strCol = ""
        strCp = ""
        strCiu = ""
        strEdo = ""
        strTel = ""
        strCel = ""
        strEma = ""
        strSexo = "0"
        strEdoCivil = "0"
        strFecAltg = Format(Me.dtpFechaAlta.Value.Date, "yyyyMMdd")
        strFecNacg = Format(Me.dtpFechaNac.Value.Date, "yyyyMMdd")
        Try
            strGpoX = Me.ctxtClaveGrupo.Text.Trim
        Catch ex As Exception
            strGpoX = ""
        End Try
        ' An empty box falls back to group '000', the key that ValidaCampos also accepts without a
        ' VipGpo row.
        If Me.ctxtClaveGrupo.Text = "" Then
            strGpoX = "000"
        End If
        strEmail = ""
        strVec = StrDup(100, "0")
        decImp = 0
        strNip = ""
        cnnBDCli.ConnectionString = modstrcnnBDVIP
        cnnBDCli.Open()
        If bolAut Then
            cnnBDFol.ConnectionString = modstrcnnBDVIP
            cnnBDFol.Open()
        End If
        For intJ = 1 To CInt(nudMax.Value)
            Calcular_DigVer()
            ' Same 17-column order as Proceso_grabar, with the generated key first.
            strCli = "INSERT INTO VipCli VALUES (" & PreparaStr(strCven) & "," & _
                           PreparaStr(cmbCat.SelectedIndex.ToString) & "," & _
                           PreparaStr(strNom) & "," & _
                           PreparaStr(strDom) & "," & _
                           PreparaStr(strCol) & "," & _
                           PreparaStr(strCp) & "," & _
                           PreparaStr(strCiu) & "," & _
                           PreparaStr(strEdo) & "," & _
                           PreparaStr(strTel) & "," & _
                           PreparaStr(strCel) & "," & _
                           PreparaStr(strEma) & "," & _
                           PreparaStr(strGpoX) & "," & _
                           PreparaStr(strSexo) & "," & _
                           PreparaStr(strEdoCivil) & "," & _
                           PreparaStr(strFecNacg) & "," & _
                           PreparaStr(strFecAltg) & "," & _
                           PreparaStr(StrDup(100, "0")) & ")"
            dapCli.InsertCommand = New SqlCommand(strCli, cnnBDCli)
            strDatos = strCli
            Actualiza_datos2()
        Next
        If bolAut Then
            cnnBDFol.Close()
            cnnBDFol.Dispose()
        End If
        cnnBDCli.Close()
        cnnBDCli.Dispose()
        strTipo = "P"
        strActividad = "Alta automática: " & nudMax.Value.ToString & " certificados."
        Registra_seguridad()
        Beep()
        bolAut = False
        Inicializar_camposTxt()
        ActivarInactivar_Campos(False)
        Me.txtClaveVip.Enabled = True
        Me.CrearToolStripButton.Enabled = True
        Me.ImportarToolStripButton1.Visible = False
        Me.nudMax.Visible = False
        Me.btnAltAut.Visible = False
        Me.txtClaveVip.Focus()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Try
            Proceso_cancelar()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Any exception that escapes the save is ignored; Proceso_grabar reports its own database
    ''' errors.
    ''' </summary>
    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click
        Try
            Proceso_grabar()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Movements are checked before asking, and Proceso_borrar checks again after its confirmation,
    ''' so a movement recorded in between still stops the delete.
    ''' </summary>
    Private Sub CortarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CortarToolStripButton.Click
        Leer_Cardex()
        If bolExiste Then
            MessageBox.Show("No se permite la baja de este cliente " & vbCr & _
                            Me.txtClaveVip.Text & " " & Me.ctxtNombre.Text & vbCr & _
                            "Tiene movimientos registrados. ", _
                            "Status", MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
        Else
            Try
                Proceso_borrar()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Emails the loaded card as a QR code. Nothing is sent without a key, and an empty email or
    ''' one without '@' only marks the email box. After a successful send the action is audited as
    ''' type A, with the text cut to 200 characters, and the form is reset.
    ''' </summary>
    Private Sub EnviarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarToolStripButton.Click
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            strCodBar = Me.txtClaveVip.Text.Trim
        Catch ex As Exception
            strCodBar = ""
        End Try
        Try
            strNomCer = ctxtNombre.Text.Trim
        Catch ex As Exception
            strNomCer = ""
        End Try
        Try
            mEmail = Me.ctxtEmail.Text.Trim
        Catch ex As Exception
            mEmail = ""
        End Try
        If strCodBar <> "" Then
            If mEmail <> "" Then
                ' Only the presence of '@' is checked.
                intPc = mEmail.IndexOf("@")
                If intPc = -1 Then
                    Beep()
                    ErrorProv.SetError(Me.ctxtEmail, "Correo electrónico inválido")
                Else
                    My.Forms.frmRec_Enviando.Show("Enviando Email...")
                    Crear_QrImage(strCodBar)
                    Enviar_Email()
                    My.Forms.frmRec_Enviando.Hide()
                    If Not bolInter Then
                        Beep()
                        MessageBox.Show("No se envió el correo electrónico a " & mEmail, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    strTipo = "A"
                    Try
                        strEmail = Me.ctxtEmail.Text.Trim
                    Catch ex As Exception
                        strEmail = ""
                    End Try
                    Try
                        strNomCer = ctxtNombre.Text.Trim
                    Catch ex As Exception
                        strNomCer = ""
                    End Try
                    strMsg = "Alta: Correo enviado a " & Me.txtClaveVip.Text & ", " & strNomCer & ", " & strEmail
                    ' Mid keeps characters 1 to 200 of a longer audit text.
                    If Len(strMsg) > 200 Then
                        strMsg = Mid(strMsg, 1, 200)
                    End If
                    strActividad = strMsg
                    Registra_seguridad()
                    Beep()
                    Proceso_cancelar()
                End If
            Else
                Beep()
                ErrorProv.SetError(Me.ctxtEmail, "Debe indicar un correo electrónico")
            End If
        End If
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Generates a fresh key with Calcular_DigVer, which uses its own connection because bolAut is
    ''' False, and runs it through the normal key path; that path loads the key as a new client when
    ''' no row exists.
    ''' </summary>
    Private Sub CrearToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrearToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Calcular_DigVer()
        Me.txtClaveVip.Text = strCven
        Proceso_claveCliente()
        Me.CrearToolStripButton.Enabled = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lets the user pick a CSV file, checks that it can be opened, counts its lines and, after
    ''' confirmation, imports it. On errors the count is shown and the log is opened in notepad; the
    ''' grid is reloaded either way.
    ''' </summary>
    Private Sub ImportarToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarToolStripButton1.Click
        Try
            Kill(strPathArchErr)
        Catch ex As Exception
        End Try
        opfExplorador.Reset()
        opfExplorador.InitialDirectory = strPathDocs
        opfExplorador.Filter = "csv files (Rewards*.csv)|*.csv|All files (Rewards*.csv)|Rewards*.csv"
        ' Filter index 2 selects the second pair, so only files named Rewards*.csv are listed at
        ' first.
        opfExplorador.FilterIndex = 2
        opfExplorador.RestoreDirectory = True
        If opfExplorador.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                stmRuta = opfExplorador.OpenFile()
            Catch ex As Exception
                Beep()
                MessageBox.Show("El archivo " & opfExplorador.FileName.Trim & " está en uso", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
            If (stmRuta IsNot Nothing) Then
                strTxt = opfExplorador.FileName.Trim
                ' The stream only tests access, so it is closed at once; the path is kept in
                ' strTxt for the line-based readers.
                stmRuta.Close()
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Calcular_registros()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Respuesta = MessageBox.Show("Desea registrar las tarjetas de puntos que contiene el archivo " & vbCr & strTxt & " ?" & _
                    vbCr & "Total: " & intKont.ToString & " tarjetas de puntos" & vbCr & vbCr & _
                    "OBSERVACIONES PARA REGISTRO DE PUNTOS: " & vbCr & _
                    "     Debe ser de 16 dígitos " & vbCr & _
                    "     Debe ser numérico " & vbCr & _
                    "     No debe existir " & vbCr & _
                    "     Registra saldo en puntos " & vbCr & vbCr & _
                        "Confirmar...", "Importación tarjetas de puntos...", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If Respuesta = MsgBoxResult.Yes Then
                    Registrar_tarjetasPuntos()
                    If intErr > 0 Then
                        Beep()
                        MessageBox.Show("Se detectaron " & intErr.ToString & " tarjetas con error. " & vbCr, "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exhibe_Errores()
                    Else
                        Exhibe_grid()
                        Beep()
                        MessageBox.Show("Fueron registrados " & intAlt.ToString & " tarjetas de puntos. " & vbCr, "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    Exhibe_grid()
                    Me.ImportarToolStripButton1.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reveals the batch tools after an access check: the expected code is the sum of today's year,
    ''' month and day plus 1991, written as a whole number. A wrong code leaves them hidden, and
    ''' Alta_Tarjetas hides them again after use.
    ''' </summary>
    Private Sub PicLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicLogo.Click
        strPsw = InputBox("Para uso exclusivo de Velmora...", "Clave de acceso...")
        If strPsw <> ((Now.Year + Now.Month + Now.Day + 1991).ToString) Then
            Beep()
            MessageBox.Show("Contraseña inválida", "No autorizado...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolPsw = False
            Exit Sub
        End If
        Me.ImportarToolStripButton1.Visible = True
        Me.nudMax.Visible = True
        Me.btnAltAut.Visible = True
    End Sub

End Class
