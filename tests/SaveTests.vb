''' <summary>
''' Covers saving, editing, undoing, cancelling and stepping through quotations, checking both the
''' form's state and the rows written to glmast, ictran, gltran and adgllink. Message boxes are
''' answered by a Dialogs object, and their texts are compared in order. Session.Value reads results
''' as one string, often joined with concat_ws or group_concat, so one assertion covers several
''' columns. LoadSample resets sSalesPers and sSperCode; sYearTag is reset in a Finally block
''' instead.
''' </summary>
Public Class SaveTests
    <Fact>
    Public Sub SaveRefusesWithEachMessage()
        Session.LoadSample()
        Using form = Session.OpenForm()
            form.cmdNew.PerformClick()
            form.corrcode.Text = "C0001"
            ' There is one OK answer for each of the four refused saves.
            Dim dialogs As New Dialogs(Dialogs.Reply(DialogResult.OK), Dialogs.Reply(DialogResult.OK), Dialogs.Reply(DialogResult.OK), Dialogs.Reply(DialogResult.OK))
            ' Each save fails for a different reason, and each step clears one check before the
            ' next: first no lines, then an empty party code, then an empty sales unit prefix,
            ' then a posted period.
            form.cmdSav.PerformClick()
            form.BAdd1.PerformClick()
            Session.EditCell(form, "itemcode", "101")
            form.corrcode.Text = ""
            form.cmdSav.PerformClick()
            form.corrcode.Text = "C0001"
            exec_sql(dsnCompType, dsnCompStr, "update glsalesunits set sunitprefix='' where sunitcode=1")
            form.cmdSav.PerformClick()
            ' Restoring the prefix and posting today's date leaves the posted period as the only
            ' reason left to refuse.
            exec_sql(dsnCompType, dsnCompStr, "update glsalesunits set sunitprefix='KH' where sunitcode=1;insert into adposting values ('" & Format(Date.Today, "yyyyMMdd") & "')")
            form.cmdSav.PerformClick()
            Assert.Equal({"No Child Transactions exist, save will not process further", "Invalid Party Code, Document cannot be Saved!",
                          "Invalid Sales Unit Prefix, Document cannot be Saved!", "Cannot enter transactions in Posted Period"}, dialogs.Texts)
            ' None of the four refused attempts wrote a header.
            Assert.Equal("0", Session.Value("select count(*) from glmast"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesHeaderAndLinesUnderTheNextNumber()
        ' The seeded number is this year's two digits, KH and a serial ending in 7, so the next
        ' saved number must end in 8.
        Dim number As String = Format(Date.Today, "yy") & "KH0000"
        Session.LoadSample("insert into glmast (brancode,vochtype,vochno) values (1,'SQT','" & number & "7')")
        Using form = Session.OpenForm()
            form.cmdNew.PerformClick()
            form.corrcode.Text = "C0001"
            form.BAdd1.PerformClick()
            Session.EditCell(form, "itemcode", "101")
            Session.EditCell(form, "qtyc", "3")
            form.BAdd1.PerformClick()
            Session.EditCell(form, "itemcode", "102")
            Session.EditCell(form, "qtyc", "1")
            form.cmdSav.PerformClick()
            Assert.Equal(number & "8", form.vochno.Text)
            Assert.True(form.cmdEdt.Enabled)
            Assert.Equal("Al-Noor Traders", form.prtyname.Text)
            ' For item 101, 3 packs of 12 give qty 36 at cost 9, so 36 × 9 = 324. For item 102,
            ' one pack gives qty 10, so a pack holds 10, and 10 × 2 = 20. crqty repeats qty.
            Assert.Equal("C0001|Al-Noor Traders|KH|1|TESTER", Session.Value("select concat_ws('|',corrcode,prtyname,sunitprefix,sunitcode,entruser) from glmast where vochno='" & number & "8'"))
            ' Item 101 came in at 2160 for 240 (9 each), item 102 at 1000 for 500 (2 each).
            Assert.Equal("1|101|36|9|324|36,2|102|10|2|20|10", Session.Value("select group_concat(concat_ws('|',tranno,itemcode,qty,costrate,costamnt,crqty) order by tranno) from ictran where vochno='" & number & "8'"))
        End Using
    End Sub

    <Fact>
    Public Sub EditSavesAndUndoReloads()
        Session.LoadSample(Session.Quotation("26KH00001"))
        Using form = Session.OpenForm("26KH00001")
            form.cmdEdt.PerformClick()
            form.remarks.Text = "changed"
            ' Undo reloads the stored remark and leaves edit mode, so Save is disabled again.
            form.cmdRev.PerformClick()
            Assert.Equal("first", form.remarks.Text)
            Assert.False(form.cmdSav.Enabled)
            form.cmdEdt.PerformClick()
            form.remarks.Text = "second"
            ' Setting qtyc to 2 on the single line gives 2 × 12 = 24, the sum checked after
            ' saving.
            Session.EditCell(form, "qtyc", "2")
            form.cmdSav.PerformClick()
            Assert.Equal("second|24", Session.Value("select concat_ws('|',a.remarks,sum(b.qty)) from glmast a join ictran b on b.vochno=a.vochno group by a.remarks"))
            Assert.Equal("second", form.remarks.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FailedLineWriteKeepsTheSavedLines()
        Session.LoadSample(Session.Quotation("26KH00001"))
        Using form = Session.OpenForm("26KH00001")
            form.cmdEdt.PerformClick()
            form.BAdd1.PerformClick()
            Session.EditCell(form, "itemcode", "102")
            ' A 300-character item remark makes the line write fail with the database's Data too
            ' long error.
            Session.EditCell(form, "itemremarks", New String("x"c, 300))
            Dim dialogs As New Dialogs(Dialogs.Reply(DialogResult.OK))
            form.cmdSav.PerformClick()
            Assert.StartsWith("Data too long", dialogs.Texts.Single)
            ' After the failed write, only the original line is stored and it is still
            ' uncancelled.
            Assert.Equal("1|101|12|0", Session.Value("select group_concat(concat_ws('|',tranno,itemcode,qty,iscancel)) from ictran where vochno='26KH00001'"))
        End Using
    End Sub

    <Fact>
    Public Sub YearTablesTakeTheSaveAndTheInvoice()
        Dim tables = {"glmast", "ictran", "gltran", "glaccts", "icitems"}
        ' Creates empty copies of the tables with a _y suffix; accounts and items are then copied
        ' so C0001 and item 101 are still found.
        Session.LoadSample(tables.Select(Function(table) "drop table if exists " & table & "_y;create table " & table & "_y like " & table).ToArray)
        exec_sql(dsnCompType, dsnCompStr, "insert into glaccts_y select * from glaccts;insert into icitems_y select * from icitems")
        ' With sYearTag set, the form reads and writes the _y tables.
        sYearTag = "_y"
        Try
            Dim number As String
            Using form = Session.OpenForm()
                form.cmdNew.PerformClick()
                form.corrcode.Text = "C0001"
                form.BAdd1.PerformClick()
                Session.EditCell(form, "itemcode", "101")
                form.cmdSav.PerformClick()
                number = form.vochno.Text
            End Using
            ' The header and one line are written to the _y tables, and nothing to plain glmast.
            Assert.Equal("C0001|1|0", Session.Value("select concat_ws('|',corrcode,(select count(*) from ictran_y),(select count(*) from glmast)) from glmast_y"))
            ' @p0 passes the saved number as a parameter; an invoice naming it in glmast_y is
            ' enough to disable Edit.
            exec_sql(dsnCompType, dsnCompStr, "insert into glmast_y (brancode,vochtype,vochno,squoteno,iscancel) values (1,'SLS','26SL00001',@p0,0)", number)
            Using form = Session.OpenForm(number)
                Assert.False(form.cmdEdt.Enabled)
            End Using
        Finally
            ' LoadSample does not reset sYearTag, so it must be cleared here or later tests would
            ' use the _y tables.
            sYearTag = ""
        End Try
    End Sub

    <Fact>
    Public Sub InvoicedQuotationCannotBeEditedOrCancelled()
        ' An uncancelled SLS header whose squoteno names the quotation marks the quotation as
        ' invoiced.
        Session.LoadSample(Session.Quotation("26KH00001"), "insert into glmast (brancode,vochtype,vochno,squoteno,iscancel) values (1,'SLS','26SL00001','26KH00001',0)")
        Using form = Session.OpenForm("26KH00001")
            Assert.Equal("26SL00001", form.invcno.Text)
            Assert.False(form.cmdEdt.Enabled)
            Assert.False(form.cmdDel.Enabled)
            Assert.True(form.cmdPrnt.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CancelMarksTheQuotationAfterYes()
        Session.LoadSample(Session.Quotation("26KH00001"))
        Using form = Session.OpenForm("26KH00001")
            ' No on the first confirmation leaves the quotation as it is; Yes on the second, then
            ' OK on the success message.
            Dim dialogs As New Dialogs(Dialogs.Reply(DialogResult.No), Dialogs.Reply(DialogResult.Yes), Dialogs.Reply(DialogResult.OK))
            form.cmdDel.PerformClick()
            Assert.Equal("0", Session.Value("select iscancel from glmast"))
            form.cmdDel.PerformClick()
            Assert.Equal("Document Cancelled Seccessfully!", dialogs.Texts.Last)
            ' Cancelling flags the header, the line and the ledger row, records the user, removes
            ' the adgllink row, and clears the form.
            Assert.Equal("1|1|1|TESTER|0", Session.Value("select concat_ws('|',a.iscancel,b.iscancel,c.iscancel,a.cancuser,(select count(*) from adgllink)) from glmast a, ictran b, gltran c where b.vochno=a.vochno"))
            Assert.Equal("", form.vochno.Text)
        End Using
        Using form = Session.OpenForm("26KH00001")
            ' Reopened, the quotation shows the cancelled mark and cannot be edited.
            Assert.True(form.isCancel.Visible)
            Assert.False(form.cmdEdt.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub FailedCancelKeepsTheLinksAndCanBeTriedAgain()
        Session.LoadSample(Session.Quotation("26KH00001"))
        Using form = Session.OpenForm("26KH00001")
            Dim dialogs As New Dialogs(Dialogs.Reply(DialogResult.Yes), Dialogs.Reply(DialogResult.OK), Dialogs.Reply(DialogResult.Yes), Dialogs.Reply(DialogResult.OK))
            ' With gltran renamed, the cancel fails; Finally renames it back so the retry and
            ' later tests find the table.
            exec_sql(dsnCompType, dsnCompStr, "rename table gltran to gltran_away")
            Try
                form.cmdDel.PerformClick()
            Finally
                exec_sql(dsnCompType, dsnCompStr, "rename table gltran_away to gltran")
            End Try
            Assert.StartsWith("Cancellation Failed", dialogs.Texts(1))
            ' The header stays uncancelled and the GL link is kept, so the second attempt can
            ' succeed.
            Assert.Equal("0|1", Session.Value("select concat_ws('|',iscancel,(select count(*) from adgllink)) from glmast"))
            form.cmdDel.PerformClick()
            Assert.Equal("Document Cancelled Seccessfully!", dialogs.Texts.Last)
        End Using
    End Sub

    <Fact>
    Public Sub PreviousAndNextStepThroughTheBranchAndTheSalesPerson()
        ' The middle quotation belongs to sales person S0009, and the others to S0001.
        Session.LoadSample(Session.Quotation("26KH00001"), Session.Quotation("26KH00002", "S0009"), Session.Quotation("26KH00003"))
        Using form = Session.OpenForm("26KH00001")
            form.cmdNext.PerformClick()
            Assert.Equal("26KH00002", form.vochno.Text)
            form.cmdNext.PerformClick()
            ' Next at the last quotation stays on 26KH00003.
            form.cmdNext.PerformClick()
            Assert.Equal("26KH00003", form.vochno.Text)
            form.cmdPrev.PerformClick()
            Assert.Equal("26KH00002", form.vochno.Text)
        End Using
        ' With a sales person set, Prev from 26KH00003 skips S0009's 26KH00002.
        sSalesPers = 1
        sSperCode = "S0001"
        Using form = Session.OpenForm("26KH00003")
            form.cmdPrev.PerformClick()
            Assert.Equal("26KH00001", form.vochno.Text)
        End Using
    End Sub
End Class
