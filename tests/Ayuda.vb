Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' Runs once before the tests: the working directory /tmp (so the program's drive is /t), its
''' folders, the settings as the start reads them, and an empty database.
''' </summary>
<SetUpFixture>
Public Class Preparacion
    ''' <summary>
    ''' The order matters. The working directory and folders are made first, then the settings are
    ''' loaded, and only then are the tables emptied through the module's connection strings. The
    ''' tables are emptied movements first, then cards, then groups.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub Preparar()
        IO.Directory.SetCurrentDirectory("/tmp")
        For Each strCarpeta In {"/t/VelmoraDocs/Pdv/Archivos", "/t/SierraDocs/RecompensasISO", "/t/SierraDocs/Imag"}
            IO.Directory.CreateDirectory(strCarpeta)
        Next
        Inicio.Cargar_Configuracion()
        For Each strTabla In {"VipCdx", "VipCli", "VipGpo"}
            Ayuda.Escalar("DELETE FROM " & strTabla)
        Next
        ' The security log is kept in a second database, reached through its own connection
        ' string.
        Ayuda.Escalar("DELETE FROM SegReg", modstrCnnBDSEG)
    End Sub
End Class

Public Module Ayuda
    ''' <summary>
    ''' Mensajes holds the texts captured during the latest ConRespuestas call only, because each
    ''' call clears it.
    ''' </summary>
    Public Mensajes As New List(Of String)
    Public Respuestas As New Queue(Of DialogResult)
    ''' <summary>
    ''' Dialogo is filled once and then cleared by Responder. ArchivoElegido is the path it types
    ''' into that dialog.
    ''' </summary>
    Public Dialogo As FileDialog, ArchivoElegido As String

    ''' <summary>
    ''' Runs accion and answers each message box it opens, with the next queued answer or Yes, and
    ''' keeps the message texts in Mensajes.
    ''' </summary>
    Public Sub ConRespuestas(ByVal accion As Action, ByVal ParamArray resp() As DialogResult)
        Mensajes.Clear()
        Respuestas.Clear()
        For Each r In resp
            Respuestas.Enqueue(r)
        Next
        ' Message boxes and dialogs run modal loops that block accion. A Windows Forms timer still
        ' ticks inside those loops, so Responder can answer them every 50 ms.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, AddressOf Responder
        tmr.Start()
        Try
            accion()
        Finally
            ' The timer is stopped and disposed so that it cannot answer a dialog opened by a
            ' later, unrelated call.
            tmr.Stop()
            tmr.Dispose()
        End Try
    End Sub

    Private Sub Responder(ByVal sender As Object, ByVal e As EventArgs)
        ' The list is a snapshot taken with ToList, because closing a form inside the loop changes
        ' OpenForms.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            ' The message box is recognised by its internal type name, and its text is read from a
            ' private field. The check that DialogResult is still None keeps a box from being
            ' answered twice while it closes.
            If frm.GetType.Name = "MessageBoxForm" AndAlso frm.Visible AndAlso frm.DialogResult = DialogResult.None Then
                Mensajes.Add(CStr(frm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                ' Setting DialogResult on a modal form closes it. The answer is the next queued
                ' one, or Yes once the queue is empty.
                frm.DialogResult = If(Respuestas.Count > 0, Respuestas.Dequeue, DialogResult.Yes)
            ElseIf frm.Text = "Clave de acceso..." AndAlso frm.Visible AndAlso frm.DialogResult = DialogResult.None Then
                Todos(frm).OfType(Of TextBox).First.Text = "0000"
                frm.DialogResult = DialogResult.OK
            ElseIf TypeOf frm Is frmRec_ImpReportes AndAlso frm.Visible Then
                Mensajes.Add(CType(frm, frmRec_ImpReportes).CrystalReportViewer1.txtReporte.Text)
                frm.Close()
            End If
        Next
        ' The dialog's internal form must be visible before its name box is filled and its open
        ' button clicked. Dialogo is then cleared, so this happens once.
        If Dialogo IsNot Nothing AndAlso Campo(Of Form)(Dialogo, "form") IsNot Nothing AndAlso Campo(Of Form)(Dialogo, "form").Visible Then
            Campo(Of ComboBox)(Dialogo, "fileNameComboBox").Text = ArchivoElegido
            Campo(Of Button)(Dialogo, "openSaveButton").PerformClick()
            Dialogo = Nothing
        End If
    End Sub

    ''' <summary>A private field of obj, read through reflection.</summary>
    Public Function Campo(Of T)(ByVal obj As Object, ByVal strNombre As String) As T
        Dim tipo As Type = obj.GetType
        ' GetField with NonPublic does not return private fields declared on a base class, so the
        ' loop walks up BaseType until the field is found.
        While tipo.GetField(strNombre, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            tipo = tipo.BaseType
        End While
        Return tipo.GetField(strNombre, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(obj)
    End Function

    Public Function Todos(ByVal ctl As Control) As IEnumerable(Of Control)
        ' The result is depth-first pre-order: each child comes right before all of its
        ' descendants.
        Return ctl.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Todos(c)))
    End Function

    Public Function Abrir(Of T As {Form, New})() As T
        Dim frm As New T
        ' Show runs under ConRespuestas so that a box raised while loading is answered. DoEvents
        ' flushes pending work, and a non-empty Mensajes then fails the test.
        ConRespuestas(Sub() frm.Show())
        Application.DoEvents()
        Assert.IsEmpty(Mensajes, "Mensajes al abrir " & frm.Name)
        Return frm
    End Function

    Public Sub Tecla(ByVal ctl As Control, ByVal k As Keys)
        ' OnKeyDown is protected, so it is invoked through reflection to raise KeyDown as if the
        ' key were pressed.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {New KeyEventArgs(k)})
    End Sub

    Public Sub Clic(ByVal btn As ToolStripItem, ByVal ParamArray resp() As DialogResult)
        ConRespuestas(Sub() btn.PerformClick(), resp)
    End Sub

    Public Function Escalar(ByVal strSql As String, Optional ByVal strCnn As String = Nothing) As Object
        ' A new connection is opened for each call. ExecuteScalar returns the first column of the
        ' first row, or Nothing when there is none, as for DELETE and INSERT.
        Using cnn As New SqlConnection(If(strCnn, modstrcnnBDVIP))
            cnn.Open()
            Return New SqlCommand(strSql, cnn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>The newest security log entry: type and activity.</summary>
    Public Function UltimaSeguridad() As String
        ' The entry with the highest SegReg_Con is treated as the newest. The result is its type
        ' and activity joined by a space.
        Return Escalar("SELECT SegReg_Tip || ' ' || SegReg_Act FROM SegReg ORDER BY SegReg_Con DESC LIMIT 1", modstrCnnBDSEG)
    End Function
End Module
