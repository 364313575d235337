' STAND-IN for the Crystal Reports viewer: it renders nothing, and lists the report's parameter
' values above a grid of its rows.
Imports CrystalDecisions.CrystalReports.Engine

Namespace Windows.Forms
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly ParameterList As New ListBox With {.Dock = DockStyle.Top}
        Private ReadOnly RowGrid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True}
        Private Report As ReportDocument

        Public Sub New()
            Controls.Add(RowGrid)
            Controls.Add(ParameterList)
        End Sub

        Public Property ReportSource As Object
            Get
                Return Report
            End Get
            Set(ByVal value As Object)
                Report = value
                ParameterList.DataSource = Report.Parameters
                RowGrid.DataSource = Report.Rows
            End Set
        End Property
    End Class
End Namespace
