''' <summary>
''' Shows every row of the VipGpo table in a grid so the user can pick a group. On load it clears
''' the shared modClaveGrupo, fills and binds the grid, resizes and centers the form, and sets the
''' logo and icon. A double click on a row, or the Insert button, copies that row's VipGpo_Cve into
''' modClaveGrupo and closes the form, so the caller reads the choice from that variable afterwards.
''' Print passes the grid's view to the report form through module variables and then records the
''' action.
''' </summary>
Public Class frmRec_ConsultaGrupos
    Inherits System.Windows.Forms.Form
#Region " Declaraciones generales "
    Dim claExhibeLogo As New claseExhibeLogo

    Dim cnnBDVIP As New SqlClient.SqlConnection
    Dim dapGrupo As New SqlClient.SqlDataAdapter
    Dim dasGrupo As New DataSet
    Dim cmdGrupo As New SqlClient.SqlCommand
    Dim strGrupo As String

    Dim davGrupo As New DataView
    Dim datGrupo As New DataTable
    Dim claRegSeg As New claseRegistraSeguridad

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#End Region

#Region " Load "

    Private Sub frmVip_ConsultaGrupos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first so that closing the form without choosing leaves no key from an earlier
        ' use.
        modClaveGrupo = ""
        Exhibe_grid()
        Tool_tips()

        modStrSort = ""
        Dim claResize As New claseResizeForm
        claResize.ResizeForm(Me, mWidht, mHeight)
        mGrd = Me.grdGrupo
        claResize.ResizeGrid()
        Me.CenterToScreen()

        Dim claLogo As New claseLogoSierra
        claLogo.clase_ExhibeLogo()
        Try
            Me.PicLogo.Image = claLogo.clase_picLogo1c
        Catch ex As Exception
            'error si no se encuentra el logo
        End Try
        Try
            Me.Icon = claLogo.clase_icon
        Catch ex As Exception
            'error si no se encuentra el logo
        End Try
    End Sub

#End Region

#Region " grdGrupo "

    Private Sub grdGrupo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrupo.Click
        ' A CurrentRowIndex of -1 means there is no current row; otherwise the whole row is
        ' highlighted.
        If Me.grdGrupo.CurrentRowIndex <> -1 Then
            Me.grdGrupo.Select(Me.grdGrupo.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdGrupo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrupo.DoubleClick
        ' Without a current row there is nothing to copy, so the form stays open.
        If Me.grdGrupo.CurrentRowIndex <> -1 Then
            Asigna_campos()
            Me.Close()
        End If
    End Sub

#End Region

#Region " Inactivar_campos "

    Private Sub Inactivar_campos()
        Me.grdGrupo.Enabled = False
        Me.InsertarToolStripButton.Enabled = False
        Me.ImprimirToolStripButton.Enabled = False
    End Sub

#End Region

#Region " Asigna_campos "

    Private Sub Asigna_campos()
        ' Indexes the view the grid is bound to, so the position taken from the grid selects the
        ' same row.
        modClaveGrupo = davGrupo(Me.grdGrupo.CurrentRowIndex)("VipGpo_Cve").ToString.Trim
    End Sub

#End Region

#Region " Tool_tips "

    Private Sub Tool_tips()
        Me.ToolTip1.SetToolTip(Me.grdGrupo, "Doble click en registro para insertar" & Chr(13) & _
                                  "Click en columna para ordenar")
    End Sub

#End Region

#Region " Exhibe grid "

    Private Sub Exhibe_grid()

        Try
            cnnBDVIP.ConnectionString = modstrcnnBDVIP
            cnnBDVIP.Open()

            strGrupo = "SELECT * FROM VipGpo "

            dapGrupo.SelectCommand = New SqlClient.SqlCommand(strGrupo, cnnBDVIP)
            dasGrupo = New DataSet
            ' The table is named "grdGrupo" here, and the next lines look it up by that name.
            dapGrupo.Fill(dasGrupo, "grdGrupo")

            datGrupo = dasGrupo.Tables("grdGrupo")
            If Not dasGrupo Is Nothing Then
                davGrupo = dasGrupo.Tables("grdGrupo").DefaultView
                Enlaza_grid(grdGrupo, davGrupo)
            End If

        Catch ex As Exception
            MessageBox.Show("Error al exhibir grid: " & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs whether or not the fill succeeded, so the connection is always closed.
            cmdGrupo.Dispose()
            dapGrupo.Dispose()
            dasGrupo.Dispose()
            cnnBDVIP.Close()
            cnnBDVIP.Dispose()
        End Try
        ' If loading failed before the view was assigned, davGrupo is still the empty view created
        ' with the form, so the label shows 0.
        Me.lblReg.Text = davGrupo.Count.ToString
    End Sub
#End Region

#Region "   Insertar   "
    Private Sub InsertarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarToolStripButton.Click
        Try
            ' Same result as a double click: the key is stored in modClaveGrupo and the form
            ' closes.
            Asigna_campos()
            Me.Close()

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "   Impresión   "
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Try

            ' The report selector and the current view, including any column sort, go into module
            ' variables before the report form opens.
            modRep = 8

            modDataView = davGrupo

            Cursor.Current = Cursors.WaitCursor

            Dim frmImpresion As New frmRec_ImpReportes
            ' ShowDialog blocks until the report form is closed; it is then disposed and the
            ' cursor restored.
            frmImpresion.ShowDialog()
            frmImpresion.Dispose()

            Cursor.Current = Cursors.Default

            '   Registra seguridad
            strTipo = "R"
            strActividad = "Reporte: Catálogo de Grupos"
            Registra_seguridad()

        Catch Err As Exception
            MessageBox.Show(Err.Message)
        End Try
    End Sub
#End Region

End Class
