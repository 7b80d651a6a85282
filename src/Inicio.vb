Imports System.Configuration

''' <summary>
''' The start: fills the module variables from the program's settings (App.config) and runs the
''' screen that the first argument names, such as frmRec_AltaClientes.
''' </summary>
Module Inicio
    ''' <summary>
    ''' args(0) must name a Form class in the LanviVik namespace that has a public parameterless
    ''' constructor. Run with no argument, reading args(0) throws IndexOutOfRangeException after the
    ''' settings are loaded but before any window opens.
    ''' </summary>
    Sub Main(ByVal args() As String)
        Cargar_Configuracion()
        Application.EnableVisualStyles()
        ' Passing True makes Type.GetType throw TypeLoadException for an unknown name instead of
        ' returning Nothing.
        Application.Run(CType(Activator.CreateInstance(Type.GetType("LanviVik." & args(0), True)), Form))
    End Sub

    Sub Cargar_Configuracion()
        ' A key missing from appSettings reads as Nothing, which the concatenations below turn
        ' into empty text. Both connection strings use the same server and SQL login and differ
        ' only in Initial Catalog.
        Dim cfg As Specialized.NameValueCollection = ConfigurationManager.AppSettings
        modSvrSql = cfg("SvrSql")
        modstrBDVIP = cfg("BDVIP")
        modstrBDSEG = cfg("BDSEG")
        modSa = cfg("UsuSql")
        modPswSqlNew = cfg("PswSql")
        modstrcnnBDVIP = "Data Source=" & modSvrSql & ";Initial Catalog=" & modstrBDVIP & ";User ID=" & modSa & ";Password=" & modPswSqlNew
        modstrCnnBDSEG = "Data Source=" & modSvrSql & ";Initial Catalog=" & modstrBDSEG & ";User ID=" & modSa & ";Password=" & modPswSqlNew
        modNombreEmpresa = cfg("NombreEmpresa")
        modClaveLicencia = cfg("ClaveLicencia")
        modClaveUsuarioAcceso = cfg("ClaveUsuario")
        modNombreUsuarioAcceso = cfg("NombreUsuario")
        mSvrSmtp = cfg("SvrSmtp")
        mPtoSmtp = cfg("PtoSmtp")
        mSegSmtp = cfg("SegSmtp")
        mDeEmi = cfg("DeEmi")
        mPswEmi = cfg("PswEmi")
        mCopia = cfg("Copia")
    End Sub
End Module
