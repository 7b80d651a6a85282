' Loads every row of the client view once from SQL Server, turns coded and date columns into
' display values in memory, and lets the user narrow that in-memory set through DataView row
' filters without further queries. Each search control's change event calls Procesa_grid, which
' rebuilds one expression fragment per criterion, joins the active ones with AND and applies the
' result to davCli, the view the grid shows. The toolbar actions and the row selection all read
' davCli, so they act on exactly the rows currently listed: e-mailing them, printing them, writing
' their keys to a text file, or returning one key in modClaveVip. The flag bLoad stays False while
' the controls get their starting values, so their events do not filter before the data is loaded.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Net
Imports System.Threading

Public Class frmRec_ConsultaClientes
    Dim claExhibeLogo As New claseExhibeLogo   'Instancia de la clase para exhibir logo en el formulario
    ''' <summary>
    ''' Used only by Limite_Fechas for the date-range queries; cnnBDVIP serves the grid load and the
    ''' group lookup.
    ''' </summary>
    Dim cnnBDVIPFec As New SqlClient.SqlConnection
    Dim cnnBDVIP As New SqlClient.SqlConnection
    Dim dapCli As New SqlClient.SqlDataAdapter
    Dim dasCli As New DataSet
    Dim cmdCli As New SqlClient.SqlCommand
    Dim strCli As String
    ''' <summary>
    ''' View the grid is bound to and that every action reads. It starts as the default view of
    ''' datCli, and after Cargar_Grid it views datTabla instead.
    ''' </summary>
    Dim davCli As New DataView
    ''' <summary>
    ''' Loaded table; Ejecuta_Proceso checks it for rows and counts on it with Compute.
    ''' </summary>
    Dim datCli As New DataTable
    Dim dapGpo As New SqlClient.SqlDataAdapter
    Dim darGpo As SqlClient.SqlDataReader
    Dim cmdGpo As New SqlClient.SqlCommand
    Dim strGpo As String
    Dim cmdVip As SqlClient.SqlCommand
    Dim strVip As String
    Dim datFecha1 As Date
    Dim datFecha2 As Date
    Dim intI As Integer
    Dim strCve As String
    Dim strSex As String
    Dim strEdoCiv As String
    Dim datFecNac As Date
    Dim datFecAlt As Date
    Dim intEdad As Integer
    Dim intDias As Integer
    Dim claRegSeg As New claseRegistraSeguridad
    Dim strFiltro As String
    Dim strFilRangoEdad As String
    Dim strFilRangoFechas As String
    Dim strFilSexo As String
    Dim strFilEdoCivil As String
    Dim strFilGrupo As String
    Dim strFilDia As String
    Dim strFilMes As String
    Dim strFilNom As String
    Dim strFecha1 As String
    Dim strFecha2 As String
    Dim strNomCer As String
    Dim strArch As String
    Dim strLinea As String
    Dim strNum As String          'recibe vip_cve
    Dim bLoad As Boolean      'Variable para evitar eventos prematuros antes de cargar el formulario
    Dim bolExisteGpo As Boolean
    ''' <summary>
    ''' Copy of the loaded rows with the derived columns, made at the end of Cargar_Grid; davCli
    ''' views it from then on.
    ''' </summary>
    Dim datTabla As New DataTable
    Dim Respuesta As Object
    Dim bolInter As Boolean
    Dim bolSsl As Boolean
    Dim bolEmail As Boolean
    Dim intSsl As Integer
    ''' <summary>
    ''' Number of e-mails sent without an exception; the send button resets it before each run.
    ''' </summary>
    Dim intK As Integer
    Dim intSum As Integer
    Dim intSup As Integer
    Dim intDig As Integer
    Dim intFolio As Integer
    Dim intPc As Integer
    Dim intMax As Integer

    ''' <summary>
    ''' Order matters: Exhibe_grid must fill davCli before Cargar_Grid walks it, and modClaveVip is
    ''' cleared so that closing the form without choosing a row leaves no key.
    ''' </summary>
    Private Sub frmVip_ConsultaClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modClaveVip = ""        'Inicializa variable publica de clave de vip seleccionado

        bLoad = False           'Inicializar variable para evitar eventos prematuros
        Inicializar_Campos()    'Inicializar los campos de búsqueda
        bLoad = True            'Habilitar eventos para procesamiento de grid
        Exhibe_grid()           'Exhibir grid de BD con clientes
        Cargar_Grid()           'Cargar campos de edad y días
        Tool_tips()
        modStrSort = ""         'Inicializa variable para ordenamiento

        'Resize Código agregado para ajustar tamaño del formulario y grid al tamaño de la pantalla
        Dim mifunResize As New claseResizeForm
        ' Resizing uses the screen sizes held in mWidht and mHeight.
        mifunResize.ResizeForm(Me, mWidht, mHeight)
        ' ResizeGrid takes no argument, so the grid is handed to it through mGrd beforehand.
        mGrd = grdCli                     'Asignación de grid a variable global
        mifunResize.ResizeGrid()
        Me.CenterToScreen()               'Centra el formulario en la pantalla
        'Resize Fin de Código agregado para ajustar tamaño del formulario y grid al tamaño de la pantalla

        Dim claLogoSierra As New claseLogoSierra
        claLogoSierra.clase_ExhibeLogo()          'Asignar logo a variable objImagen
        ' A logo or icon that cannot be assigned is ignored, and the form keeps its default image
        ' and icon.
        Try             'Exhibe logo asignado a variable objImagen
            PicLogo.Image = claLogoSierra.clase_picLogo1c
        Catch exc As Exception
        End Try
        Try             'Exhibe logo asignado a variable objImagen
            Icon = claLogoSierra.clase_icon
        Catch exc As Exception
        End Try

        Me.txtNombre.Focus()
    End Sub

    ''' <summary>
    ''' This handler and the value and selection handlers below refilter only once bLoad is True, so
    ''' the values set in Inicializar_Campos during load do not run the filter before the grid
    ''' exists.
    ''' </summary>
    Private Sub nupMin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupMin.ValueChanged
        If bLoad Then Procesa_grid()
    End Sub

    Private Sub nupMax_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupMax.ValueChanged
        If bLoad Then Procesa_grid()
    End Sub

    Private Sub cmbSexo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSexo.SelectedIndexChanged
        If bLoad Then Procesa_grid()
    End Sub
   
    Private Sub cmbEdoCivil_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEdoCivil.SelectedIndexChanged
        If bLoad Then Procesa_grid()
    End Sub

    Private Sub cmbDia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDia.SelectedIndexChanged
        If bLoad Then Procesa_grid()
    End Sub

    Private Sub cmbMes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMes.SelectedIndexChanged
        If bLoad Then Procesa_grid()
    End Sub

    Private Sub dtpFecha1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecha1.ValueChanged
        If bLoad Then Procesa_grid()
    End Sub

    Private Sub dtpFecha2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFecha2.ValueChanged
        If bLoad Then Procesa_grid()
    End Sub

    ''' <summary>
    ''' Unlike the other filter handlers this one has no bLoad test, so it filters on every change
    ''' of the text, including a change made by Inicializar_Campos.
    ''' </summary>
    Private Sub txtNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        Procesa_grid()
    End Sub


    Private Sub ctxtClaveGrupo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtClaveGrupo.TextChanged
        ' The group is looked up only once the key reaches its full length, and the grid refreshes
        ' here only if the key exists. A partial key still takes part as a LIKE prefix whenever
        ' another control triggers filtering, because Asigna_strFiltro includes the group for any
        ' non-empty text.
        If Len(ctxtClaveGrupo.Text) = ctxtClaveGrupo.MaxLength Then
            Leer_Grupo()
            If bolExisteGpo Then Procesa_grid()
        End If
    End Sub



    ''' <summary>
    ''' The group picker reports its choice through modClaveGrupo; an empty value leaves the key box
    ''' as it was and moves focus there. Putting a key in the box raises its TextChanged, which may
    ''' look the group up and filter before the explicit Procesa_grid call filters again.
    ''' </summary>
    Private Sub cmnConGpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnConGpo.Click
        Cursor.Current = Cursors.WaitCursor             'Cambia a cursor de "Reloj de arena..."

        Dim objGrupos As New frmRec_ConsultaGrupos
        objGrupos.ShowDialog()
        objGrupos.Dispose()

        Cursor.Current = Cursors.Default                'Regresa a cursor de "Flecha..."
        lblGrupo.Text = ""
        If modClaveGrupo = "" Then
            ctxtClaveGrupo.Focus()
        Else : ctxtClaveGrupo.Text = modClaveGrupo
        End If
        Procesa_grid()

    End Sub

    Private Sub grdCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.Click
        'Posiciona renglón
        If Me.grdCli.CurrentRowIndex = -1 Then Exit Sub
        ' Highlights the whole current row; CurrentRowIndex is -1 when the grid has no rows.
        Me.grdCli.Select(grdCli.CurrentRowIndex)
    End Sub

    ''' <summary>
    ''' Returns the key of the double-clicked row to the caller through modClaveVip and closes the
    ''' form.
    ''' </summary>
    Private Sub grdCli_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCli.DoubleClick        'Doble click en registro
        If Me.grdCli.CurrentRowIndex = -1 Then Exit Sub
        Asigna_campos()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The grid is unbound while the filter changes and bound again to davCli afterwards, so it
    ''' redraws once with the new rows.
    ''' </summary>
    Private Sub Procesa_grid()      'Rutina para filtrar grid
        Enlaza_grid(grdCli, Nothing)
        Ejecuta_Proceso()
        Enlaza_grid(grdCli, davCli)
        ' This overwrites the count that Ejecuta_Proceso wrote, so the label always shows how many
        ' rows davCli holds; after a rejected filter that is still the count of the last accepted
        ' one.
        lblTotal.Text = davCli.Count.ToString   'Total de registros del dataview
    End Sub


    ''' <summary>
    ''' Builds the fragments first because Asigna_strFiltro only joins what Asigna_Filtros produced.
    ''' With an empty table neither the filter nor the count is applied, and the label is cleared.
    ''' </summary>
    Private Sub Ejecuta_Proceso()
        Asigna_Filtros()
        Asigna_strFiltro()
        If datCli.Rows.Count <> 0 Then
            Try
                ' A filter that fails to evaluate, such as typed letters for a day or a * inside
                ' the name, leaves the rows of the last filter that did.
                davCli.RowFilter = strFiltro
            Catch exc As Exception
            End Try
        End If
        'Total de registros del dataview
        If datCli.Rows.Count <> 0 Then
            Try
                ' Counts on datCli with the same expression; an expression the table cannot
                ' evaluate throws and leaves the previous label text.
                lblTotal.Text = datCli.Compute("COUNT(aVip)", strFiltro)
                lblTotal.Text = Format(CInt(lblTotal.Text), "###0")
            Catch exc As Exception
                'No hay datos en el filtro actual - no hacer nada
            End Try
        Else
            lblTotal.Text = ""
        End If
        '------------------
        modFec1 = Mid(dtpFecha1.Text, 1, 10)
        modFec2 = Mid(dtpFecha2.Text, 1, 10)
    End Sub
    ''' <summary>
    ''' The date range and the age range always open the filter. Each other criterion is appended
    ''' with AND only when chosen, meaning a combo index other than 0 or a non-empty text box. For
    ''' example, index 2 in cmbSexo and the name ANA give (aFecAlt &gt;= 'd1' AND aFecAlt &lt;=
    ''' 'd2') AND (aEdad &gt;= '0' AND aEdad &lt;= '80') AND (aSex = 'Mujer') AND (aNom LIKE
    ''' 'ANA*'), where d1 and d2 are the picker values as text.
    ''' </summary>
    Private Sub Asigna_strFiltro()
        strFiltro = ""
        strFiltro = strFilRangoFechas & " AND " & strFilRangoEdad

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
        '---para clave de grupo
        If ctxtClaveGrupo.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilGrupo
            Else
                strFiltro = strFiltro & " AND " & strFilGrupo
            End If
        End If
        '-----------------
        '---Para nombre
        If txtNombre.Text <> "" Then
            If strFiltro = "" Then
                strFiltro = strFilNom
            Else
                strFiltro = strFiltro & " AND " & strFilNom
            End If
        End If
        '-----------------

    End Sub
    ''' <summary>
    ''' Every fragment is rebuilt on each call from the current control values, and PreparaStr
    ''' quotes each value, so ages appear as quoted literals such as '80' and a blank value becomes
    ''' NULL. Name and group become prefix matches: typing PE gives aNom LIKE 'PE*', which keeps
    ''' PEREZ and PEDRO.
    ''' </summary>
    Private Sub Asigna_Filtros()
        strFilRangoEdad = "(aEdad >= " & PreparaStr(nupMin.Value.ToString) & _
                    " AND aEdad <= " & PreparaStr(nupMax.Value.ToString) & ")"
        ' Day and month compare the combo's text with the numbers Cargar_Grid stores in aDiaNac
        ' and aMesNac from the birth date, so only an item whose text is that number can match.
        strFilDia = "(aDiaNac = " & PreparaStr(cmbDia.Text) & ")"
        strFilMes = "(aMesNac = " & PreparaStr(cmbMes.Text) & ")"
        ' Index 0 means no criterion and leaves the previous fragment untouched, which
        ' Asigna_strFiltro then ignores. The texts must equal what Cargar_Grid writes: stored code
        ' "0" became Hombre and "1" became Mujer, so combo index n matches code n - 1.
        Select Case cmbSexo.SelectedIndex
            Case 0
            Case 1
                strFilSexo = "(aSex = " & PreparaStr("Hombre") & ")"
            Case 2
                strFilSexo = "(aSex = " & PreparaStr("Mujer") & ")"
        End Select
        ' Marital status follows the same scheme: indexes 1 to 5 match the texts that Cargar_Grid
        ' wrote for stored codes "0" to "4".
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

        ' Moves the upper bound to 23:59:59 so that records registered later on that last day
        ' still pass. Assigning Value raises ValueChanged when the time differs, which runs
        ' Procesa_grid once more inside this call; in that nested pass the time is already
        ' 23:59:59, so no further event follows.
        dtpFecha2.Value = New DateTime(dtpFecha2.Value.Year, dtpFecha2.Value.Month, dtpFecha2.Value.Day, 23, 59, 59)
        ' The Date values turn into text through the implicit conversion of the current culture
        ' before PreparaStr quotes them.
        strFilRangoFechas = "(aFecAlt >= " & PreparaStr(dtpFecha1.Value) & _
                    " AND aFecAlt <= " & PreparaStr(dtpFecha2.Value) & ")"
        '---para clave de grupo
        strFilGrupo = "(aGpo LIKE " & PreparaStr(ctxtClaveGrupo.Text & "*") & ")"
        '-----------------
        '---Para nombre
        strFilNom = "(aNom LIKE " & PreparaStr(txtNombre.Text & "*") & ")"
        '-----------------
    End Sub

    ''' <summary>
    ''' Reads the view row at the grid's current index, which names the clicked client only while
    ''' the grid displays davCli in the same order. With no rows the index is -1 and the read
    ''' throws.
    ''' </summary>
    Private Sub Asigna_campos()  'Asigna campos para consulta
        modClaveVip = davCli.Item(grdCli.CurrentRowIndex).Item("aCve").ToString.Trim
    End Sub

    Private Sub Tool_tips()
        ' Chr(13) splits the tooltip into two lines.
        ToolTip1.SetToolTip(Me.grdCli, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")
    End Sub

    ''' <summary>
    ''' Loads the whole of vwCli into the table grdCliente and binds its default view. On failure
    ''' the error is shown and the form goes on with whatever davCli already held. The adapter,
    ''' dataset and connection are released either way, and the table is still read through datCli
    ''' and davCli afterwards.
    ''' </summary>
    Private Sub Exhibe_grid()
        Try
            'Se exhibe el grid con los datos de la BD
            cnnBDVIP.ConnectionString = modstrcnnBDVIP
            cnnBDVIP.Open()

            strCli = "SELECT * FROM vwCli"

            dapCli.SelectCommand = New SqlCommand(strCli, cnnBDVIP)

            dasCli = New DataSet
            dapCli.Fill(dasCli, "grdCliente")

            'Asigna tabla a variable
            datCli = dasCli.Tables("grdCliente")

            If Not dasCli Is Nothing Then
                davCli = dasCli.Tables("grdCliente").DefaultView
                Enlaza_grid(grdCli, davCli)
            End If

        Catch exc As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number.ToString & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            dapCli.Dispose()
            dasCli.Dispose()
            cnnBDVIP.Close()
            cnnBDVIP.Dispose()
        End Try
        ' Cargar_Grid walks the rows in this order, and its ToTable copy keeps it.
        davCli.Sort = "aOrd"                        'Ordena grid por nombre
        lblTotal.Text = davCli.Count.ToString 'Total de registros del dataview
    End Sub

    ''' <summary>
    ''' Rewrites each loaded row in place through the view. The sex and marital codes become text,
    ''' aEdad gets the age in years, aDias the days since aFecAlt, and aDiaNac and aMesNac the birth
    ''' day and month that the filters match on. Codes outside the listed ones are written back
    ''' unchanged. The edits leave aOrd alone, so the sorted positions do not move while the loop
    ''' indexes the view.
    ''' </summary>
    Private Sub Cargar_Grid()
        'Carga campos de días transcurridos
        For intI = 0 To davCli.Count - 1
            'Calcula días transcurridos
            Try
                strCve = davCli.Item(intI).Item("aCve").ToString.Trim
            Catch ex As Exception
                strCve = ""
            End Try
            Try
                ' If the column cannot be read, the row is treated as code "0" and becomes Hombre;
                ' a null value gives an empty string, which is written back empty.
                strSex = davCli.Item(intI).Item("aSex").ToString.Trim
            Catch ex As Exception
                strSex = "0"
            End Try
            Select Case strSex
                Case "0"
                    strSex = "Hombre"
                Case "1"
                    strSex = "Mujer"
            End Select
            davCli.Item(intI).Item("aSex") = strSex

            Try
                strEdoCiv = davCli.Item(intI).Item("aEdoCiv").ToString.Trim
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
            davCli.Item(intI).Item("aEdoCiv") = strEdoCiv

            Try
                ' A birth date that is null or not a date falls back to today, which yields age 0
                ' and today's day and month for the birthday filters.
                datFecNac = davCli.Item(intI).Item("aFecNac")
            Catch exFec As Exception
                datFecNac = Today().Date
            End Try
            Try
                intEdad = DateDiff(DateInterval.Year, datFecNac, Today().Date)
            Catch exFec As Exception
                intEdad = 0
            End Try
            '-------------Código para calcular años y días
            Calcular_edad()
            '--------------
            davCli.Item(intI).Item("aEdad") = intEdad

            Try
                datFecAlt = davCli.Item(intI).Item("aFecAlt")
            Catch exFec As Exception
                datFecAlt = Today().Date
            End Try
            Try
                ' Counts calendar days from the registration date to today, so a client registered
                ' three days ago gets 3; an unreadable registration date gets 0 through the
                ' fallback to today above.
                intDias = DateDiff(DateInterval.Day, datFecAlt, Today().Date)
            Catch exFec As Exception
                intDias = 0
            End Try
            davCli.Item(intI).Item("aDias") = intDias

            Try
                davCli.Item(intI).Item("aDiaNac") = datFecNac.Day
            Catch ex As Exception

            End Try
            Try
                davCli.Item(intI).Item("aMesNac") = datFecNac.Month
            Catch ex As Exception

            End Try

        Next
        'reasignar dataview después de hacer cambios
        datTabla = davCli.ToTable
        ' ToTable copied the rows, with the derived columns, in the view's aOrd order. The new
        ' view has no Sort, so it keeps that order. From here on davCli no longer views datCli.
        ' The grid shows it, so after a header click has sorted it Asigna_campos still reads the
        ' row clicked.
        davCli = New DataView(datTabla)
        Enlaza_grid(grdCli, davCli)

    End Sub


    Private Sub Inicializar_Campos()
        'Inicializa campos de búsqueda
        nupMin.Value = 0
        ' The age range starts at 0 to 80, so clients older than 80 stay hidden until the upper
        ' bound is raised.
        nupMax.Value = 80
        ' Index 0 of each combo means no criterion for that field.
        cmbSexo.SelectedIndex = 0
        cmbEdoCivil.SelectedIndex = 0
        cmbDia.SelectedIndex = 0
        cmbMes.SelectedIndex = 0
        ' Sets the date range from the earliest to the latest VipCli_FecAlt in the database.
        Limite_Fechas()
        ctxtClaveGrupo.Text = ""
        lblGrupo.Text = ""
        txtNombre.Text = ""
    End Sub

    Private Sub Limite_Fechas()
        'Obtener límites de fecha de BD para exhibir rango de fechas 
        Try
            cnnBDVIPFec.ConnectionString = modstrcnnBDVIP
            cnnBDVIPFec.Open()

            strVip = "SELECT MIN(VipCli_FecAlt) FROM VipCli"
            cmdVip = New SqlClient.SqlCommand(strVip, cnnBDVIPFec)
            Try
                ' With an empty table MIN returns NULL, which cannot become a Date and falls back
                ' to today; the same holds for MAX below.
                datFecha1 = cmdVip.ExecuteScalar
            Catch exc As Exception
                datFecha1 = Today
            End Try
            strVip = "SELECT MAX(VipCli_FecAlt) FROM VipCli"
            cmdVip = New SqlClient.SqlCommand(strVip, cnnBDVIPFec)
            Try
                datFecha2 = cmdVip.ExecuteScalar
            Catch exc As Exception
                datFecha2 = Today
            End Try
            ' ToShortDateString drops the time, so the pickers receive only the dates. If the
            ' connection fails, the outer Catch leaves both pickers unchanged.
            dtpFecha1.Text = datFecha1.ToShortDateString
            dtpFecha2.Text = datFecha2.ToShortDateString
        Catch exc As Exception

        Finally
            If Not cmdVip Is Nothing Then cmdVip.Dispose()

            cnnBDVIPFec.Close()
            cnnBDVIPFec.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Turns a value into a quoted literal for a DataView filter. A blank value gives the bare word
    ''' NULL; otherwise single quotes are doubled and the value is trimmed and wrapped, so " it's "
    ''' becomes 'it''s'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String

        If strValor.Trim = "" Then
            PreparaStr = "NULL"
        Else
            strValor = Replace(strValor, "'", "''")
            PreparaStr = "'" & strValor.Trim & "'"
        End If
    End Function
    ''' <summary>
    ''' Looks the typed key up in VipGpo through a parameter, shows the second column of the match
    ''' in lblGrupo and sets bolExisteGpo when a row was read. The connection object was disposed
    ''' after its last use, so its connection string is set again before opening.
    ''' </summary>
    Private Sub Leer_Grupo()
        Try
            bolExisteGpo = False
            lblGrupo.Text = ""

            cnnBDVIP.ConnectionString = modstrcnnBDVIP
            cnnBDVIP.Open()

            strGpo = "SELECT * FROM VipGpo WHERE VipGpo_Cve = @Cve"
            cmdGpo = New SqlClient.SqlCommand(strGpo, cnnBDVIP)
            If ctxtClaveGrupo.Text.Trim = "" Then
                cmdGpo.Parameters.AddWithValue("@Cve", DBNull.Value)
            Else
                cmdGpo.Parameters.AddWithValue("@Cve", ctxtClaveGrupo.Text.Trim)
            End If
            dapGpo.SelectCommand = New SqlCommand(strGpo, cnnBDVIP)
            darGpo = cmdGpo.ExecuteReader
            If darGpo.HasRows Then
                If darGpo.Read Then
                    'Asigna datos en vista de grupos
                    Try
                        lblGrupo.Text = darGpo.GetString(1).Trim

                    Catch ex As Exception
                        ' Clearing the key raises its TextChanged again; the empty text is shorter
                        ' than MaxLength, so no new lookup starts.
                        ctxtClaveGrupo.Text = ""
                        lblGrupo.Text = ""
                    End Try
                    ' The group counts as existing even when its name could not be read.
                    bolExisteGpo = True
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        Finally

            cmdGpo.Dispose()
            dapGpo.Dispose()
            ' The reader is closed before its connection.
            If Not darGpo Is Nothing Then darGpo.Close()
            cnnBDVIP.Close()
            cnnBDVIP.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Passes the birth date and the current time to the age class through the module variables
    ''' mdatFecIni and mdatFecFin, and reads the years back from mintAnos. The result replaces the
    ''' DateDiff value computed just before the call.
    ''' </summary>
    Private Sub Calcular_edad()
        'Calcular edad en años
        mdatFecIni = datFecNac.Date
        mdatFecFin = Now
        Dim clsCalcular As New claseCalcularEdad
        clsCalcular.Calcular_Edad()
        intEdad = mintAnos
    End Sub

    ''' <summary>
    ''' Sends one message per row of the current view that has an e-mail address. Each message comes
    ''' from the account in mDeEmi, carries the subject and body typed on the form, and goes through
    ''' the SMTP settings held in the module variables. A failure while setting up the client ends
    ''' the run with no sends, while a failed single send only skips that row.
    ''' </summary>
    Private Sub Enviar_Email()
        Cursor.Current = Cursors.WaitCursor         'Cambia a cursor de "Reloj de arena..."
        Try
            bolInter = False
            'Extrae nombre de la empresa de variable global
            Try
                mNomEmp = modNombreEmpresa
            Catch exNom As Exception
                mNomEmp = ""
            End Try
            'Verifica si server requiere SSL (1=No requiere SSL)
            intSsl = mSegSmtp
            ' An mSegSmtp of 1 turns SSL off; 0 and every other value turn it on.
            Select Case intSsl
                Case 0  '/True
                    bolSsl = True
                Case 1  '/False
                    bolSsl = False
                Case Else
                    bolSsl = True
            End Select
            Try
                '---para enviar sólo a clientes llenos y en el filtro
                Dim client As New SmtpClient()
                Dim message As MailMessage
                client.Credentials = New NetworkCredential(mDeEmi, mPswEmi)

                client.Port = mPtoSmtp
                client.Host = mSvrSmtp
                client.EnableSsl = bolSsl   'mSegSmtp

                intMax = davCli.Count
                ' The bar steps once per view row, including rows skipped for having no e-mail, so
                ' it reaches its maximum when the loop ends.
                Parametros_ProgressBar()

                For intI = 0 To davCli.Count - 1
                    PBar1.PerformStep()

                    Try
                        ' The row value is late-bound; a null e-mail makes trim throw, so the
                        ' address becomes empty and the row is skipped.
                        mEmail = davCli.Item(intI).Item("aEma").trim
                    Catch ex3 As Exception
                        mEmail = ""
                    End Try

                    Try
                        strNomCer = davCli.Item(intI).Item("aNom").trim
                    Catch ex3 As Exception
                        strNomCer = ""
                    End Try

                    If mEmail <> "" Then
                        Try
                            message = New MailMessage()
                            With message

                                .From = New MailAddress(mDeEmi)
                                .To.Add(mEmail)
                                .Subject = txtAsunto.Text
                                .Body = txtMensaje.Text
                            End With
                            bolEmail = True

                            ' A malformed address or a failed send is swallowed. intK counts only
                            ' successful sends, and the caller reports it against the view count.
                            client.Send(message)
                            bolInter = True
                            message.Attachments.Dispose()

                            intK += 1
                            ' Pauses 3 milliseconds after each successful send.
                            System.Threading.Thread.Sleep(3)
                        Catch ex3 As Exception
                        End Try
                    End If
                Next
                client.Dispose()

            Catch ex2 As Exception
            End Try
        Catch ex As Exception
        End Try

        PBar1.Visible = False

        Cursor.Current = Cursors.Default                'Regresa a cursor de "Flecha..."

    End Sub

    ''' <summary>
    ''' The maximum equals intMax, which the caller sets to the view's row count, and the bar
    ''' advances by 1 per row.
    ''' </summary>
    Private Sub Parametros_ProgressBar()        'Inicia progressbar
        PBar1.Visible = True
        PBar1.Minimum = 0               'Asigna valor inicial de progressbar
        PBar1.Maximum = intMax     'Asigna valor final de progressbar
        PBar1.Value = 0                 'Inicializa progressbar
        PBar1.Step = 1                  'Incremento de lectura de registros en cada ciclo
    End Sub

    ''' <summary>
    ''' Writes a text file through file number 1. It starts with a fixed [SETUP] block of key=value
    ''' lines, a blank line, [DATA] and two blank lines. Then, for each listed client with a
    ''' non-blank key, it adds five lines: the character with code 1, code 2 followed by the key,
    ''' code 3 followed by "No data", and two blank lines.
    ''' </summary>
    Private Sub Crear_ArchivoISO()
        'Creación de archivo ISO
        ' strArch is the name that the confirmation gave. Any earlier file of that name is
        ' deleted first, and a missing file is ignored.
        Try
            'Elimina archivo ISO anterior
            Kill(strArch)
        Catch exArch As Exception

        End Try
        Try
            ' The folder is not created here, so a missing folder makes FileOpen fail, and the
            ' exception reaches CrearToolStripButton_Click, which shows it. The same happens if
            ' file number 1 is already open.
            FileOpen(1, strArch, OpenMode.Output)
        Catch ex As Exception
            Throw
        End Try


        strLinea = "[SETUP]"
        Registra_Linea()

        strLinea = "CARDTYPE =0"
        Registra_Linea()

        strLinea = "PARITY1 =1"
        Registra_Linea()

        strLinea = "PARITY2 =1"
        Registra_Linea()

        strLinea = "PARITY3 =1"
        Registra_Linea()

        strLinea = "BPC1 =7"
        Registra_Linea()

        strLinea = "BPC2 =5"
        Registra_Linea()

        strLinea = "BPC3 =5"
        Registra_Linea()

        strLinea = "SS1 =5"
        Registra_Linea()

        strLinea = "SS2 =11"
        Registra_Linea()

        strLinea = "SS3 =11"
        Registra_Linea()

        strLinea = "ES1 =31"
        Registra_Linea()

        strLinea = "ES2 =15"
        Registra_Linea()

        strLinea = "ES3 =15"
        Registra_Linea()

        strLinea = ""
        Registra_Linea()

        strLinea = "[DATA]"
        Registra_Linea()

        strLinea = ""
        Registra_Linea()

        strLinea = ""
        Registra_Linea()

        For intI = 0 To davCli.Count - 1
            '---Verifica que tenga numeración
            Try
                ' Clients with a null key are left out, so the file can hold fewer blocks than the
                ' count in its name: 250 listed rows with 3 null keys give 247 blocks.
                strNum = davCli.Item(intI).Item("aCve").Trim
            Catch ex4 As Exception
                strNum = ""
            End Try

            If strNum <> "" Then        '---Sólo registros no blancos

                strLinea = Chr(1)
                Registra_Linea()

                strLinea = Chr(2) & strNum
                Registra_Linea()

                strLinea = Chr(3) & "No data"
                Registra_Linea()

                strLinea = ""
                Registra_Linea()

                strLinea = ""
                Registra_Linea()

            End If
        Next
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Print writes the text with no line end, and PrintLine with no values then ends the line, so
    ''' each call gives one line and an empty strLinea gives a blank line. A failed Print is
    ''' ignored, but the line end is still written.
    ''' </summary>
    Private Sub Registra_Linea()
        Try
            Print(1, strLinea)
        Catch ex As Exception

        End Try
        PrintLine(1)
    End Sub
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Cursor.Current = Cursors.WaitCursor         'Cambia a cursor de "Reloj de arena..."

        ' With bLoad True, each control that Inicializar_Campos changes refilters on its own, and
        ' the date limits are queried again; the call after it filters once more in case nothing
        ' changed.
        Inicializar_Campos()
        Procesa_grid()

        Cursor.Current = Cursors.Default                'Regresa a cursor de "Flecha..."

    End Sub

    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            ' With no rows the key read throws and is caught, so the form stays open.
            Asigna_campos()
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EnviarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarToolStripButton.Click
        '---Exhibir mensaje de confirmación para envío de emails
        If davCli.Count = 0 Then
            ' The count offered and later reported covers every listed row, including rows without
            ' an e-mail, so the sent figure can be lower than the total even when no send fails.
            Beep()
            MessageBox.Show("No hay clientes seleccionados...", "No autorizado..", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Respuesta = MessageBox.Show("Desea enviar correo electrónico a " & davCli.Count.ToString & " clientes ?" & Chr(13) & Chr(13) & "Confirmar...", "Enviar correo electrónico...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        ' MessageBox.Show returns a DialogResult, and DialogResult.Yes and MsgBoxResult.Yes share
        ' the value 6, so the comparison holds for the Yes button.
        If Respuesta = MsgBoxResult.Yes Then
            intK = 0
            frmRec_Enviando.Show("Enviando Email...")
            Enviar_Email()
            frmRec_Enviando.Hide()
            Beep()
            MessageBox.Show("Fueron enviados " & intK.ToString & " de " & davCli.Count.ToString & " correos electrónicos", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Try
            Dim objImpReports As frmRec_ImpReportes
            modRep = 9      'Catálogo de clientes

            modMensaje = ""
            ' The header text lists only the criteria in effect, in the same order as the filter,
            ' for example "Antigüedad: De d1 a d2  Edad: De 0 a 80  Sexo: Mujer".
            modMensaje = modMensaje & "Antigüedad: De " & Me.dtpFecha1.Value.ToShortDateString & " a " & Me.dtpFecha2.Value.ToShortDateString
            modMensaje = modMensaje & "  Edad: De " & Me.nupMin.Value.ToString & " a " & Me.nupMax.Value.ToString
            Select Case cmbSexo.SelectedIndex
                Case 1
                    modMensaje = modMensaje & "  Sexo: Hombre"
                Case 2
                    modMensaje = modMensaje & "  Sexo: Mujer"
            End Select
            If cmbDia.SelectedIndex <> 0 Then
                modMensaje = modMensaje & "  DíaNac: " & cmbDia.SelectedItem.ToString
            End If
            If cmbMes.SelectedIndex <> 0 Then
                modMensaje = modMensaje & "  MesNac: " & cmbMes.SelectedItem.ToString
            End If
            Select Case cmbEdoCivil.SelectedIndex
                Case 1
                    modMensaje = modMensaje & "  EdoCiv: Soltero"
                Case 2
                    modMensaje = modMensaje & "  EdoCiv: Casado"
                Case 3
                    modMensaje = modMensaje & "  EdoCiv: Viudo"
                Case 4
                    modMensaje = modMensaje & "  EdoCiv: Divorciado"
                Case 5
                    modMensaje = modMensaje & "  EdoCiv: Unión libre"
            End Select
            If ctxtClaveGrupo.Text <> "" Then
                modMensaje = modMensaje & "  Gpo: " & ctxtClaveGrupo.Text
            End If
            If txtNombre.Text <> "" Then
                modMensaje = modMensaje & "  Nombre: " & txtNombre.Text.Trim
            End If

            ' The report receives the view itself, so it prints exactly the listed rows; if the
            ' last filter was rejected, those rows and the header text can disagree.
            modDataView = davCli

            Cursor.Current = Cursors.WaitCursor         'Cambia a cursor de "Reloj de arena..."

            objImpReports = New frmRec_ImpReportes
            objImpReports.ShowDialog()
            objImpReports.Dispose()

            Cursor.Current = Cursors.Default            'Regresa a cursor de "Flecha..."

            ' Logged only after the report dialog closes. Any exception earlier is shown and skips
            ' the log.
            strTipo = "R"
            strActividad = "Reporte: Catálogo de clientes"
            Registra_seguridad()

        Catch exImp As Exception
            MessageBox.Show(exImp.Message)
        End Try
    End Sub

    Private Sub CrearToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrearToolStripButton.Click
        '---Exhibir mensaje de confirmación para crear archivo ISO
        If davCli.Count = 0 Then
            Beep()
            MessageBox.Show("No hay clientes seleccionados...", "No autorizado..", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The path takes the drive from the current directory, e.g. "C:" and 250 clients give
        ' C:\SierraDocs\RecompensasISO\Recompensas_250.iso.
        strArch = Mid(CurDir(), 1, 2) & "\SierraDocs\RecompensasISO\Recompensas_" & davCli.Count.ToString & ".iso"
        ' The count in the name covers every listed row, while the file leaves out rows with a
        ' blank key.
        Respuesta = MessageBox.Show("Desea crear archivoISO " & strArch & " de " & davCli.Count.ToString & " clientes ?" & Chr(13) & Chr(13) & "Confirmar...", "Crear archivo ISO...", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        If Respuesta = MsgBoxResult.Yes Then
            Try
                ' Errors from writing the file are shown here and end the handler before the
                ' success message.
                Crear_ArchivoISO()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Beep()
            MessageBox.Show("Archivo " & strArch & " creado...", "Fin de proceso...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
End Class
