''' <summary>
''' Prints a loaded quotation and reads back the ShowReport form it opens. The report viewer there
''' exposes the data rows as a DataGridView and the parameter values, in index order, as a ListBox.
''' The second test checks the message shown when the print query finds nothing.
''' </summary>
Public Class PrintTests
    <Fact>
    Public Sub PrintShowsTheQuotationAndItsParametersInTheReport()
        Session.LoadSample(Session.Quotation("26KH00001"),
                           "insert into ictran (brancode,vochtype,vochno,tranno,itemcode,qty) values (1,'SQT','26KH00001',2,102,5)",
                           "update glmast set invdiscp=2,invdisca=3,cartamnt=40,advtaxp=0.5,advtaxa=1,termsncond='Cash'")
        Using form = Session.OpenForm("26KH00001")
            form.cmdPrnt.PerformClick()
            Dim report = Application.OpenForms.OfType(Of ShowReport).Single
            Dim rows As DataTable = report.CrystalReportViewer1.Controls.OfType(Of DataGridView).Single.DataSource
            Dim parameters = report.CrystalReportViewer1.Controls.OfType(Of ListBox).Single.Items.Cast(Of Object)
            ' The report form is closed before the assertions, so a failed assertion does not
            ' leave it open for later tests.
            report.Close()
            Assert.Equal({"Tea 450g", "Sugar 1kg"}, rows.Rows.Cast(Of DataRow).Select(Function(row) row("itemdesc")))
            Assert.Equal({"26KH00001", "Al-Noor Traders", "Karachi Sales", "Garbemex Trading"}, {rows.Rows(0)("vochno"), rows.Rows(0)("PrtyName"), rows.Rows(0)("sunitdesc"), rows.Rows(0)("distname")})
            ' The parameter order is company name, invoice discount percent and amount, cartage,
            ' menu title, terms, and advance tax percent and amount, matching the glmast update
            ' above.
            Assert.Equal(New Object() {"Garbemex Trading", 2.0, 3.0, 40.0, "Sales Quotation", "Cash", 0.5, 1.0}, parameters)
        End Using
    End Sub

    <Fact>
    Public Sub PrintWithNoDataSaysSo()
        Session.LoadSample(Session.Quotation("26KH00001"))
        Using form = Session.OpenForm("26KH00001")
            ' Deleting every header after the form has loaded leaves the print query with nothing
            ' to find.
            exec_sql(dsnCompType, dsnCompStr, "delete from glmast")
            Dim dialogs As New Dialogs(Dialogs.Reply(DialogResult.OK))
            form.cmdPrnt.PerformClick()
            Assert.Equal({"Data not exist for selected criteria"}, dialogs.Texts)
            Assert.Empty(Application.OpenForms.OfType(Of ShowReport))
        End Using
    End Sub
End Class
