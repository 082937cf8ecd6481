''' <summary>The print window: the report viewer fills it.</summary>
Public Class FormaDeImpresion
    Inherits Form

    Public CrystalReportViewer1 As New CrystalDecisions.Windows.Forms.CrystalReportViewer With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Impresión"
        ClientSize = New Size(520, 360)
        Controls.Add(CrystalReportViewer1)
    End Sub
End Class
