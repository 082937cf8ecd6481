' Plain stand-in for the Crystal Reports engine and viewer (a report renderer, not rebuilt here):
' a report keeps the parameter values it is given, and the viewer lists them under its name.

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportClass
        Public ReadOnly Property ParameterValues As New Collections.Specialized.OrderedDictionary

        Public Overridable ReadOnly Property ResourceName As String
            Get
                Return Me.GetType().Name
            End Get
        End Property

        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            ParameterValues(name) = val
        End Sub
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private mReporte As Object
        Private ReadOnly mHoja As New Label With {.Dock = DockStyle.Fill, .BackColor = Color.White, .Padding = New Padding(8)}

        Public Sub New()
            Controls.Add(mHoja)
        End Sub

        ''' <summary>The report shown: its name, then a line for each parameter with its value.</summary>
        Public Property ReportSource As Object
            Get
                Return mReporte
            End Get
            Set(ByVal value As Object)
                mReporte = value
                Dim reporte As CrystalReports.Engine.ReportClass = value
                Dim lineas As New List(Of String) From {reporte.ResourceName, ""}
                For Each parametro As DictionaryEntry In reporte.ParameterValues
                    lineas.Add(parametro.Key & ": " & CStr(parametro.Value))
                Next
                mHoja.Text = String.Join(vbCrLf, lineas)
            End Set
        End Property
    End Class

End Namespace
