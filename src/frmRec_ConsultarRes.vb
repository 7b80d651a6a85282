' Lists the rows of the vwCli view in a grid and narrows them through a DataView row filter built
' from the age, registration-date, sex, marital-status, birth day and month, group and name
' controls, most of which re-filter on each change through Procesa_grid. The Calcular button
' reloads the view and, row by row, fills in age, days since aFecAlt, text for sex and marital
' status, and counts and sums of VipCdx_Car and VipCdx_Abo with their difference, then enables
' printing. Double-clicking a row or pressing Insertar puts its trimmed aCve in modClaveVip and
' closes the form. Printing hands the current view and a text description of the filters to
' frmRec_ImpReportes. The module-level davCli, datCli and strFiltro are shared by all these paths,
' so the grid, counters and report read whichever view was built last.
Imports System.Data.SqlClient
Public Class frmRec_ConsultarRes

    Dim claExhibeLogo As New claseExhibeLogo
    ''' <summary>
    ''' Used only by Limite_Fechas, which sets its connection string, opens it and closes it in its
    ''' Finally block.
    ''' </summary>
    Dim cnnBDVIPFec As New SqlConnection
    ''' <summary>
    ''' Shared by Exhibe_grid and Leer_Grupo; each sets the connection string and opens it on entry
    ''' and closes it in Finally, so neither may run while the other holds it open.
    ''' </summary>
    Dim cnnBDVIP As New SqlConnection
    ''' <summary>
    ''' Held open by Cargar_Grid for all of its per-client queries and closed once the loop ends.
    ''' </summary>
    Dim cnnBDSum As New SqlConnection
    Dim dapCli As New SqlDataAdapter
    Dim dasCli As New DataSet
    Dim cmdCli As New SqlCommand
    Dim strCli As String
    ''' <summary>
    ''' The view the grid shows, that every filter is applied to and that the report receives;
    ''' Exhibe_grid replaces it with the table's default view and Cargar_Grid with a view over
    ''' datTabla.
    ''' </summary>
    Dim davCli As New DataView
    ''' <summary>
    ''' Filled by Exhibe_grid; Ejecuta_Proceso tests its row count and counts aVip in it with the
    ''' same filter text as the view.
    ''' </summary>
    Dim datCli As New DataTable
    Dim dapGpo As New SqlDataAdapter
    Dim darGpo As SqlDataReader
    Dim cmdGpo As New SqlCommand
    Dim strGpo As String
    Dim cmdSum As New SqlCommand
    Dim strSum As String
    Dim cmdVip As SqlCommand
    Dim strVip As String
    Dim datFecha1, datFecha2 As Date
    Dim intI As Integer
    Dim strCve As String
    Dim strSex As String
    Dim strEdoCiv As String
    Dim datFecNac As Date
    Dim datFecAlt As Date
    Dim intEdad, intDias As Integer
    Dim claRegSeg As New claseRegistraSeguridad
    ''' <summary>
    ''' Each strFil field holds one parenthesised clause in DataView expression syntax;
    ''' Asigna_strFiltro joins the ones in use into strFiltro.
    ''' </summary>
    Dim strFiltro, strFilRangoEdad, strFilRangoFechas, strFilSexo, strFilEdoCivil, strFilGrupo, strFilDia, strFilMes, strFilNom, strFecha1, strFecha2 As String
    Dim intNumCar, intNumAbo, intMax As Integer
    Dim decCar, decAbo, decSal As Decimal
    ''' <summary>
    ''' bLoad is False only while the Load handler runs Inicializar_Campos, so the change events
    ''' raised as controls get their starting values don't filter a grid that isn't loaded yet. When
    ''' the Nuevo button reruns Inicializar_Campos it is True, so each control whose value changes
    ''' refreshes the grid on the way. bolExisteGpo is set by Leer_Grupo.
    ''' </summary>
    Dim bLoad, bolExisteGpo As Boolean
    ''' <summary>
    ''' Copy of the calculated rows made at the end of Cargar_Grid; the grid shows it from then on.
    ''' </summary>
    Dim datTabla As New DataTable

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmVip_ConsultarRes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first, so a caller reading modClaveVip after the form closes gets an empty key
        ' unless a row was chosen with Insertar or a double click.
        modClaveVip = ""
        bLoad = False
        Inicializar_Campos()
        bLoad = True
        ' Runs after bLoad is True; it loads all rows with no filter, so every row shows until a
        ' filter control changes.
        Exhibe_grid()
        Tool_tips()
        modStrSort = ""
        Dim claSizeForm As New claseResizeForm
        claSizeForm.ResizeForm(Me, mWidht, mHeight)
        mGrd = grdCli
        Call claSizeForm.ResizeGrid()
        Me.CenterToScreen()
        Dim objLogoSierra As New claseLogoSierra
        objLogoSierra.clase_ExhibeLogo()
        ' The empty Catch blocks leave the designer image and icon in place when the logo class
        ' can't supply them.
        Try
            Me.PicLogo.Image = objLogoSierra.clase_picLogo1c
        Catch ex As Exception

        End Try
        Try
            Me.Icon = objLogoSierra.clase_icon
        Catch ex As Exception

        End Try
        txtNombre.Focus()
    End Sub
    ''' <summary>
    ''' This and the following handlers through dtpFecha2 do nothing until the load sets bLoad, then
    ''' re-filter the grid on each change.
    ''' </summary>
    Private Sub nupMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupMin.ValueChanged
        If Not bLoad Then Exit Sub
        Procesa_grid()
    End Sub
    Private Sub nupMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupMax.ValueChanged
        If Not bLoad Then Exit Sub
        Procesa_grid()
    End Sub
    Private Sub cmbSexo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSexo.SelectedIndexChanged
        If Not bLoad Then Exit Sub
        Procesa_grid()
    End Sub
    Private Sub cmbEdoCivil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEdoCivil.SelectedIndexChanged
        If Not bLoad Then Exit Sub
        Procesa_grid()
    End Sub
    Private Sub cmbDia_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbDia.SelectedIndexChanged
        If Not bLoad Then Exit Sub
        Procesa_grid()
    End Sub
    Private Sub cmbMes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMes.SelectedIndexChanged
        If Not bLoad Then Exit Sub
        Procesa_grid()
    End Sub
    Private Sub dtpFecha1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFecha1.ValueChanged
        If Not bLoad Then Exit Sub
        Procesa_grid()
    End Sub
    Private Sub dtpFecha2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFecha2.ValueChanged
        If Not bLoad Then Exit Sub
        Procesa_grid()
    End Sub
    Private Sub txtNombre_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNombre.TextChanged
        ' No bLoad test here: each keystroke re-filters, and the name clause matches names that
        ' begin with the typed text.
        Procesa_grid()
    End Sub
    Private Sub ctxtClaveGrupo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtClaveGrupo.TextChanged
        ' The group key is looked up only once it has MaxLength characters, and the grid refreshes
        ' only if that group exists. Shorter text doesn't refresh here, yet Asigna_strFiltro adds
        ' a group clause for any non-empty text, so a partial key acts as a prefix as soon as
        ' another control refreshes the grid.
        If Len(ctxtClaveGrupo.Text) = ctxtClaveGrupo.MaxLength Then
            Call Leer_Grupo()
            If bolExisteGpo Then
                Call Procesa_grid()
            End If
        End If
    End Sub
    Private Sub cmnConGpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnConGpo.Click
        Cursor.Current = Cursors.WaitCursor
        Dim fConGpo As New frmRec_ConsultaGrupos
        fConGpo.ShowDialog()
        fConGpo.Dispose()
        Cursor.Current = Cursors.Default
        ' Setting ctxtClaveGrupo.Text below raises its TextChanged handler, which looks up the
        ' group when the key is full length; Procesa_grid then runs in any case, so a found group
        ' can refresh the grid twice.
        lblGrupo.Text = ""
        If modClaveGrupo = "" Then
            ctxtClaveGrupo.Focus()
        Else
            ctxtClaveGrupo.Text = modClaveGrupo
        End If
        Procesa_grid()
    End Sub
    Private Sub grdCli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdCli.Click
        If grdCli.CurrentRowIndex = -1 Then Exit Sub
        ' Highlights the whole row under the current cell.
        grdCli.Select(grdCli.CurrentRowIndex)
    End Sub
    Private Sub grdCli_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdCli.DoubleClick
        ' CurrentRowIndex is -1 when the grid has no current row, so an empty list can't be
        ' chosen.
        If grdCli.CurrentRowIndex = -1 Then Exit Sub
        Call Asigna_campos()
        Me.Close()
    End Sub
    Private Sub Procesa_grid()
        ' The grid is detached while the filter changes and bound again to davCli afterwards; the
        ' count written here replaces the one Ejecuta_Proceso put in lblTotal, so the label shows
        ' the visible rows even if Compute failed.
        Enlaza_grid(grdCli, Nothing)
        Call Ejecuta_Proceso()
        Enlaza_grid(grdCli, davCli)
        lblTotal.Text = davCli.Count.ToString()
    End Sub
    Private Sub Ejecuta_Proceso()
        Call Asigna_Filtros()
        Call Asigna_strFiltro()
        ' An empty table leaves RowFilter alone and clears the total.
        If datCli.Rows.Count <> 0 Then
            Try
                ' A filter that fails to evaluate, such as typed letters for a day or a * inside
                ' the name, leaves the rows of the last filter that did.
                davCli.RowFilter = strFiltro
            Catch ex As Exception
            End Try
        End If
        If datCli.Rows.Count <> 0 Then
            Try
                ' Compute counts non-null aVip values over the table rows that match strFiltro;
                ' the ###0 format writes it without thousands separators, so 1234 stays 1234.
                lblTotal.Text = datCli.Compute("COUNT(aVip)", strFiltro)
                lblTotal.Text = Format(CInt(lblTotal.Text), "###0")
            Catch ex As Exception

            End Try
        Else
            lblTotal.Text = ""
        End If
        ' Stores the first ten characters of each picker's text in the shared modFec1 and modFec2.
        modFec1 = Mid(dtpFecha1.Text, 1, 10)
        modFec2 = Mid(dtpFecha2.Text, 1, 10)
    End Sub
    Private Sub Asigna_strFiltro()
        ' The date and age clauses are always present, so strFiltro is never empty here and each
        ' later clause is appended with AND; index 0 of a combo adds no clause. With only Mujer
        ' chosen the result is (aFecAlt >= '...' AND aFecAlt <= '...') AND (aEdad >= '0' AND aEdad
        ' <= '80') AND (aSex = 'Mujer').
        strFiltro = ""
        strFiltro = strFilRangoFechas + " AND " + strFilRangoEdad
        If cmbSexo.SelectedIndex <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilSexo
            Else
                strFiltro = strFiltro & " AND " & strFilSexo
            End If
        End If
        If cmbDia.SelectedIndex <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilDia
            Else
                strFiltro = strFiltro & " AND " & strFilDia
            End If
        End If
        If cmbMes.SelectedIndex <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilMes
            Else
                strFiltro = strFiltro & " AND " & strFilMes
            End If
        End If
        If cmbEdoCivil.SelectedIndex <> 0 Then
            If strFiltro = "" Then
                strFiltro = strFilEdoCivil
            Else
                strFiltro = strFiltro & " AND " & strFilEdoCivil
            End If
        End If
        ' The group and name clauses depend on the text alone, not on whether Leer_Grupo found the
        ' group.
        If ctxtClaveGrupo.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilGrupo
            Else
                strFiltro = strFiltro & " AND " & strFilGrupo
            End If
        End If
        If txtNombre.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilNom
            Else
                strFiltro = strFiltro & " AND " & strFilNom
            End If
        End If
    End Sub
    Private Sub Asigna_Filtros()
        ' All clauses are rebuilt on each call whether used or not; PreparaStr quotes numbers too,
        ' so the default bounds 0 and 80 become (aEdad >= '0' AND aEdad <= '80').
        strFilRangoEdad = "(aEdad >= " & PreparaStr(nupMin.Value.ToString) & " AND " & "aEdad <= " & PreparaStr(nupMax.Value.ToString) & ")"
        ' A day of 15 in cmbDia gives (aDiaNac = '15'), matched against the day Cargar_Grid writes
        ' from the birth date.
        strFilDia = "(aDiaNac = " & PreparaStr(cmbDia.Text) & ")"
        strFilMes = "(aMesNac = " & PreparaStr(cmbMes.Text) & ")"
        Select Case cmbSexo.SelectedIndex
            ' Index 0 leaves strFilSexo as it was; Asigna_strFiltro doesn't use it then, and the
            ' same holds for marital status below.
            Case 0
            Case 1
                strFilSexo = "(aSex = " & PreparaStr("Hombre") & ")"
            Case 2
                strFilSexo = "(aSex = " & PreparaStr("Mujer") & ")"
        End Select
        Select Case cmbEdoCivil.SelectedIndex
            Case 0
            Case 1
                strFilEdoCivil = "(aEdoCiv = " & PreparaStr("Soltero") & ")"
            Case 2
                strFilEdoCivil = "(aEdoCiv = " & PreparaStr("Casado") & ")"
            Case 3
                strFilEdoCivil = "(aEdoCiv = " & PreparaStr("Viudo") & ")"
            Case 4
                strFilEdoCivil = "(aEdoCiv = " & PreparaStr("Divorciado") & ")"
            Case 5
                strFilEdoCivil = "(aEdoCiv = " & PreparaStr("Unión libre") & ")"
        End Select
        strFecha1 = Format(dtpFecha1.Value.Date, "yyyyMMdd")
        strFecha2 = Format(dtpFecha2.Value.Date, "yyyyMMdd")
        ' The upper bound is moved to 23:59:59 so rows registered at any time on the last day
        ' pass. Setting Value raises dtpFecha2_ValueChanged when the time actually changes,
        ' running Procesa_grid once more; that pass finds 23:59:59 already set and raises nothing.
        dtpFecha2.Value = New Date(dtpFecha2.Value.Year, dtpFecha2.Value.Month, dtpFecha2.Value.Day, 23, 59, 59)
        ' Each Date is turned into text by the implicit String conversion and quoted; the
        ' expression engine converts it back when comparing with aFecAlt.
        strFilRangoFechas = "(aFecAlt >= " & PreparaStr(dtpFecha1.Value) & " AND " & "aFecAlt <= " & PreparaStr(dtpFecha2.Value) & ")"
        ' LIKE with a trailing * matches by prefix: AB gives (aGpo LIKE 'AB*'), and an apostrophe
        ' in the text is doubled by PreparaStr.
        strFilGrupo = "(aGpo LIKE " & PreparaStr(ctxtClaveGrupo.Text + "*") & ")"
        strFilNom = "(aNom LIKE " & PreparaStr(txtNombre.Text + "*") & ")"
    End Sub
    Private Sub Asigna_campos()
        ' The grid row index is used on davCli directly, which holds because the grid is bound to
        ' that same view in its sort and filter order. With no row the indexer throws, and
        ' Insertar's Catch then keeps the form open.
        modClaveVip = davCli(grdCli.CurrentRowIndex)("aCve").ToString.Trim
    End Sub
    Private Sub Tool_tips()
        ToolTip1.SetToolTip(grdCli, "Doble click en registro para insertar" + Chr(13) + "Click en columna para ordenar")
    End Sub
    Private Sub Exhibe_grid()
        Try
            cnnBDVIP.ConnectionString = modstrcnnBDVIP
            cnnBDVIP.Open()
            strCli = "SELECT * FROM vwCli"
            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDVIP)
            ' A new DataSet each time, so values from an earlier Calcular are dropped and
            ' Cargar_Grid starts again from the rows as the view returns them.
            dasCli = New DataSet()
            dapCli.Fill(dasCli, "grdCliente")
            datCli = dasCli.Tables("grdCliente")

            ' The new default view carries no RowFilter, so after a reload every row shows until a
            ' filter control changes.
            If Not dasCli Is Nothing Then
                davCli = dasCli.Tables("grdCliente").DefaultView
                Enlaza_grid(grdCli, davCli)
            End If
        Catch excp As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The table and view taken from the DataSet stay in use after these calls.
            dapCli.Dispose()
            dasCli.Dispose()
            cnnBDVIP.Close()
            cnnBDVIP.Dispose()
        End Try
        ' A second key leaves the view with no single sort column, which mono's DataGrid would look
        ' for among its own on a header click; aOrd is not one of them.
        davCli.Sort = "aOrd, aCve"
        lblTotal.Text = davCli.Count.ToString()
    End Sub
    Private Sub Cargar_Grid()
        ' One connection stays open for the whole loop and serves the four queries run for each
        ' client.
        cnnBDSum.ConnectionString = modstrcnnBDVIP
        cnnBDSum.Open()
        intMax = davCli.Count
        Call Parametros_ProgressBar()
        ' None of the columns written below is a sort key of the view (aOrd, aCve), so the writes
        ' don't move rows and intI visits each row once, in order.
        For intI = 0 To davCli.Count - 1
            ' The step comes before the row's work; with Maximum set to the row count the bar is
            ' full as the last row starts.
            PBar1.PerformStep()
            ' Clave =======================================================================================================
            Try
                strCve = davCli(intI)("aCve").ToString.Trim
            Catch ex As Exception
                strCve = ""
            End Try
            ' Sexo ========================================================================================================
            Try
                strSex = davCli(intI)("aSex").ToString.Trim
            Catch ex As Exception
                ' A failed read counts as code 0; values other than 0 and 1 are written back
                ' unchanged.
                strSex = "0"
            End Try
            Select Case strSex
                Case "0"
                    strSex = "Hombre"
                Case "1"
                    strSex = "Mujer"
            End Select
            ' The text written here is what the (aSex = 'Hombre') or (aSex = 'Mujer') clause
            ' matches; the marital-status text below works the same way.
            davCli(intI)("aSex") = strSex
            ' Edo Civil ===================================================================================================
            Try
                strEdoCiv = davCli(intI)("aEdoCiv").ToString.Trim
            Catch ex As Exception
                strEdoCiv = "0"
            End Try
            Select Case strEdoCiv
                Case "0"
                    strEdoCiv = "Soltero"
                Case "1"
                    strEdoCiv = "Casado"
                Case "2"
                    strEdoCiv = "Viudo"
                Case "3"
                    strEdoCiv = "Divorciado"
                Case "4"
                    strEdoCiv = "Unión libre"
            End Select
            davCli(intI)("aEdoCiv") = strEdoCiv
            ' Edad ========================================================================================================
            Try
                ' A null birth date fails the cast to Date and falls back to today.
                datFecNac = davCli(intI)("aFecNac")
            Catch ex As Exception
                datFecNac = Today.Date
            End Try
            Try
                ' DateDiff by Year counts calendar-year boundaries, so a year is taken off while
                ' this year's birthday is still to come. A missing birth date falls back to today,
                ' giving age 0 and today's day and month below.
                intEdad = DateDiff(DateInterval.Year, datFecNac, Today.Date)
                If datFecNac.Date.AddYears(intEdad) > Today.Date Then intEdad -= 1
            Catch ex As Exception
                intEdad = 0
            End Try
            davCli(intI)("aEdad") = intEdad
            ' Fecha de antiguedad =========================================================================================
            Try
                datFecAlt = davCli(intI)("aFecAlt")
            Catch ex As Exception
                datFecAlt = Today.Date
            End Try
            Try
                intDias = DateDiff(DateInterval.Day, datFecAlt, Today.Date)
            Catch ex As Exception
                intDias = 0
            End Try
            davCli(intI)("aDias") = intDias
            ' Puntos Resumen ==========================================================================================================
            strSum = "SELECT COUNT(VipCdx_Cve) FROM VipCdx " & " WHERE VipCdx_Cve = @Cve" & " AND VipCdx_Car > " & PreparaStr(0)
            cmdSum = New SqlCommand(strSum, cnnBDSum)
            cmdSum.Parameters.AddWithValue("@Cve", ValorParametro(strCve))
            Try
                Dim obj As Object = cmdSum.ExecuteScalar()
                If IsDBNull(obj) Then
                    intNumCar = 0
                Else
                    intNumCar = obj
                End If
            Catch ex As Exception
                intNumCar = 0
            End Try
            cmdSum.Dispose()
            davCli(intI)("aNcar") = intNumCar

            strSum = "SELECT SUM(VipCdx_Car) FROM VipCdx " & " WHERE VipCdx_Cve = @Cve" & " AND VipCdx_Car > " & PreparaStr(0)
            cmdSum = New SqlCommand(strSum, cnnBDSum)
            cmdSum.Parameters.AddWithValue("@Cve", ValorParametro(strCve))
            Try
                Dim obj As Object = cmdSum.ExecuteScalar()
                If IsDBNull(obj) Then
                    decCar = 0.0
                Else
                    decCar = obj
                End If
            Catch ex As Exception
                decCar = 0.0
            End Try
            cmdSum.Dispose()
            davCli(intI)("aCar") = decCar
            ' Puntos canjeados ==========================================================================================================
            strSum = "SELECT COUNT(VipCdx_Cve) FROM VipCdx " & " WHERE VipCdx_Cve = @Cve" & " AND VipCdx_Abo > " & PreparaStr(0)
            cmdSum = New SqlCommand(strSum, cnnBDSum)
            cmdSum.Parameters.AddWithValue("@Cve", ValorParametro(strCve))
            Try
                Dim obj As Object = cmdSum.ExecuteScalar()
                If IsDBNull(obj) Then
                    intNumAbo = 0
                Else
                    intNumAbo = obj
                End If
            Catch ex As Exception
                intNumAbo = 0
            End Try
            cmdSum.Dispose()
            davCli(intI)("aNabo") = intNumAbo
            strSum = "SELECT SUM(VipCdx_Abo) FROM VipCdx " & " WHERE VipCdx_Cve = @Cve" & " AND VipCdx_Abo > " & PreparaStr(0)
            cmdSum = New SqlCommand(strSum, cnnBDSum)
            cmdSum.Parameters.AddWithValue("@Cve", ValorParametro(strCve))
            Try
                Dim obj As Object = cmdSum.ExecuteScalar()
                If IsDBNull(obj) Then
                    decAbo = 0.0
                Else
                    decAbo = obj
                End If
            Catch ex As Exception
                decAbo = 0.0
            End Try
            cmdSum.Dispose()
            davCli(intI)("aAbo") = decAbo
            ' Saldo de puntos ============================================================================================================
            decSal = decCar - decAbo
            davCli(intI)("aSal") = decSal

            Try
                ' Day and month of the birth date feed the cmbDia and cmbMes filters.
                davCli(intI)("aDiaNac") = datFecNac.Day
            Catch ex As Exception

            End Try
            Try
                davCli(intI)("aMesNac") = datFecNac.Month
            Catch ex As Exception

            End Try
        Next
        PBar1.Visible = False
        cnnBDSum.Close()
        cnnBDSum.Dispose()

        ' ToTable copies the view's rows, in aOrd order, into a new table. The new view has no
        ' sort or filter. The grid shows it, as after Procesa_grid and chkZro_CheckedChanged: under
        ' mono the current row of the view it showed is held in an edit, and the values written to
        ' it above are never drawn.
        datTabla = davCli.ToTable
        davCli = New DataView(datTabla)
        Enlaza_grid(grdCli, davCli)
    End Sub
    Private Sub Inicializar_Campos()
        ' Printing stays off until Calcular fills the calculated columns.
        ImprimirToolStripButton.Enabled = False
        nupMin.Value = 0
        ' The age range is part of every filter, so with the default of 80 any client older than
        ' 80 is hidden until nupMax is raised.
        nupMax.Value = 80
        cmbSexo.SelectedIndex = 0
        cmbEdoCivil.SelectedIndex = 0
        cmbDia.SelectedIndex = 0
        cmbMes.SelectedIndex = 0
        ' Sets the pickers to the earliest and latest registration dates, so the default date
        ' clause spans every client.
        Call Limite_Fechas()
        ctxtClaveGrupo.Text = ""
        lblGrupo.Text = ""
        txtNombre.Text = ""
    End Sub
    Private Sub Limite_Fechas()
        ' A failed connection lands in the empty Catch and leaves the pickers at their current
        ' values.
        Try
            cnnBDVIPFec.ConnectionString = modstrcnnBDVIP
            cnnBDVIPFec.Open()
            strVip = "SELECT MIN(VipCli_FecAlt) FROM VipCli"
            cmdVip = New SqlCommand(strVip, cnnBDVIPFec)
            Try
                ' On an empty VipCli, MIN returns NULL, the cast to Date fails and today is used;
                ' the same holds for MAX below.
                datFecha1 = cmdVip.ExecuteScalar()
            Catch ex As Exception
                datFecha1 = Today()
            End Try
            strVip = "SELECT MAX(VipCli_FecAlt) FROM VipCli"
            cmdVip = New SqlCommand(strVip, cnnBDVIPFec)
            Try
                datFecha2 = cmdVip.ExecuteScalar()
            Catch ex As Exception
                datFecha2 = Today()
            End Try
            ' Set through Text as short date strings, which the pickers parse back into dates.
            dtpFecha1.Text = datFecha1.ToShortDateString
            dtpFecha2.Text = datFecha2.ToShortDateString
        Catch ex As Exception

        Finally
            If Not cmdVip Is Nothing Then cmdVip.Dispose()
            cnnBDVIPFec.Close()
            cnnBDVIPFec.Dispose()
        End Try
    End Sub
    Private Function PreparaStr(ByVal strValor As String) As String
        ' Blank input becomes the bare word NULL, unquoted; otherwise the text is trimmed and
        ' quoted with apostrophes doubled, so O'Neil becomes 'O''Neil' and the number 0 becomes
        ' '0'.
        If strValor.Trim = "" Then
            PreparaStr = "NULL"
            Exit Function
        End If
        ' Si tiene apostrofes, se ponen dos apostrofes.
        strValor = Replace(strValor, "'", "''")
        PreparaStr = "'" & strValor.Trim & "'"
        Exit Function
    End Function
    Private Function ValorParametro(ByVal strValor As String) As Object
        ' Blank input goes to the server as DBNull; other text is sent trimmed.
        If strValor.Trim = "" Then
            Return DBNull.Value
        End If
        Return strValor.Trim
    End Function
    Private Sub Leer_Grupo()
        Try
            ' bolExisteGpo and lblGrupo are reset first, so any failure leaves the group as not
            ' found.
            bolExisteGpo = False
            lblGrupo.Text = ""
            cnnBDVIP.ConnectionString = modstrcnnBDVIP
            cnnBDVIP.Open()
            strGpo = "SELECT * FROM VipGpo WHERE VipGpo_Cve = @Cve"
            cmdGpo = New SqlCommand(strGpo, cnnBDVIP)
            cmdGpo.Parameters.AddWithValue("@Cve", ValorParametro(ctxtClaveGrupo.Text))
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDVIP)
            dapGpo.SelectCommand.Parameters.AddWithValue("@Cve", ValorParametro(ctxtClaveGrupo.Text))
            darGpo = cmdGpo.ExecuteReader
            ' Only the first row is read, and its second column goes to lblGrupo.
            If darGpo.HasRows Then
                If darGpo.Read() Then
                    Try
                        lblGrupo.Text = darGpo.GetString(1).Trim
                    Catch ex As Exception
                        ' bolExisteGpo is still set to True below, so the caller refreshes with
                        ' the group clause gone, since the key is now empty.
                        ctxtClaveGrupo.Text = ""
                        lblGrupo.Text = ""
                    End Try
                    bolExisteGpo = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' darGpo is tested for Nothing because ExecuteReader may not have run before an
            ' exception.
            cmdGpo.Dispose()
            dapGpo.Dispose()
            If Not darGpo Is Nothing Then darGpo.Close()
            cnnBDVIP.Close()
            cnnBDVIP.Dispose()
        End Try
    End Sub
    Private Sub chkZro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkZro.CheckedChanged
        ' The filter set here stands alone: it replaces whatever Procesa_grid applied, and the
        ' next Procesa_grid replaces it in turn without reading chkZro. Checked, it hides rows
        ' whose aCar, aAbo and aSal are all 0, which after Cargar_Grid are the clients with no
        ' positive movements.
        Select Case chkZro.Checked
            Case False
                strFiltro = ""
            Case True
                strFiltro = "NOT (aCar = " & PreparaStr(0) &
                                " AND aAbo = " & PreparaStr(0) &
                                " AND aSal = " & PreparaStr(0) & ")"
        End Select
        Enlaza_grid(grdCli, Nothing)
        davCli.RowFilter = strFiltro
        Enlaza_grid(grdCli, davCli)
        lblTotal.Text = davCli.Count.ToString()
    End Sub
    Private Sub Parametros_ProgressBar()
        ' Maximum is the row count taken in Cargar_Grid, and each PerformStep adds one.
        PBar1.Visible = True
        PBar1.Minimum = 0
        PBar1.Maximum = intMax
        PBar1.Value = 0
        PBar1.Step = 1
    End Sub
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Resets every control and reloads the date limits, then filters again; the calculated
        ' columns keep their values.
        Call Inicializar_Campos()
        Call Procesa_grid()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            Call Asigna_campos()
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Try
            modRep = 2
            ' The description is built from the controls, not from strFiltro; the date and age
            ' ranges always appear, other criteria only when set.
            modMensaje = ""
            modMensaje += "Antigüedad: De " + dtpFecha1.Value.ToShortDateString + " a " + dtpFecha2.Value.ToShortDateString
            modMensaje += "  Edad: De " + nupMin.Value.ToString + " a " + nupMax.Value.ToString
            Select Case cmbSexo.SelectedIndex
                Case 1
                    modMensaje += "  Sexo: " & "Hombre"
                Case 2
                    modMensaje += "  Sexo: " & "Mujer"
            End Select
            If cmbDia.SelectedIndex <> 0 Then
                modMensaje += "  DíaNac: " & cmbDia.SelectedItem.ToString
            End If
            If cmbMes.SelectedIndex <> 0 Then
                modMensaje += "  MesNac: " & cmbMes.SelectedItem.ToString
            End If
            Select Case cmbEdoCivil.SelectedIndex
                Case 1
                    modMensaje += "  EdoCiv: " & "Soltero"
                Case 2
                    modMensaje += "  EdoCiv: " & "Casado"
                Case 3
                    modMensaje += "  EdoCiv: " & "Viudo"
                Case 4
                    modMensaje += "  EdoCiv: " & "Divorciado"
                Case 5
                    modMensaje += "  EdoCiv: " & "Unión libre"
            End Select
            If ctxtClaveGrupo.Text <> "" Then
                modMensaje += "  Gpo: " & ctxtClaveGrupo.Text
            End If
            If txtNombre.Text <> "" Then
                modMensaje += "  Nombre: " & txtNombre.Text.Trim
            End If
            ' The report gets the view itself, with whatever filter and sort the grid shows,
            ' including a chkZro filter.
            modDataView = davCli
            Cursor.Current = Cursors.WaitCursor
            Dim fIR As New frmRec_ImpReportes
            fIR.ShowDialog()
            fIR.Dispose()
            Cursor.Current = Cursors.Default
            ' Registra seguridad
            strTipo = "R"
            strActividad = "Reporte: Puntos resumen " & modMensaje
            Registra_seguridad()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub CalcularToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcularToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor
        ' Reloading first gives Cargar_Grid untranslated codes, since an earlier pass wrote text
        ' over them; no filter is applied again until a control changes.
        Call Exhibe_grid()
        Call Cargar_Grid()
        ImprimirToolStripButton.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub
End Class
