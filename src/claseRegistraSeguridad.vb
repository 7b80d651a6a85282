Imports System.Data.SqlClient

''' <summary>
''' Writes one entry of the security log (SegReg in the database that modstrBDSEG names): date and
''' time, system, user number and name, type and activity.
''' </summary>
Public Class claseRegistraSeguridad
    Public NumeroUsuario As String, NombreUsuario As String, Tipo As String, Actividad As String

    Public Sub Registra_Seguridad()
        Dim cnnBDSeg As New SqlConnection(modstrCnnBDSEG)
        Try
            cnnBDSeg.Open()
            Dim cmdSeg As New SqlCommand("INSERT INTO SegReg (SegReg_Fec, SegReg_Sis, SegReg_Usu, SegReg_Nom, SegReg_Tip, SegReg_Act)" & _
                                         " VALUES (@Fec, @Sis, @Usu, @Nom, @Tip, @Act)", cnnBDSeg)
            cmdSeg.Parameters.AddWithValue("@Fec", Format(Now, "yyyyMMdd HH:mm:ss"))
            cmdSeg.Parameters.AddWithValue("@Sis", modSistema)
            cmdSeg.Parameters.AddWithValue("@Usu", NumeroUsuario & "")
            cmdSeg.Parameters.AddWithValue("@Nom", NombreUsuario & "")
            cmdSeg.Parameters.AddWithValue("@Tip", Tipo & "")
            cmdSeg.Parameters.AddWithValue("@Act", Left(Actividad & "", intLongReg))
            cmdSeg.ExecuteNonQuery()
        Catch exc As Exception
            MessageBox.Show("Error al registrar seguridad: " & exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cnnBDSeg.Close()
        End Try
    End Sub
End Class
