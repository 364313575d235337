''' <summary>The report preview: the report given to CrystalReportViewer1 fills the form.</summary>
Public Class ShowReport
End Class
