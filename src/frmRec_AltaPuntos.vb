' Looks up a client by a typed key or a swiped card, lists that client's point movements from
' vwCdx in a grid with earned, used and balance totals, and inserts, updates or deletes one
' movement row in VipCdx. A key goes through Proceso_claveCliente, which extracts a numeric card
' number, reads the client name with Leer_Cliente and then runs Exhibir_Cdx, which loads the grid
' through Exhibe_grid and computes derived columns and sums in Calcular_Totales. Double-clicking a
' grid row copies it into the edit fields and sets bolExisteMov and intCon, so Save then updates
' that row instead of inserting, and Delete targets the same intCon. Writes are built as SQL text
' through PreparaStr, run by Actualiza_datos, which flags failure in bolError, and are then logged
' with Registra_seguridad. After a save or delete the form is reset by Inicializar_filtros and the
' same client is reloaded from strTarj.
Option Strict Off
Option Explicit On 

Imports System.Drawing.Drawing2D

Imports System.Data
Imports System.Data.DataSet
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.OleDb.OleDbDataAdapter
Imports System.Data.OleDb.OleDbCommand
Imports System.Data.SqlClient
Imports System.Data.SqlClient.SqlConnection
Imports System.Data.SqlClient.SqlDataAdapter
Imports System.Data.SqlClient.SqlCommand
Imports System.Data.SqlClient.SqlDataReader

Public Class frmRec_AltaPuntos
    Inherits System.Windows.Forms.Form

#Region "Declaraciones bloque 1ro."

    Private claExhibeLogo As New claseExhibeLogo

    ''' <summary>
    ''' Shared by Exhibe_grid, Leer_Cliente and Actualiza_datos. Each of them sets ConnectionString
    ''' again, opens it, and closes and disposes it in its Finally block, so these calls must run
    ''' one after another and never overlap.
    ''' </summary>
    Private cnnBDVip As New SqlClient.SqlConnection
    ''' <summary>
    ''' Used only by Calcular_Totales, which runs the two SUM queries on it.
    ''' </summary>
    Private cnnBDSum As New SqlClient.SqlConnection

    'Declaraciones de sqls
    Private dapCli As New SqlDataAdapter
    Private darCli As SqlDataReader
    Private cmdCli As New SqlClient.SqlCommand
    Private davCli As New DataView
    Private strCli As String

    ''' <summary>
    ''' dapCdx fills dasCdx in Exhibe_grid. davCdx is the view bound to grdCdx. Calcular_Totales
    ''' replaces it with a view over a copied table, and the double-click handler reads it by the
    ''' grid's row index.
    ''' </summary>
    Private dapCdx As New System.Data.SqlClient.SqlDataAdapter
    Private dasCdx As New DataSet
    Private cmdCdx As New SqlClient.SqlCommand
    ''' <summary>
    ''' Holds the SQL currently in use. It is set to a SELECT before Exhibe_grid and to an INSERT,
    ''' UPDATE or DELETE in Proceso_Grabar and Proceso_Borrar.
    ''' </summary>
    Private strCdx As String
    Private davCdx As New DataView
    Private datCdx As New DataTable

    Private cmdSum As New System.Data.SqlClient.SqlCommand
    Private strSum As String

    ''' <summary>
    ''' Text that Actualiza_datos executes. Callers copy strCdx into it just before the call.
    ''' </summary>
    Private strDatos As String
    Private cmdDatos As New SqlClient.SqlCommand

    Private cnnBDVipFec As New SqlClient.SqlConnection
    Private cmdVip As SqlCommand
    Private strVip As String

    Private datFecha1 As DateTime
    Private datFecha2 As DateTime

    Dim strFiltro As String
    Dim intI As Integer
    Dim intJ As Integer
    Dim intRenglon As Integer = -1
    Dim intCol As Integer = -1
    Dim intColAnt As Integer = -1
    Dim strColSort As String
    Dim bolExisteRegistro As Boolean
    Dim decTot(5) As Decimal
    Dim intMax As Integer = 5
    Dim ctrStrTot(5) As String
    Dim strFilFecha As String
    Dim strFilFactura As String
    Dim strFilVip As String
    Dim strFilTotal As String
    Dim strFilCiudad As String
    Dim strFilStatus As String
    Dim strImpIni As String
    Dim strImpFin As String
    Dim strFacIni As String
    Dim strFacFin As String
    Dim dr1 As DataRow
    Dim dr2 As DataRow

#End Region

#Region "Declaraciones bloque 2do."

    Dim strFacMin As String = "EXEC dbo.sp_Min_Facturas"
    Dim strFacMax As String = "EXEC dbo.sp_Max_Facturas"
    Dim cmdFac As New SqlClient.SqlCommand
    Dim strFac As String
    Dim intFacMin As Integer
    Dim intFacMax As Integer
    Dim intFac As Integer
    Dim decPorc As Decimal
    Dim strFilRangoEdad As String
    Dim strFilRangoFechas As String
    Dim strFilTipo As String
    Dim strFilSexo As String
    Dim strFilEdoCivil As String
    Dim strFilVerif As String
    Dim strFilGrupo As String
    Dim strFilEstado As String
    Dim strFilDia As String
    Dim strFilMes As String
    Dim strFilSuc As String
    Dim strFecha1 As String
    Dim strFecha2 As String
    Dim strFilNom As String
    Dim bolExisteGpo As Boolean
    Dim bolExisteCli As Boolean
    Dim bolExisteMov As Boolean
    ''' <summary>
    ''' bolOk becomes True only after Proceso_claveCliente has accepted a numeric key. bolError is
    ''' set by Actualiza_datos and checked by the callers to skip the audit entry.
    ''' </summary>
    Dim bolOk, bolError As Boolean
    Dim decCar As Decimal
    Dim decAbo As Decimal
    Dim decTotCar As Decimal
    Dim decTotAbo As Decimal
    Dim decSal As Decimal
    Dim datFecNac As Date
    Dim datFecAlt As Date
    Dim intEdad As Integer
    Dim intDias As Integer
    Dim intDia As Integer
    Dim intMes As Integer
    Dim intCon As Integer
    ''' <summary>
    ''' Receives the copy of the view's rows that the grid shows after Calcular_Totales.
    ''' </summary>
    Dim datTabla As New DataTable
    ''' <summary>
    ''' Client key used as the filter in every vwCdx and VipCdx query. It is set from txtCve only
    ''' after the card number has been extracted.
    ''' </summary>
    Dim strCve As String
    Dim strSuc As String
    Dim strCta As String
    Dim strCaj As String
    Dim strFol As String
    Dim strFechaG As String
    Dim strSta As String
    ''' <summary>
    ''' Last accepted card number. The save and delete handlers put it back into txtCve so the
    ''' client is reloaded after Inicializar_filtros has cleared the form.
    ''' </summary>
    Dim strTarj As String
    Dim strNom As String
    Dim datFec As Date
    Dim decPun As Decimal
    ''' <summary>
    ''' Receives the DialogResult from MessageBox.Show. With Option Strict Off it is compared
    ''' late-bound with MsgBoxResult.Yes; both enums give Yes the value 6.
    ''' </summary>
    Dim Respuesta As Object

#End Region

    ''' <summary>
    ''' Startup order: the shared filter and sort values are cleared, the form is reset to key
    ''' entry, then the form and grid are resized and centred, and the logo and icon are loaded.
    ''' </summary>
    Private Sub frmVip_AltaPuntos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''Variables globales modStrFiltro y modStrSort que se usan en varios forms
        ''para indicar las opciones de filtros y ordenamiento de un browse
        modStrFiltro = ""
        modStrSort = ""
        bolOk = True
        ' Leaves the form ready for key entry. The grid is bound to a vwCdx query for the
        ' placeholder key "xxxx".
        Inicializar_filtros()

        'Reajusta tamaño del form de acuerdo a la resolución y ancho/alto definido en el módulo
        Dim claResize As New claseResizeForm
        claResize.ResizeForm(Me, mWidht, mHeight)

        'Reajusta tamaño del grid de acuerdo a la resolución
        mGrd = grdCdx
        claResize.ResizeGrid()

        Me.CenterToScreen()

        'Extrae datos para logo
        ''---------------------------------------------------------------------
        Dim claLogo As New claseLogoSierra
        claLogo.clase_ExhibeLogo()
        ' If the logo cannot be loaded, the picture box keeps its default and the form still
        ' opens. The same holds for the icon below.
        Try
            PicLogo.Image = claLogo.clase_picLogo1c
        Catch exc As Exception
        End Try

        Try
            Me.Icon = claLogo.clase_icon
        Catch exc As Exception
        End Try
        ''---------------------------------------------------------------------
        txtCve.Focus()
    End Sub
#Region "Subrutinas para filtros de Cliente"
    ''' <summary>
    ''' Enter or Down arrow submits the key. The field is locked only when bolOk shows the key was
    ''' accepted, so a rejected key stays editable.
    ''' </summary>
    Private Sub txtCve_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCve.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            Proceso_claveCliente()
            If bolOk Then txtCve.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the client lookup dialog and reads its choice from modClaveVip after the dialog
    ''' closes. An empty value means nothing was chosen and focus returns to the key box.
    ''' </summary>
    Private Sub cnmConCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnmConCli.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frm As New frmRec_ConsultaClientes
        frm.ShowDialog()
        frm.Dispose()
        Cursor.Current = Cursors.Default
        If modClaveVip = "" Then
            txtCve.Focus()
        Else
            txtCve.Text = modClaveVip
            Proceso_claveCliente()
            txtCve.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Once the box holds MaxLength characters, the value is kept and focus jumps ahead. The fields
    ''' chain Suc, Cta, Caj, Fol and then Pun, so a full entry advances without a key press.
    ''' </summary>
    Private Sub txtSuc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuc.TextChanged
        If Len(txtSuc.Text) = txtSuc.MaxLength Then
            strSuc = txtSuc.Text
            txtCta.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Left-pads with zeros to three digits, so "7" becomes "007". If the padded length equals
    ''' MaxLength, the TextChanged handler then advances the focus.
    ''' </summary>
    Private Sub txtSuc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSuc.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtSuc.Text = StrDup(3 - Len(txtSuc.Text), "0") & txtSuc.Text
        End If
    End Sub
    ''' <summary>
    ''' Enter, Tab and Escape are swallowed so no character reaches the box. Digits and control
    ''' characters such as Backspace pass through, and everything else is discarded. The other
    ''' KeyPress handlers below apply the same filter.
    ''' </summary>
    Private Sub txtSuc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSuc.KeyPress

        'Cancela la tecla return o tab
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True

            'Da formato a solo captura números
            'Sólo permite entrar números
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If

    End Sub

    Private Sub txtCta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCta.TextChanged
        If Len(txtCta.Text) = txtCta.MaxLength Then
            strCta = txtCta.Text
            txtCaj.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Left-pads to six digits, so "123" becomes "000123".
    ''' </summary>
    Private Sub txtCta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCta.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtCta.Text = StrDup(6 - Len(txtCta.Text), "0") & txtCta.Text
        End If
    End Sub
    Private Sub txtCta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCta.KeyPress

        'Cancela la tecla return o tab
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True

            'Da formato a solo captura números
            'Sólo permite entrar números
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If

    End Sub
    Private Sub txtCaj_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCaj.TextChanged
        If Len(txtCaj.Text) = txtCaj.MaxLength Then
            strCaj = txtCaj.Text
            txtFol.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Left-pads to four digits, so "12" becomes "0012".
    ''' </summary>
    Private Sub txtCaj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCaj.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtCaj.Text = StrDup(4 - Len(txtCaj.Text), "0") & txtCaj.Text
        End If
    End Sub
    Private Sub txtCaj_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCaj.KeyPress

        'Cancela la tecla return o tab
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True

            'Da formato a solo captura números
            'Sólo permite entrar números
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If

    End Sub
    Private Sub txtFol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFol.TextChanged
        If Len(txtFol.Text) = txtFol.MaxLength Then
            strFol = txtFol.Text
            txtPun.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Left-pads to six digits, in the same way as the account field.
    ''' </summary>
    Private Sub txtFol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFol.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            txtFol.Text = StrDup(6 - Len(txtFol.Text), "0") & txtFol.Text
        End If
    End Sub
    Private Sub txtFol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFol.KeyPress

        'Cancela la tecla return o tab
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True

            'Da formato a solo captura números
            'Sólo permite entrar números
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Empty or non-numeric text counts as 0. A positive value forces the used points to zero and
    ''' enables Save, because a movement is either earned or used. Zero instead re-enables the
    ''' used-points box. The "00#" format shows at least three digits, so 5 becomes "005" and 12.7
    ''' becomes "013".
    ''' </summary>
    Private Sub txtPun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPun.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decCar = CDec(txtPun.Text)
            Catch ex As Exception
                decCar = 0
            End Try

            If decCar > 0 Then
                decAbo = 0
                txtPunUti.Text = "0"
                GuardarToolStripButton.Enabled = True
            Else
                txtPunUti.Enabled = True
            End If
            txtPun.Text = Format(decCar, "00#")
            txtPunUti.Focus()
        End If
    End Sub
    Private Sub txtPun_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPun.KeyPress

        'Cancela la tecla return o tab
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True

            'Da formato a solo captura números
            'Sólo permite entrar números
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Mirrors the earned-points handler. A positive value clears the earned points and enables
    ''' Save. The "##0" format shows 0 as "0" and 12.7 as "13".
    ''' </summary>
    Private Sub txtPunUti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPunUti.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Try
                decAbo = CDec(txtPunUti.Text)
            Catch ex As Exception
                decAbo = 0
            End Try

            If decAbo > 0 Then
                decCar = 0
                txtPun.Text = "0"
                GuardarToolStripButton.Enabled = True
            Else
                txtPun.Enabled = True
            End If
            txtPunUti.Text = Format(decAbo, "##0")
            txtPun.Focus()
        End If
    End Sub
    Private Sub txtPunUti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPunUti.KeyPress

        'Cancela la tecla return o tab
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(9) Or e.KeyChar = Chr(27) Then
            e.Handled = True

            'Da formato a solo captura números
            'Sólo permite entrar números
        ElseIf Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Then

        Else
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' CurrentRowIndex is -1 when the grid has no current row, so nothing is highlighted in that
    ''' case.
    ''' </summary>
    Private Sub grdCdx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.Click
        If grdCdx.CurrentRowIndex <> -1 Then
            grdCdx.Select(grdCdx.CurrentRowIndex)
        End If
    End Sub
    ''' <summary>
    ''' Copies the current row into the edit fields. It sets bolExisteMov and intCon so that Save
    ''' issues an UPDATE of that VipCdx_Con and Delete targets it. Save stays disabled until a
    ''' points box is confirmed again with Enter. Any unreadable column, such as a DBNull value,
    ''' falls back to an empty or zero value.
    ''' </summary>
    Private Sub grdCdx_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCdx.DoubleClick
        If grdCdx.CurrentRowIndex <> -1 Then
            bolExisteMov = True
            grdCdx.Select(grdCdx.CurrentRowIndex)

            intI = grdCdx.CurrentRowIndex

            Try
                ' A missing aCon leaves intCon at 0, and the update or delete then filters on
                ' VipCdx_Con = '0'.
                intCon = davCdx.Item(grdCdx.CurrentRowIndex)("aCon")
            Catch exc As Exception
                intCon = 0
            End Try

            BorrarToolStripButton.Enabled = True
            GuardarToolStripButton.Enabled = False

            Try
                ' dtpFec.MaxDate is today, as set by Inicializar_filtros. A stored date after
                ' today therefore raises an error, and the picker shows today instead.
                dtpFec.Value = davCdx.Item(intI)("aFec")
            Catch exc As Exception
                dtpFec.Value = Today().Date
            End Try

            Try
                txtSuc.Text = davCdx.Item(intI)("aSuc")
            Catch exc As Exception
                txtSuc.Text = ""
            End Try

            Try
                txtCta.Text = davCdx.Item(intI)("aCta")
            Catch exc As Exception
                txtCta.Text = ""
            End Try

            Try
                txtCaj.Text = davCdx.Item(intI)("aCaj")
            Catch exc As Exception
                txtCaj.Text = ""
            End Try

            Try
                txtFol.Text = CStr(davCdx.Item(intI)("aFol"))
            Catch exc As Exception
                txtFol.Text = ""
            End Try

            ' decCar and decAbo carry the movement's points into the security log of a delete.
            Try
                decCar = CDec(davCdx.Item(intI)("aCar"))
                txtPun.Text = Format(decCar, "##0")
            Catch exc As Exception
                decCar = 0
                txtPun.Text = "0"
            End Try

            Try
                decAbo = CDec(davCdx.Item(intI)("aAbo"))
                txtPunUti.Text = Format(decAbo, "##0")
            Catch exc As Exception
                decAbo = 0
                txtPunUti.Text = "0"
            End Try
            Try
                ' The aStaMan value appears only in the audit text of a delete; Proceso_Grabar
                ' overwrites it with "1" before saving.
                strSta = CStr(davCdx.Item(intI)("aStaMan"))
            Catch exc As Exception
                strSta = "0"
            End Try

            ActivarInactivar_Campos(True)

        End If
    End Sub
#End Region
    ''' <summary>
    ''' Exhibe_grid must run first, because Calcular_Totales works on the davCdx view that
    ''' Exhibe_grid sets.
    ''' </summary>
    Private Sub Exhibir_Cdx()
        ''------------------------------------------------------------------
        ''Exhibición de datos en el grid tablacdx (cargos y abonos)
        ''------------------------------------------------------------------
        strCdx = "SELECT * FROM vwCdx WHERE aCve = " & PreparaStr(strCve)
        Exhibe_grid()
        Calcular_Totales()

    End Sub
    ''' <summary>
    ''' Re-reads every field rather than using the values captured by TextChanged, so edits made
    ''' after the auto-advance are included. The date is sent as eight digits in the form yyyyMMdd,
    ''' with no separators.
    ''' </summary>
    Private Sub Proceso_Grabar()
        Try
            ''Captura información
            ''----------------------------------------------------
            Try
                strCve = txtCve.Text
            Catch exc As Exception
                strCve = ""
            End Try

            strFechaG = Format(dtpFec.Value.Date, "yyyyMMdd")
            Try
                strSuc = txtSuc.Text
            Catch exc As Exception
                strSuc = ""
            End Try

            Try
                strCta = txtCta.Text
            Catch exc As Exception
                strCta = ""
            End Try
            Try
                strCaj = txtCaj.Text
            Catch exc As Exception
                strCaj = ""
            End Try

            Try
                strFol = txtFol.Text
            Catch exc As Exception
                strFol = ""
            End Try

            Try
                decCar = CDec(txtPun.Text)
            Catch exc As Exception
                decCar = 0
            End Try

            Try
                decAbo = CDec(txtPunUti.Text)
            Catch exc As Exception
                decAbo = 0
            End Try

            ' Every save writes "1" to VipCdx_StaMan, and the same value opens the audit message.
            strSta = "1"

            ' True only after a grid double-click, and reset to False by Inicializar_filtros. It
            ' chooses between UPDATE and INSERT.
            If bolExisteMov Then
                ' PreparaStr quotes every value, so numbers are sent as text: 15 points becomes
                ' '15'. Zero becomes '0', not NULL, because "0" is not blank.
                strCdx = "UPDATE VipCdx SET VipCdx_Cve = " & PreparaStr(strCve) & _
                " ,VipCdx_Fec = " & PreparaStr(strFechaG) & " ,VipCdx_Suc = " & PreparaStr(strSuc) & _
                " ,VipCdx_Cta = " & PreparaStr(strCta) & " ,VipCdx_Caj = " & PreparaStr(strCaj) & _
                " ,VipCdx_Fol = " & PreparaStr(strFol) & " ,VipCdx_Car = " & PreparaStr(CStr(decCar)) & _
                " ,VipCdx_Abo = " & PreparaStr(CStr(decAbo)) & " ,VipCdx_StaMan = " & PreparaStr(strSta) & _
                " WHERE VipCdx_Con = " & PreparaStr(CStr(intCon))

                dapCdx.UpdateCommand = New SqlClient.SqlCommand(strCdx, cnnBDVip)
                strDatos = strCdx
                ' Actualiza_datos shows its own errors and does not rethrow; a failed statement
                ' skips the audit entry below.
                Actualiza_datos()
                If bolError Then Exit Try
                ' Asignar_Mensaje reads the form fields, so it must run before the caller's
                ' Inicializar_filtros clears them. strTipo and strActividad are then passed on
                ' through Registra_seguridad.
                Asignar_Mensaje()
                strTipo = "M"
                strActividad = "Modificación: " & modMensaje
                Registra_seguridad()
                Beep()
            Else
                ' There is no column list, so the values must follow the table's column order:
                ' key, date, Suc, Cta, Caj, Fol, Car, Abo, StaMan. VipCdx_Con is not among the
                ' values.
                strCdx = "INSERT INTO VipCdx VALUES (" & _
                PreparaStr(strCve) & "," & PreparaStr(strFechaG) & "," & _
                PreparaStr(strSuc) & "," & PreparaStr(strCta) & "," & PreparaStr(strCaj) & "," & _
                PreparaStr(strFol) & "," & PreparaStr(CStr(decCar)) & "," & PreparaStr(CStr(decAbo)) & "," & _
                PreparaStr(strSta) & _
                ")"

                dapCdx.InsertCommand = New SqlClient.SqlCommand(strCdx, cnnBDVip)
                strDatos = strCdx
                Actualiza_datos()
                If bolError Then Exit Try
                dapCdx.Dispose()
                Asignar_Mensaje()
                strTipo = "A"
                strActividad = "Alta: " & modMensaje
                Registra_seguridad()
                Beep()
            End If
            ''----------------------------------------------------

        Catch exc As Exception
            MessageBox.Show(exc.Message)
        Finally
            dapCdx.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' The Delete button is enabled only by the grid double-click, which also sets intCon, so the
    ''' row removed is the one last double-clicked.
    ''' </summary>
    Private Sub Proceso_Borrar()
        Try

            strCdx = "DELETE VipCdx WHERE VipCdx_Con = " & PreparaStr(CStr(intCon))

            dapCdx.DeleteCommand = New SqlClient.SqlCommand(strCdx, cnnBDVip)
            strDatos = strCdx
            Actualiza_datos()
            If bolError Then Exit Try
            dapCdx.Dispose()
            Asignar_Mensaje()
            strTipo = "B"
            strActividad = "Baja: Puntos, " & modMensaje
            Registra_seguridad()
            Beep()
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        Finally
            dapCdx.Dispose()
        End Try
        ' Runs after the Try block, so a successful delete beeps twice and one stopped by bolError
        ' beeps once.
        Beep()
    End Sub
    ''' <summary>
    ''' Builds the audit text from what the form shows. Branch, account, cashier and folio are
    ''' appended only when they are non-empty, and the result is cut to 200 characters, so a
    ''' 250-character message keeps its first 200.
    ''' </summary>
    Private Sub Asignar_Mensaje()
        ''Asigna mensaje que registra la actividad realizada por el usuario

        modMensaje = ""

        Try
            strNom = lblNom.Text.Trim
        Catch exc As Exception
            strNom = ""
        End Try

        ' strSta here is "1" on a save, or the row's aStaMan value on a delete.
        modMensaje = modMensaje & "Cliente: " & strSta & " " & txtCve.Text & " " & strNom
        modMensaje = modMensaje & "  Fec:" & dtpFec.Value.ToShortDateString
        If txtSuc.Text <> "" Then
            modMensaje = modMensaje & "  Suc:" & txtSuc.Text
        End If
        If txtCta.Text <> "" Then
            modMensaje = modMensaje & "  Cta:" & txtCta.Text
        End If
        If txtCaj.Text <> "" Then
            modMensaje = modMensaje & "  Caj:" & txtCaj.Text
        End If
        If txtFol.Text <> "" Then
            modMensaje = modMensaje & "  Fol:" & txtFol.Text
        End If

        modMensaje = modMensaje & "  Puntos obtenidos:" & Format(decCar, "##0")
        modMensaje = modMensaje & "  Puntos utilizados:" & Format(decAbo, "##0")

        Try
            If Len(modMensaje.Trim) > 200 Then modMensaje = Mid(modMensaje, 1, 200)
        Catch exc As Exception
            modMensaje = ""
        End Try

    End Sub
    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(grdCdx, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub


    ''' <summary>
    ''' Each call builds a new DataSet, fills table "tblGrid", binds its default view to grdCdx and
    ''' tries to select the last row. The connection is always closed and disposed in Finally.
    ''' </summary>
    Private Sub Exhibe_grid()
        ''------------------------------------------------------------------
        ''Exhibe los totales del grd
        ''------------------------------------------------------------------
        Try
            cnnBDVip.ConnectionString = modstrcnnBDVIP
            cnnBDVip.Open()

            dapCdx.SelectCommand = New SqlClient.SqlCommand(strCdx, cnnBDVip)
            dasCdx = New DataSet

            dapCdx.Fill(dasCdx, "tblGrid")
            datCdx = dasCdx.Tables("tblGrid")

            If Not dasCdx Is Nothing Then
                davCdx = dasCdx.Tables("tblGrid").DefaultView
                Enlaza_grid(grdCdx, davCdx)

                ' This selects the last row. An empty view has none: under mono the index -1
                ' leaves the grid unable to move its current row again.
                If davCdx.Count > 0 Then
                    Try
                        grdCdx.CurrentRowIndex = davCdx.Count - 1
                    Catch exc As Exception
                    End Try
                    grdCdx.Select(grdCdx.CurrentRowIndex)
                End If
            End If

        Catch exc As Exception
            MessageBox.Show(exc.Message)
        Finally
            dapCdx.Dispose()
            dasCdx.Dispose()
            cnnBDVip.Close()
            cnnBDVip.Dispose()
        End Try

        ''Ordena el dataview	
        davCdx.Sort = "aOrd"
        lblReg.Text = davCdx.Count.ToString
    End Sub
    ''' <summary>
    ''' For each row, writes the age, the birth day and month, and the days since aFecAlt into the
    ''' in-memory rows only. The earned and used totals come from SUM queries over all of the
    ''' client's VipCdx rows, not from the grid. The balance is earned minus used, so 120 and 45
    ''' give 75. With no rows, nothing runs and the total labels keep their previous text.
    ''' </summary>
    Private Sub Calcular_Totales()
        If davCdx.Count > 0 Then
            For intI = 0 To davCdx.Count - 1
                ''Calcula edad
                '' -----------------------------------------------------------------
                Try
                    datFecNac = davCdx.Item(intI)("aFecNac")
                Catch exc As Exception
                    datFecNac = Today().Date
                End Try

                Try
                    ' DateDiff by year counts year boundaries crossed, not full years, so a year
                    ' is taken off while this year's birthday is still to come. A missing birth
                    ' date falls back to today, giving age 0 and today's day and month.
                    intEdad = DateDiff(DateInterval.Year, datFecNac, Today().Date)
                    If datFecNac.Date.AddYears(intEdad) > Today().Date Then intEdad -= 1
                Catch exc As Exception
                    intEdad = 0
                End Try

                ' These writes need vwCdx to return aEdad, aDiaNac, aMesNac and aDias columns;
                ' they change only the DataTable held in memory.
                davCdx.Item(intI)("aEdad") = intEdad

                intDia = datFecNac.Day
                intMes = datFecNac.Date.Month

                davCdx.Item(intI)("aDiaNac") = intDia
                davCdx.Item(intI)("aMesNac") = intMes

                '++++++++++++++++++++++++++++++++++++++++++++++++++++++
                ''Calcula días de antiguedad
                Try
                    datFecAlt = davCdx.Item(intI)("aFecAlt")
                Catch exc As Exception
                    datFecAlt = Today().Date
                End Try
                Try
                    ' Counts whole days, so a row dated ten days ago shows 10.
                    intDias = DateDiff(DateInterval.Day, datFecAlt, Today().Date)
                Catch exc As Exception
                    intDias = 0
                End Try

                davCdx.Item(intI)("aDias") = intDias

            Next intI

            ''Lee totales de cargos y abonos
            cnnBDSum.ConnectionString = modstrcnnBDVIP
            cnnBDSum.Open()
            ' A SUM over no rows returns DBNull. Its conversion to Decimal then fails, and the
            ' Catch sets the total to 0.
            strSum = "SELECT SUM(VipCdx_Car) FROM VipCdx  WHERE VipCdx_Cve = " & PreparaStr(strCve)
            cmdSum = New SqlClient.SqlCommand(strSum, cnnBDSum)
            Try
                decTotCar = cmdSum.ExecuteScalar()
            Catch exc As Exception
                decTotCar = 0
            End Try

            strSum = "SELECT SUM(VipCdx_Abo) FROM VipCdx  WHERE VipCdx_Cve = " & PreparaStr(strCve)
            cmdSum = New SqlClient.SqlCommand(strSum, cnnBDSum)
            Try
                decTotAbo = cmdSum.ExecuteScalar()
            Catch exc As Exception
                decTotAbo = 0
            End Try

            cnnBDSum.Close()
            cnnBDSum.Dispose()

            decSal = (decTotCar - decTotAbo)

            lblPunObt.Text = Format(decTotCar, "##0")
            lblPunUti.Text = Format(decTotAbo, "##0")
            lblSaldo.Text = Format(decSal, "##0")

            ' ToTable copies the rows in the view's current "aOrd" order. The grid shows the copy,
            ' so the double-click handler, which reads rows by the grid's index from it, reads the
            ' row clicked after a click on a column header has sorted it too.
            datTabla = davCdx.ToTable
            davCdx = New DataView(datTabla)
            Enlaza_grid(grdCdx, davCdx)

            Try
                grdCdx.CurrentRowIndex = davCdx.Count - 1
            Catch exc As Exception
            End Try
            Try
                grdCdx.Select(grdCdx.CurrentRowIndex)
            Catch exc As Exception
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Computes the same three totals as Calcular_Totales, but by summing aCar and aAbo over the
    ''' rows in the view. Unreadable values count as zero.
    ''' </summary>
    Private Sub Calcular_Totales2()
        If davCdx.Count > 0 Then
            decTotCar = 0
            decTotAbo = 0
            For intI = 0 To davCdx.Count - 1

                Try
                    decCar = CDec(davCdx.Item(intI)("aCar"))
                Catch exc As Exception
                    decCar = 0
                End Try
                decTotCar = decTotCar + decCar

                Try
                    decAbo = CDec(davCdx.Item(intI)("aAbo"))
                Catch exc As Exception
                    decAbo = 0
                End Try
                decTotAbo = decTotAbo + decAbo
            Next intI

            decSal = (decTotCar - decTotAbo)

            lblPunObt.Text = Format(decTotCar, "##0")
            lblPunUti.Text = Format(decTotAbo, "##0")
            lblSaldo.Text = Format(decSal, "##0")

        End If
    End Sub
    ''' <summary>
    ''' Returns the form to key entry. It clears and disables the fields, clears the error icons and
    ''' disables Delete and Save. Setting bolExisteMov to False makes the next save an insert.
    ''' MaxDate keeps the picker from choosing a date after today.
    ''' </summary>
    Private Sub Inicializar_filtros()

        bolExisteMov = False
        dtpFec.MaxDate = Today().Date

        ''Inicializa los campos que contienen la clave y el nombre del cliente
        txtCve.Text = ""
        lblNom.Text = ""
        txtSuc.Text = ""
        txtCta.Text = ""
        txtCaj.Text = ""
        txtFol.Text = ""
        txtPun.Text = ""
        txtPunUti.Text = ""

        ''Habilita el campo que contiene la clave del cliente
        txtCve.Enabled = True

        ErrorProv.SetError(txtPun, "")
        ErrorProv.SetError(txtPunUti, "")

        ''Desactiva los campos
        ActivarInactivar_Campos(False)

        BorrarToolStripButton.Enabled = False
        GuardarToolStripButton.Enabled = False


        ErrorProv.SetError(txtCve, "")
        ErrorProv.SetError(txtPun, "")
        ErrorProv.SetError(txtPunUti, "")

        ' With Option Strict Off, the 0 is converted to "0", so the query compares aCar > '0' and
        ' aCve = 'xxxx'.
        strCdx = "SELECT * FROM vwCdx WHERE aCar > " & PreparaStr(0) & " AND aCve = " & PreparaStr("xxxx")

        Exhibe_grid()
        ''Restaura los labels que calculan los totales de cargos abonos y saldo
        lblPunObt.Text = ""
        lblPunUti.Text = ""
        lblSaldo.Text = ""
    End Sub
    ''' <summary>
    ''' Switches only the movement fields; txtCve is enabled and disabled separately by its own code
    ''' paths.
    ''' </summary>
    Private Sub ActivarInactivar_Campos(ByVal bolValor As Boolean)

        dtpFec.Enabled = bolValor
        txtSuc.Enabled = bolValor
        txtCta.Enabled = bolValor
        txtCaj.Enabled = bolValor
        txtFol.Enabled = bolValor
        txtPun.Enabled = bolValor
        txtPunUti.Enabled = bolValor

    End Sub
    ''' <summary>
    ''' Blank or whitespace text returns the bare word NULL. Otherwise single quotes are doubled,
    ''' the text is trimmed and wrapped in quotes, so "O'Neil " becomes 'O''Neil'. The argument must
    ''' not be Nothing.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        ''Prepara string para inserción/edición en SQL
        ''------------------------------------------------------------
        If strValor.Trim = "" Then
            Return ("NULL")
        End If

        ''Cambia comilla sencilla por doble
        strValor = Replace(strValor, "'", "''")

        Return ("'" & strValor.Trim & "'")
    End Function
    ''' <summary>
    ''' strFiltro starts empty and takes strFilVip only when txtCve has text.
    ''' </summary>
    Private Sub Asigna_strFiltro()
        ''----------------------------------------------------------------
        ''Agrega texto al filtro WHERE para el SQL						
        ''----------------------------------------------------------------
        strFiltro = ""
        'Filtra la clave del cliente
        If txtCve.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilVip
            Else
                strFiltro = strFiltro & " AND " & strFilVip
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the VipCli row for the typed key. The name is taken from ordinal 2 of SELECT *, so it
    ''' depends on the table's column order. bolExisteCli becomes True only when a row is read, and
    ''' a null name leaves the label blank.
    ''' </summary>
    Private Sub Leer_Cliente()
        Try
            lblNom.Text = ""
            bolExisteCli = False

            cnnBDVip.ConnectionString = modstrcnnBDVIP
            cnnBDVip.Open()

            strCli = "SELECT * FROM VipCli WHERE VipCli_Cve = " & PreparaStr(txtCve.Text)

            cmdCli = New SqlClient.SqlCommand(strCli, cnnBDVip)
            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDVip)

            darCli = cmdCli.ExecuteReader()

            If darCli.HasRows Then
                If darCli.Read Then
                    Try
                        lblNom.Text = darCli.GetString(2).Trim
                    Catch exc As Exception
                        lblNom.Text = ""
                    End Try
                    bolExisteCli = True
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        Finally
            cmdCli.Dispose()
            dapCli.Dispose()
            If Not darCli Is Nothing Then darCli.Close()
            cnnBDVip.Close()
            cnnBDVip.Dispose()
        End Try
    End Sub
    Private Sub Actualiza_datos()
        ' Reset first, so a failure from an earlier call does not carry over into this one.
        bolError = False
        Try
            cnnBDVip.ConnectionString = modstrcnnBDVIP
            cnnBDVip.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDVip)
            cmdDatos.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show(exc.Message)
            bolError = True
        Finally
            cmdDatos.Dispose()
            cnnBDVip.Close()
            cnnBDVip.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Turns the raw key or card swipe into a number of at most 16 digits. ";1234567890123456?"
    ''' yields the 16 characters after the ";". "%1234567?" has "?" in position 9 and yields
    ''' "1234567". "%B1234^NAME^" is split on "^" and yields "1234". Any other text is simply
    ''' trimmed. A non-numeric result is rejected. A numeric one replaces the key text, then the
    ''' fields are enabled, the name is read and the grid is loaded.
    ''' </summary>
    Private Sub Proceso_claveCliente()
        bolOk = False
        If Valida_Vip() = False Then
            Exit Sub
        End If
        Dim strTemp As String
        strTemp = Mid(txtCve.Text, 1, 1)

        If strTemp = ";" Then
            Try
                strTarj = Mid(txtCve.Text, 2, 16)
            Catch exc As Exception
                strTarj = ""
            End Try
        ElseIf strTemp = "%" Then
            Dim strTem As String
            strTem = Mid(txtCve.Text, 9, 1)

            If strTem = "?" Then
                Try
                    strTarj = Mid(txtCve.Text, 2, 7)
                Catch exc As Exception
                    strTarj = ""
                End Try
            Else
                Dim strSplit As String() = Split(txtCve.Text, "^")
                strTarj = Mid(strSplit(0), 3)
            End If
        Else
            Try
                strTarj = txtCve.Text.Trim
            Catch exc As Exception
                txtCve.Text = ""
            End Try
        End If

        ' Keeps the last 16 characters, so a 19-digit value starts from its fourth character.
        If Len(strTarj) > 16 Then
            strTarj = Mid(strTarj, Len(strTarj) - 15)
        End If

        If Not IsNumeric(strTarj) Then
            Beep()
            MessageBox.Show("Tarjeta no válida.", "No autorizado", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            strTarj = ""
            txtCve.Text = ""
            bolOk = False
            Me.ActiveControl = txtCve
            txtCve.Focus()
            Exit Sub
        End If
        txtCve.Text = strTarj
        bolOk = True

        ActivarInactivar_Campos(True)
        Leer_Cliente()
        strCve = txtCve.Text
        Exhibir_Cdx()
        txtSuc.Focus()
    End Sub
    ''' <summary>
    ''' Only an empty key is rejected. It shows the error icon, disables the movement fields and
    ''' returns False.
    ''' </summary>
    Private Function Valida_Vip() As Boolean
        'True = hay información False = error
        If txtCve.Text = "" Then
            Beep()
            ErrorProv.SetError(txtCve, "Este campo requiere información")
            ActivarInactivar_Campos(False)
            txtCve.Focus()
            Return False
        Else
            ErrorProv.SetError(txtCve, "")
            Return True
        End If
    End Function
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        Inicializar_filtros()
        txtCve.Focus()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No (Button2), so pressing Enter alone does not delete. After a
    ''' delete, the form is reset and the same client is reloaded from strTarj.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        ''------------------------------------------------------------------
        ''Borra registro
        ''------------------------------------------------------------------
        Respuesta = MessageBox.Show("Desea borrar puntos de:" & Chr(13) & _
                           "Cliente : " & txtCve.Text & "  " & lblNom.Text.Trim _
                           & Chr(13) & "Fecha   : " & dtpFec.Value.ToShortDateString _
                           & Chr(13) & "Puntos obtenidos : " & txtPun.Text _
                           & Chr(13) & "Puntos utilizados: " & txtPunUti.Text _
                           & Chr(13) & Chr(13) & "Confirmar...", _
                           "Borrar movimiento...", MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)

        If Respuesta = MsgBoxResult.Yes Then
            Proceso_Borrar()
            Inicializar_filtros()
            txtCve.Text = strTarj
            Proceso_claveCliente()
            Try
                grdCdx.UnSelect(0)
                ' The VipCdx_Con number is used as the row index, so intCon 5 selects index 4. An
                ' index outside the grid is ignored by the empty Catch.
                grdCdx.Select(intCon - 1)
            Catch exc As Exception
            End Try
            txtCve.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Exactly one of the two point values must be positive: 10 and 0 passes, while 10 and 3, or 0
    ''' and 0, are rejected with an error on the used-points box. Proceso_Grabar handles its own
    ''' errors, so the reset and reload below run even after a failed save.
    ''' </summary>
    Private Sub GuardarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripButton.Click

        ''Revisa que sólo tenga información en puntos obtenidos o utilizados
        ''-----------------------------------------------------------------
        Try
            decCar = CDec(txtPun.Text)
        Catch exc As Exception
            decCar = 0
        End Try

        Try
            decAbo = CDec(txtPunUti.Text)
        Catch exc As Exception
            decAbo = 0
        End Try

        If decCar > 0 And decAbo > 0 Then
            Beep()
            ErrorProv.SetError(txtPunUti, "Debe ser puntos obtenidos o utilizados")
            Exit Sub
        Else
            ErrorProv.SetError(txtPunUti, "")
        End If

        If decCar = 0 And decAbo = 0 Then
            Beep()
            ErrorProv.SetError(txtPunUti, "Los puntos obtenidos y utilizados son cero")
            Exit Sub
        Else
            ErrorProv.SetError(txtPunUti, "")
        End If

        ''Graba
        ''---------------------------------------------------------
        Proceso_Grabar()
        Inicializar_filtros()
        txtCve.Text = strTarj
        Proceso_claveCliente()
        Try
            grdCdx.UnSelect(0)
            grdCdx.Select(intCon - 1)
        Catch exc As Exception
        End Try
        txtCve.Focus()
    End Sub

End Class
