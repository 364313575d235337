''' <summary>
''' Drives the quotation form as a user would and checks what the form fills in and computes. The
''' steps are New, a customer code, an added line and cell edits. Cell reads the last grid row,
''' which is the row Session.EditCell writes to, and NewQuotation builds the starting line that two
''' tests share. NumberColumnTests checks which key presses the rate cell's edit box lets through.
''' </summary>
Public Class EntryTests
    ''' <summary>
    ''' Val turns an empty or non-numeric cell into 0, so a missing value fails the numeric
    ''' comparison instead of throwing.
    ''' </summary>
    Private Shared Function Cell(ByVal form As OEUpdtSQT, ByVal column As String) As Double
        Return Val(form.DataGridView1.Rows(form.DataGridView1.Rows.Count - 1).Cells(column).Value)
    End Function

    ''' <summary>A new quotation for C0001 with one line: 3 packs of 12 and 5 loose of item 101 at 10 % discount.</summary>
    Private Shared Function NewQuotation() As OEUpdtSQT
        ' The caller owns the returned form and disposes it with Using.
        Dim form = Session.OpenForm()
        form.cmdNew.PerformClick()
        form.corrcode.Text = "C0001"
        form.BAdd1.PerformClick()
        Session.EditCell(form, "itemcode", "101")
        Session.EditCell(form, "qtyc", "3")
        Session.EditCell(form, "qtyp", "5")
        Session.EditCell(form, "discpct", "10")
        Return form
    End Function

    <Fact>
    Public Sub NewShowsNumberPlaceholderTodayAndFirstSalesUnit()
        Session.LoadSample()
        Using form = Session.OpenForm()
            form.cmdNew.PerformClick()
            ' The number is only given on save, so a new quotation shows this placeholder; the
            ' sales unit defaults to code 1 with prefix KH.
            Assert.Equal("**NEW**", form.vochno.Text)
            Assert.Equal(Date.Today, form.vochdate.Value.Date)
            Assert.Equal("1", form.sunitcode.Text)
            Assert.Equal("KH", form.sunitprefix.Text)
            Assert.True(form.cmdSav.Enabled)
            Assert.False(form.cmdNew.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ItemCodeFillsTheLineAndEditsRecompute()
        Session.LoadSample()
        Using form = NewQuotation()
            Assert.Equal("Tea 450g", form.DataGridView1.Rows(0).Cells("itemdesc").Value)
            Assert.Equal("PCS", form.DataGridView1.Rows(0).Cells("measunit").Value)
            ' C0001's price category rates item 101 at 12.25 (its sale price is 12.50).
            Assert.Equal({41, 12.25, 502.25, 50, 17, 77, 529.25}, {Cell(form, "qty"), Cell(form, "rate"), Cell(form, "amount"), Cell(form, "discamnt"), Cell(form, "staxpct"), Cell(form, "staxamnt"), Cell(form, "netamnt")})
            Assert.Equal("PCS", form.measunit.Text)
            ' 240 is the quantity item 101 came in at in the sample data.
            Assert.Equal(240.0, Val(form.GridStock.Rows(0).Cells("Stock").Value))
            Session.EditCell(form, "rate", "10")
            ' At rate 10: amount 410, discount 41, tax 17 % of 369 = 62.73 shown as 63, net 369 +
            ' 63 = 432.
            Assert.Equal({410, 41, 63, 432}, {Cell(form, "amount"), Cell(form, "discamnt"), Cell(form, "staxamnt"), Cell(form, "netamnt")})
            Session.EditCell(form, "rate", "-1")
            ' The negative rate is refused with a message, and the amount keeps its value from
            ' rate 10.
            Assert.Equal("Negative Rate is not allowed!", form.txtMessage.Text)
            Assert.Equal(410.0, Cell(form, "amount"))
        End Using
    End Sub

    <Fact>
    Public Sub TotalsTakeInvoiceDiscountCartageAndAdvanceTax()
        Session.LoadSample()
        Using form = NewQuotation()
            form.invdiscp.Text = "2.5"
            form.cartamnt.Text = "250"
            form.advtaxp.Text = "0.5"
            ' Worked: invoice discount 2.5 % of 529.25 = 13.23 shown as 13, giving 516.25; adding
            ' cartage 250 gives 766.25; advance tax 0.5 % = 3.83 shown as 4; total 770.25.
            Assert.Equal({41, 502.25, 50, 77, 529.25, 13, 516.25, 766.25, 4, 770.25}, {form.tqty, form.tamount, form.tdiscamnt, form.tstaxamnt, form.gnetamnt, form.invdisca, form.tnetamnt, form.tnetamnt1, form.advtaxa, form.nnetamnt}.Select(Function(box) Val(box.Text)))
        End Using
    End Sub
End Class

Public Class NumberColumnTests
    <Fact>
    Public Sub NumberCellsTakeOnlyWhatMakesANumber()
        Session.LoadSample()
        Using form = Session.OpenForm()
            form.cmdNew.PerformClick()
            form.BAdd1.PerformClick()
            form.DataGridView1.CurrentCell = form.DataGridView1.Rows(0).Cells("rate")
            form.DataGridView1.BeginEdit(True)
            Dim box As TextBox = form.DataGridView1.EditingControl
            ' Sets the text with the caret at its end, raises OnKeyPress directly, and returns
            ' True when the key was let through, that is, not marked Handled.
            Dim taken = Function(text As String, key As Char)
                            box.Text = text
                            box.SelectionStart = text.Length
                            Dim press As New KeyPressEventArgs(key)
                            Session.Raise(box, "OnKeyPress", press)
                            Return Not press.Handled
                        End Function
            ' Allowed are a leading minus, a first decimal point and a digit after it. Refused are
            ' a second point, a minus after a digit, a letter and a space.
            Assert.Equal({True, True, True, False, False, False, False}, {taken("", "-"c), taken("-1", "."c), taken("1.5", "7"c), taken("1.5", "."c), taken("1", "-"c), taken("1", "a"c), taken("1", " "c)})
        End Using
    End Sub
End Class
