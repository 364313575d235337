' STAND-IN for Crystal Reports (a report engine and renderer that cannot be had here). It keeps
' the rows and the parameter values that a report is given; CrystalReportViewer shows them plainly.
Namespace CrystalReports.Engine
    Public Class ReportDocument
        Friend Rows As DataTable
        Friend ReadOnly Parameters As New List(Of Object)

        Public Sub SetDataSource(ByVal dataSource As DataTable)
            Rows = dataSource
        End Sub

        Public Sub SetParameterValue(ByVal index As Integer, ByVal value As Object)
            Do While Parameters.Count <= index
                Parameters.Add(Nothing)
            Loop
            Parameters(index) = value
        End Sub
    End Class
End Namespace
