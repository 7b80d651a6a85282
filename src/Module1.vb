' Holds the program's shared state as public module fields that any form can read and write:
' connection and server settings, license and user values, report parameters, folder paths and a
' shared DataView. The folder paths are built once, when the module is first used, from the drive
' of the current directory. Registra_seguridad copies the user and the current strTipo and
' strActividad into the shared claRegSeg object and then calls its Registra_Seguridad, so callers
' must set those fields first. Enlaza_grid rebinds a DataGrid to a DataView. The structures at the
' end group string fields into records.
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient

Module Module1
    Public modSvrSql As String, modNomSvrSql As String, modPswSql As String
    Public modAccBD As String, modAccBD2 As String

    Public modCnx As String
    Public mLicPc As String, mLicAutPc As String
    Public modstrBDSEG As String, modstrCnnBDSEG As String
    Public modstrBDVIP As String, modstrcnnBDVIP As String, modstrBDVIPciudades As String, modstrcnnBDVIPciudades As String
    Public modstrBDVIPivas As String, modstrcnnBDVIPivas As String
    Public modTipoVC As String, modClave As String
    Public modNol As String, modNoc As String
    Public modPathSvrSieSqlHtp As String, modPathCarpPcHtp As String, modPathCarpSvrSieHtp As String
    Public modArchHtp As String, modTitHtp As String
    Public modStrSort As String, modStrFiltro As String
    Public modStrTipo As String, modFechaIni As String, modFechaFin As String
    Public modFec1 As String, modFec2 As String
    Public modStrVip As String, modStrCiudad As String, modStrFacturas As String
    Public modSistema As String = "46", modMaxSistemas As Integer = 50
    Public ModStrFechas As String, modStrImportes As String
    Public modStrStatus As String

    Public modAccesoAutorizado As Boolean
    Public modVersionSoftware As String = "Nov-2008"
    Public modNombreEmpresa As String, modNombreUsuario As String
    ''' <summary>
    ''' In VB.NET a single As clause types every name before it, so modLogoSierra, modLogoGrande and
    ''' modLogoChico are all String, like modLogoSolo.
    ''' </summary>
    Public modLogoSierra, modLogoGrande, modLogoChico As String, modLogoSolo As String
    Public modSierraNet As String, modClaveLicencia As String

    Public modCodigo As String, modPassword As String
    Public modPasswordAcceso As String, modClaveUsuario As String, modClaveUsuarioAcceso As String
    Public modNombreUsuarioAcceso As String
    Public modAutorizaciones As String, modAno As String
    Public modOpciones As String, modVectorAnos As String, modSuc As String, modNomSuc As String
    Public modRep As Integer, mCieAnu As Integer
    Public modMensaje As String, mdblLic As Decimal
    Public modMac As String
    Public mintAnos As Integer, mintMeses As Integer, mintDias As Integer
    Public mdatFecIni As Date, mdatFecFin As Date

    Public modClaveVip As String, modClaveCiudad As String, modClaveEstado As String
    Public modClaveConcepto As String, modClaveGrupo As String, modClaveIva As String
    Public modAutorizaLicencia As Boolean
    Public modVecPrm As String, modVecRep As String, modIva As String, modIvaInc As String, modFechas As String
    Public modTitRep As String, modTitRep2 As String, modTitRep3 As String, modTipRep As Integer

    Public modManualSis As String, modPathMan As String

    ''' <summary>
    ''' Created at startup, so this view is never Nothing, and every caller shares the same
    ''' instance.
    ''' </summary>
    Public modDataView As DataView = New DataView

    ''' <summary>
    ''' Mid$(CurDir, 1, 2) keeps the drive letter and colon, so a current directory of C:\App gives
    ''' C:\SierraDocs\Imag. It is evaluated once, so a later change of directory does not move these
    ''' paths.
    ''' </summary>
    Public modPathImag As String = Mid$(CurDir, 1, 2) & "\SierraDocs\Imag"
    Public modPathPdf As String = Mid$(CurDir, 1, 2) & "\SierraDocs\Pdf"
    Public modPathPps As String = Mid(CurDir, 1, 2) & "\SierraDocs\Pps"
    Public modPathLics As String = Mid(CurDir, 1, 2) & "\SierraLics"
    Public modPathBD As String = Mid(CurDir, 1, 2) & "\SierraBD"
    Public mCerSes As Integer
    Public strTipo As String, strActividad As String
    Public mPswUsr As String, mPswDoc As String, mPswSft As String, mPswUti As String
    Public mPswSql As String, mPswBd As String, mPswSrv As String, mPswLic As String
    Public mPathUrl As String
    Public mstrUrl As String

    Public mstrPathSvrSqlSft As String
    Public modLicPc As String, mMsgLic As String
    Public mBolErrorSS As String, mErrorLeerSvr As Boolean
    Public modCnr As String, modAutorizacionesDemo As String
    Public mFecVal As String , mCod As String, mCve As String
    Public mExisteLicSs As Boolean, mBolValUtiKeyDoc As Boolean
    Public mSta As String, mNomEmp As String, mGpo As String
    Public mSvrSmtp As String, mCveSmtp As String, mSegSmtp As String, mPtoSmtp As String
    Public mDeEmi As String, mPswEmi As String, mAsuEmi As String, mMsgEmi As String, mCopia As String
    Public mPac As String, mUsuario As String, mPswUsuario As String, mEmail As String, mRep As String
    Public mResolucion As String, mRes As Integer, mMet As Integer, mintTip As Integer
    Public mGrd As DataGrid, mGrdView As DataGridView
    Public mCnxPdv As String, mCnxOpe As String, mCnxCxp As String, mCnxCnt As String, mCnxDot As String
    Public mNomSvr As String, mTipCnx As String
    Public mVecCnx As String, mVecLic As String, mCnxCer As String, mCnxVip As String
    Public modPswSqlNew As String, modSa As String

    Public claRegSeg As New claseRegistraSeguridad
    Public intLongReg As Integer = 1024 'longitud del registro de seguridad
    ''' <summary>
    ''' Always logs through the one shared claRegSeg, overwriting the values left by the previous
    ''' call before sending the new record.
    ''' </summary>
    Sub Registra_seguridad()
        claRegSeg.NumeroUsuario = modClaveUsuarioAcceso
        ' Trim throws on Nothing, so modNombreUsuarioAcceso, and strActividad below, must be
        ' assigned before this runs; the number and the type are passed untrimmed.
        claRegSeg.NombreUsuario = modNombreUsuarioAcceso.Trim
        claRegSeg.Tipo = strTipo
        claRegSeg.Actividad = strActividad.Trim
        claRegSeg.Registra_Seguridad()
    End Sub

    ''' <summary>
    ''' Binds a grid to dav, or only unbinds it when dav is Nothing. Under mono a DataGrid keeps the
    ''' row numbers it selected and the rows it drew from the list it showed before, and on an empty
    ''' list its CurrentRowIndex is 0, not -1, and it edits a row it doesn't have when it takes the
    ''' focus: so its selection is cleared while it still matches that list, a view's filter is
    ''' changed while no grid shows it, and a grid with no rows is disabled.
    ''' </summary>
    Sub Enlaza_grid(ByVal grd As DataGrid, ByVal dav As DataView)
        If grd.DataSource IsNot Nothing Then
            ' Counts the rows of the list the grid is still bound to, so with 0 rows the loop does
            ' nothing.
            For intRen As Integer = 0 To grd.BindingContext(grd.DataSource).Count - 1
                If grd.IsSelected(intRen) Then grd.UnSelect(intRen)
            Next
            ' The old binding is dropped before the new view is set, so the grid never moves
            ' directly from one list to another.
            grd.DataSource = Nothing
        End If
        ' With Nothing the grid is left unbound and its Enabled state is kept as it was.
        If dav Is Nothing Then Exit Sub
        grd.DataSource = dav
        ' Count is read only at bind time, so a view with 0 rows gives a disabled grid and one
        ' with 3 rows gives an enabled grid. Because nothing else here updates Enabled, a view
        ' that is filtered later is rebound through this method.
        grd.Enabled = dav.Count > 0
    End Sub

    ''' <summary>
    ''' In VB the number is the upper bound, so this array has 6 elements, indexed 0 to 5.
    ''' </summary>
    Public modGRPlu(5) As String 'REPORTES DEL MODULO DE PRODUCCION
    ''' <summary>
    ''' The upper bound is 10, giving 11 elements, indexed 0 to 10.
    ''' </summary>
    Public modLicMacAdr(10) As String 'MAC ADDRESS DEL SERVIDOR, CPU1, CPU2, ETC
    Public mSvr As String = "servidor.example"
    Public mWidht As Integer = 1024
    Public mHeight As Integer = 768

    ''' <summary>
    ''' The fields in these structures are plain Strings with no fixed length, so the size of each
    ''' record depends on the code that fills it.
    ''' </summary>
    Public Structure RegistroServidor
        Dim RegistroSql As String
    End Structure
    Public Structure RegistroVip
        Dim Registro As String
    End Structure
    Public Structure RegEmpresa
        Dim strNombreEmpresa As String
    End Structure
    ''' <summary>
    ''' Every field is a String, including those whose names suggest numbers or dates, so callers
    ''' must convert values on the way in and out.
    ''' </summary>
    Public Structure RegistroLicencia
        Dim Licencia As String
        Dim NombreFiscal As String
        Dim Codigo As String
        Dim Clave As String
        Dim Autorizaciones As String
        Dim StatusPrueba As String
        Dim FechaPrueba As String
        Dim NumeroAut As String
        Dim NumeroSta As String
        Dim NumRemAut As String
        Dim LicPc As String
        Dim Cnx As String
        Dim ValidBin As String
    End Structure

    ''' <summary>
    ''' Repeats the first three fields of RegistroLicencia with the same names and order, so they
    ''' can be copied field by field between the two structures.
    ''' </summary>
    Public Structure LicenciaTemporal
        Dim Licencia As String
        Dim NombreFiscal As String
        Dim Codigo As String
    End Structure
    Public Structure RegistroLicPc
        Dim RegLicPc As String
    End Structure
    Public Structure RegistroTem
        Dim RegTem As String
    End Structure
End Module
