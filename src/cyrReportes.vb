Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The typed reports that frmRec_ImpReportes shows: 1 movements, 2 points summary, 8 groups,
''' 9 customers, 90 security log, 91 users.
''' </summary>
Public Class cyrCdx
    Inherits ReportClass
End Class

Public Class cyrRes
    Inherits ReportClass
End Class

Public Class cyrGrupos
    Inherits ReportClass
End Class

Public Class cyrClientes
    Inherits ReportClass
End Class

Public Class cyrRepSeguridad
    Inherits ReportClass
End Class

Public Class cyrRepUsuarios
    Inherits ReportClass
End Class
