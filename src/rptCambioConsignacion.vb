''' <summary>The change of consignee request as printed; it runs on the report engine's stand-in in stubs/.</summary>
Public Class rptCambioConsignacion
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides ReadOnly Property ResourceName As String
        Get
            Return "rptCambioConsignacion.rpt"
        End Get
    End Property
End Class
