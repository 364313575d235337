Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The sales quotation report. RefrPrnt gives it the quotation's rows and eight parameters:
''' company name, invoice disc %, invoice discount, cartage, title, terms, advance tax % and
''' advance tax. Its layout (.rpt) is not part of these files.
''' </summary>
Public Class OEPrntSQT
    Inherits ReportDocument
End Class
