''' <summary>
''' Exercises the form's lookups: the customer code check and its lookup button, the item lookup
''' from the grid's button cell, Find, the uninvoiced list and the branch switch. Each lookup is a
''' modal HelpForm, and a Dialogs object answers it by picking a row through Dialogs.Choose. After
''' each choice the test reads back the header boxes and grid rows that the chosen row fills.
''' </summary>
Public Class LookupTests
    <Fact>
    Public Sub CustomerCodeIsCheckedOnLeavingAndTheLookupFillsIt()
        Session.LoadSample()
        Using form = Session.OpenForm()
            form.cmdNew.PerformClick()
            ' Answers are used in the order dialogs open: OK for the invalid-code message, then
            ' C0002 for the customer lookup.
            Dim dialogs As New Dialogs(Dialogs.Reply(DialogResult.OK), Dialogs.Choose("C0002"))
            ' Moving focus from corrcode to refno triggers the check; only NOBODY raises the
            ' message, so an empty code passes without one.
            For Each code In {"NOBODY", ""}
                form.corrcode.Focus()
                form.corrcode.Text = code
                form.refno.Focus()
            Next
            Assert.Equal({"Invalid Code, Please re-enter correct one!"}, dialogs.Texts)
            form.h_corrcode.PerformClick()
            Assert.Equal("C0002", form.corrcode.Text)
            ' Focus leaves corrcode again before the party name and phone filled from the chosen
            ' customer are read.
            form.refno.Focus()
            Assert.Equal({"Crescent Stores", "021-7654321"}, {form.prtyname.Text, form.telno.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ItemLookupFromTheButtonCellFillsTheLine()
        Session.LoadSample()
        Using form = Session.OpenForm()
            form.cmdNew.PerformClick()
            form.corrcode.Text = "C0001"
            form.BAdd1.PerformClick()
            form.DataGridView1.CurrentCell = form.DataGridView1.Rows(0).Cells("h_itemcode")
            Dim dialogs As New Dialogs(Dialogs.Choose("101"))
            ' Column 2 of row 0 is the h_itemcode button cell made current above; calling
            ' OnCellClick directly opens the item lookup.
            Session.Raise(form.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(2, 0))
            ' C0001's price category rates item 101 at 12.25; its sale price is 12.50.
            Assert.Equal({"101", "Tea 450g", "12.25"}, {form.DataGridView1.Rows(0).Cells("itemcode").Value, form.DataGridView1.Rows(0).Cells("itemdesc").Value, form.DataGridView1.Rows(0).Cells("rate").Value.ToString})
        End Using
    End Sub

    <Fact>
    Public Sub FindOpensTheChosenQuotation()
        ' Each sample quotation has one line, so the one grid row shows that only the chosen
        ' quotation's lines were loaded.
        Session.LoadSample(Session.Quotation("26KH00001"), Session.Quotation("26KH00002"))
        Using form = Session.OpenForm()
            Dim dialogs As New Dialogs(Dialogs.Choose("26KH00002"))
            form.cmdFind.PerformClick()
            Assert.Equal("26KH00002", form.vochno.Text)
            Assert.Equal("Al-Noor Traders", form.prtyname.Text)
            Assert.Equal(1, form.DataGridView1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub FindUninvoicedListsOnlyQuotationsThatNoInvoiceNames()
        ' 26KH00003 is cancelled, and an uncancelled SLS invoice names 26KH00001 in squoteno,
        ' which leaves 26KH00002 as the only uninvoiced quotation.
        Session.LoadSample(Session.Quotation("26KH00001"), Session.Quotation("26KH00002"), Session.Quotation("26KH00003"),
                           "update glmast set iscancel=1 where vochno='26KH00003'",
                           "insert into glmast (brancode,vochtype,vochno,squoteno,iscancel) values (1,'SLS','26SL00001','26KH00001',0)")
        Using form = Session.OpenForm()
            Dim listed As New List(Of String)
            ' This answer records every row the lookup offers and only then chooses, so the list
            ' itself can be checked.
            Dim dialogs As New Dialogs(Sub(dialog)
                                           For Each row As DataGridViewRow In CType(dialog, HelpForm).DataGridView1.Rows
                                               listed.Add(row.Cells("vochno").Value)
                                           Next
                                           Dialogs.Choose("26KH00002")(dialog)
                                       End Sub)
            form.cmdViewUnInvoiced.PerformClick()
            Assert.Equal({"26KH00002"}, listed)
            Assert.Equal("26KH00002", form.vochno.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SwitchBranchReloadsTheFormForTheChosenBranch()
        ' Every header is moved to branch 2, so after switching to branch 2, Next from the empty
        ' form finds the quotation there.
        Session.LoadSample(Session.Quotation("26KH00001"), "update glmast set brancode=2")
        Using form = Session.OpenForm()
            Dim dialogs As New Dialogs(Dialogs.Choose("2"))
            form.cmdSwBranch.PerformClick()
            Assert.Equal("2", form.brancode.Text)
            form.cmdNext.PerformClick()
            Assert.Equal("26KH00001", form.vochno.Text)
        End Using
    End Sub
End Class
