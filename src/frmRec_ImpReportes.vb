' Shows one Crystal report in a viewer, chosen by the shared number modRep when the form loads.
' The load handler calls ExhibeReporte, which copies rows from the shared modDataView into a
' DataTable. It then binds that table and the company name, plus a message or date range for some
' reports, to one of the report objects held in fields, and hands that report to
' CrystalReportViewer1. The shared values must be set before the form is shown, since they are
' read only during load.
Imports System.Data.Odbc
Imports System.Management
Imports System.Windows.Forms.Cursor

Imports System.Data
Imports Microsoft.Win32

Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmRec_ImpReportes

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' One report object per supported modRep value. All six are built with the form, though only
    ''' the selected one is bound to data.
    ''' </summary>
    Private cyrReporte1 As New cyrCdx
    Private cyrReporte2 As New cyrRes
    Private cyrReporte8 As New cyrGrupos
    Private cyrReporte9 As New cyrClientes
    Private cyrReporte90 As New cyrRepSeguridad
    Private cyrReporte91 As New cyrRepUsuarios

    ''' <summary>
    ''' davCdx and intI serve only Convierte_DataView_en_Tabla; datTabla holds the rows handed to
    ''' the selected report.
    ''' </summary>
    Dim davCdx As New DataView
    Dim datTabla As New DataTable
    Dim intI As Integer

    Private Sub frmVip_ImpReportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        ' The report is bound before resizing and centering, so the wait cursor covers the data
        ' copy.
        ExhibeReporte()
        Cursor.Current = Cursors.Default

        'Ajusta el tamaño del formato
        Dim objResize As New claseResizeForm
        objResize.ResizeForm(Me, mWidht, mHeight)

        CenterToScreen()

        'Exhibe el logo en el formato
        Dim objLogoSierra As New claseLogoSierra
        objLogoSierra.clase_ExhibeLogo()
        ' If the icon cannot be set, the error is dropped and the form keeps its current icon.
        Try
            Me.Icon = objLogoSierra.clase_icon
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmVip_ImpReportes_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub

    Private Sub ExhibeReporte()
        Cursor.Current = Cursors.WaitCursor

        ' Each case binds data first, then parameters, then assigns the viewer source. Any modRep
        ' other than 1, 2, 8, 9, 90 or 91 leaves the viewer with no report and shows no message.
        Select Case modRep
            Case 1
                Try
                    datTabla = modDataView.ToTable
                    cyrReporte1.SetDataSource(datTabla)
                    cyrReporte1.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte1.SetParameterValue("Mensaje", modMensaje)

                    CrystalReportViewer1.ReportSource = cyrReporte1
                    CrystalReportViewer1.Zoom(1)


                Catch ex As Exception
                    ' Errors are caught inside each case, so the cursor is still restored at the
                    ' end of the method.
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try

            Case 2
                Try
                    datTabla = modDataView.ToTable

                    cyrReporte2.SetDataSource(datTabla)
                    cyrReporte2.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte2.SetParameterValue("Mensaje", modMensaje)

                    CrystalReportViewer1.ReportSource = cyrReporte2
                    CrystalReportViewer1.Zoom(1)

                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try

            ' Report 8 takes its rows through Convierte_DataView_en_Tabla instead of ToTable, and
            ' sets only the company name.
            Case 8
                Try
                    davCdx = modDataView
                    Convierte_DataView_en_Tabla()
                    cyrReporte8.SetDataSource(datTabla)
                    cyrReporte8.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    CrystalReportViewer1.ReportSource = cyrReporte8
                    CrystalReportViewer1.Zoom(1)
                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try

            Case 9
                Try
                    datTabla = modDataView.ToTable

                    cyrReporte9.SetDataSource(datTabla)
                    cyrReporte9.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    cyrReporte9.SetParameterValue("Mensaje", modMensaje)

                    CrystalReportViewer1.ReportSource = cyrReporte9
                    CrystalReportViewer1.Zoom(1)


                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try

            Case 90
                Try
                    datTabla = modDataView.ToTable

                    cyrReporte90.SetDataSource(datTabla)
                    cyrReporte90.SetParameterValue("NombreEmpresa", modNombreEmpresa)
                    ' This report gets the date range text in place of the message.
                    cyrReporte90.SetParameterValue("RangoFechas", modFechas)

                    CrystalReportViewer1.ReportSource = cyrReporte90
                    CrystalReportViewer1.Zoom(1)


                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try

            Case 91
                Try
                    datTabla = modDataView.ToTable

                    cyrReporte91.SetDataSource(datTabla)
                    ' This report takes the company name as its only parameter.
                    cyrReporte91.SetParameterValue("NombreEmpresa", modNombreEmpresa)

                    CrystalReportViewer1.ReportSource = cyrReporte91
                    CrystalReportViewer1.Zoom(1)


                Catch ex As Exception
                    MessageBox.Show("Error al exhibir reporte:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End Try


        End Select
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Convierte_DataView_en_Tabla()
        ' Clone copies the columns and constraints but no rows, so the loop below fills it. An
        ' empty view gives a table with columns and zero rows.
        datTabla = davCdx.Table.Clone

        ' Indexing the view walks only the rows that pass its filter, in its sort order. For a
        ' view showing 3 of 10 rows, datTabla ends with those 3.
        For intI = 0 To davCdx.Count - 1
            datTabla.ImportRow(davCdx.Item(intI).Row)
        Next

    End Sub
End Class
