' Stand-in for Crystal Reports (CrystalDecisions), a report renderer that can't be had here.
' A report keeps its data table and parameter values; the viewer shows the parameters and then
' every row of the table as plain text.
Imports System.Windows.Forms

Namespace Global.CrystalDecisions.CrystalReports.Engine
    Public Class ReportClass
        Public ReadOnly Parametros As New Collections.Specialized.OrderedDictionary
        Public Tabla As Data.DataTable

        Public Sub SetDataSource(ByVal datTabla As Data.DataTable)
            Tabla = datTabla
        End Sub

        Public Sub SetParameterValue(ByVal strNombre As String, ByVal objValor As Object)
            Parametros(strNombre) = objValor
        End Sub
    End Class
End Namespace

Namespace Global.CrystalDecisions.Shared
End Namespace

Namespace Global.CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits UserControl

        ''' <summary>
        ''' This stub stores these settings but never reads them, whereas the Crystal Reports viewer
        ''' applies them, for instance filtering records by SelectionFormula.
        ''' </summary>
        Public ActiveViewIndex As Integer, DisplayGroupTree As Boolean, SelectionFormula As String
        Public ShowCloseButton As Boolean, ShowGroupTreeButton As Boolean, ShowRefreshButton As Boolean
        Public ViewTimeSelectionFormula As String
        Friend ReadOnly txtReporte As New TextBox
        Private objReporte As Object

        Public Sub New()
            txtReporte.Multiline = True
            txtReporte.ReadOnly = True
            txtReporte.ScrollBars = ScrollBars.Both
            txtReporte.WordWrap = False
            txtReporte.Font = New Drawing.Font(Drawing.FontFamily.GenericMonospace, 9)
            txtReporte.Dock = DockStyle.Fill
            Controls.Add(txtReporte)
        End Sub

        Public Property ReportSource() As Object
            Get
                Return objReporte
            End Get
            Set(ByVal value As Object)
                objReporte = value
                Dim rep As CrystalReports.Engine.ReportClass = value
                Dim sb As New Text.StringBuilder
                For Each par As DictionaryEntry In rep.Parametros
                    sb.AppendLine(par.Key & ": " & Convert.ToString(par.Value))
                Next
                sb.AppendLine()
                For Each col As Data.DataColumn In rep.Tabla.Columns
                    sb.Append(col.ColumnName).Append(vbTab)
                Next
                sb.AppendLine()
                For Each row As Data.DataRow In rep.Tabla.Rows
                    For Each obj As Object In row.ItemArray
                        sb.Append(Convert.ToString(obj)).Append(vbTab)
                    Next
                    sb.AppendLine()
                Next
                txtReporte.Text = sb.ToString
            End Set
        End Property

        ''' <summary>
        ''' Zoom is empty in this stub; the Crystal Reports viewer rescales the displayed page.
        ''' </summary>
        Public Sub Zoom(ByVal intFactor As Integer)
        End Sub
    End Class
End Namespace
