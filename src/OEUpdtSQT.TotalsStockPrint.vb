' Keeps a sales quotation form's money totals in step with its item grid, looks up an item's stock
' and pack details, and prints the quotation as a Crystal report. Grid edits and changes to the
' discount, cartage and advance-tax boxes all lead to RefrTotal, which rebuilds every total box in
' a fixed order. The shared AddMode flag decides which handlers act: recalculation and sales-unit
' lookups run only while it is 1 or more, and branch switching only while it is 0 or less. Loading
' another voucher goes through InitReco after vochno or brancode is set, and printing reads the
' saved voucher back from the database by branch, type and number.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class OEUpdtSQT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds all totals from scratch, so the result depends only on the grid and the header
    ''' boxes, never on earlier totals. Example: grid amount 1000, discount 100 and sales tax 170
    ''' give gnetamnt 1070.
    ''' </summary>
    Private Sub RefrTotal()
        ' With Resume Next, a failing step is skipped and the next one still runs, so one bad cell
        ' cannot stop the remaining totals from being written.
        On Error Resume Next
        Dim rCount As Integer
        Dim rInitial As Integer
        Dim rEndRec As Integer

        tqty.Text = 0
        tamount.Text = 0
        tdiscamnt.Text = 0
        tstaxamnt.Text = 0
        gnetamnt.Text = 0
        ' mtranno ends up equal to the number of grid rows counted by the loop.
        mtranno = 0
        rInitial = 0

        rEndRec = DataGridView1.Rows.Count - 1

        For rCount = rInitial To rEndRec
            mtranno = mtranno + 1
            ' Val turns empty or non-numeric cells into 0, so blank rows add nothing to the sums.
            tqty.Text = Val(tqty.Text) + Val(DataGridView1.Rows(rCount).Cells("qty").Value)
            tamount.Text = Val(tamount.Text) + Val(DataGridView1.Rows(rCount).Cells("amount").Value)
            tdiscamnt.Text = Val(tdiscamnt.Text) + Val(DataGridView1.Rows(rCount).Cells("discamnt").Value)
            tstaxamnt.Text = Val(tstaxamnt.Text) + Val(DataGridView1.Rows(rCount).Cells("staxamnt").Value)
        Next rCount
        gnetamnt.Text = Val(tamount.Text) - Val(tdiscamnt.Text) + Val(tstaxamnt.Text)

        Dim mTotal As Double
        Dim mDiscAmount As Double
        Dim mVtaxAmount As Double
        Dim mNetTotal As Double

        ' A nonzero percent overwrites invdisca. When the percent is 0, any amount typed straight
        ' into invdisca is kept and still subtracted below.
        If Not (Val(invdiscp.Text) = 0) Then
            mTotal = Val(gnetamnt.Text)
            mDiscAmount = 0.0#
            ' With gnetamnt 1070 and a calcDiv result of 0.05, this gives 53.5. Math.Round with 0
            ' digits rounds half to even, giving 54.
            mDiscAmount = Math.Round(mTotal * calcDiv(Val(invdiscp.Text), 100), 0)
            invdisca.Text = mDiscAmount
        End If
        ' Continuing the example: 1070 - 54 = 1016. Adding cartage of 50 on the next line gives
        ' tnetamnt1 = 1066.
        tnetamnt.Text = Val(gnetamnt.Text) - Val(invdisca.Text)
        tnetamnt1.Text = Val(tnetamnt.Text) + Val(cartamnt.Text)

        ' Advance tax is worked out on the amount after discount plus cartage. A zero percent
        ' keeps a hand-entered advtaxa in the same way as the invoice discount.
        If Not (Val(advtaxp.Text) = 0) Then
            mNetTotal = Val(tnetamnt1.Text)
            mVtaxAmount = 0.0#
            mVtaxAmount = Math.Round(mNetTotal * calcDiv(Val(advtaxp.Text), 100), 0)
            advtaxa.Text = mVtaxAmount
        End If
        ' Final net: with a 1% rate, 1066 gives 10.66, which rounds to 11, so nnetamnt is 1077.
        nnetamnt.Text = Val(tnetamnt1.Text) + Val(advtaxa.Text)
        On Error GoTo 0
    End Sub
    Private Sub sperdesc_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles sperdesc.SelectedIndexChanged
        ' Copies the combo's bound key only while adding or editing, so browsing a loaded voucher
        ' leaves spercode as saved.
        If AddMode >= 1 Then spercode.Text = sperdesc.SelectedValue
    End Sub
    Private Sub ExitToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills GridStock with the current item's balance per branch and location up to the voucher
    ''' date, then fills the pack fields from the item master.
    ''' </summary>
    Private Sub ShowStock()
        Dim rsStock As DataTable
        Dim rsti As DataTable

        ' Balance is the sum of qty times drcrsign. Nulls count as 0, so rows with no sign add
        ' nothing.
        mQuery = "select a.brancode,a.locacode,b.LocaDesc as StoreName,sum(isnull(a.qty,0)*isnull(a.drcrsign,0)) as Stock "
        mQuery = mQuery & "from (ictran" & sYearTag & " a left join icloca b on b.locacode=a.locacode) "
        ' Cancelled rows (iscancel above 0) are left out, and only rows with stcktran=1 count. Val
        ' turns a blank item code into 0.
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) and a.stcktran=1 and a.itemcode=" & Val(itemcode.Text) & " "
        ' Rows dated after the voucher date are left out, so the stock shown is the balance as of
        ' the quotation date.
        mQuery = mQuery & "and a.vochdate<='" & Format(vochdate.Value, sDtQuery) & "' "
        mQuery = mQuery & "group by a.brancode,a.locacode,b.locadesc order by a.brancode,a.locacode "
        rsStock = getdata(dsnCompType, dsnCompStr, mQuery)
        GridStock.DataSource = rsStock
        GridStock.Refresh()

        With GridStock

            ' The key columns stay in the DataTable for code to use but are hidden from the user.
            .Columns("brancode").Visible = False
            .Columns("locacode").Visible = False

            .Columns("StoreName").Width = 150
            .Columns("Stock").Width = 100
        End With

        mQuery = "Select a.* "
        mQuery = mQuery & "from icitems" & sYearTag & " a "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) "
        mQuery = mQuery & "and (a.inactive is null or a.inactive<=0) "
        mQuery = mQuery & "and a.itemcode=" & Val(itemcode.Text) & " "

        rsti = getdata(dsnCompType, dsnCompStr, mQuery)
        ' Fields are written only when a matching active, uncancelled item exists. Otherwise the
        ' current packsize, measunit and pkngunit text is left as it was.
        If rsti.Rows.Count > 0 Then
            If Not (IsDBNull(rsti.Rows(0).Item("itemcode"))) Then
                If Not (IsDBNull(rsti.Rows(0).Item("packsize"))) Then
                    packsize.Text = Val(rsti.Rows(0).Item("packsize"))
                End If

                If Not (IsDBNull(rsti.Rows(0).Item("measunit"))) Then
                    measunit.Text = Trim(rsti.Rows(0).Item("measunit"))
                End If
                ' Errors reading pkngunit are ignored, so a failure there does not interrupt the
                ' load.
                On Error Resume Next
                If Not (IsDBNull(rsti.Rows(0).Item("pkngunit"))) Then
                    pkngunit.Text = Trim(rsti.Rows(0).Item("pkngunit"))
                End If
                On Error GoTo 0
            End If
        End If
    End Sub
    Private Sub cmdSwBranch_Click(sender As System.Object, e As System.EventArgs) Handles cmdSwBranch.Click
        ' Branch switching is allowed only while no voucher is being added or edited. An empty
        ' pick from HelpShow changes nothing.
        If AddMode <= 0 Then
            Dim FilterText As String = ""
            FilterText = HelpShow("brancode", Me.Name, brancode.Text, "brancode", "")
            If Len(Trim(FilterText)) > 0 Then
                brancode.Text = FilterText
                ' Reloads the form for the newly chosen branch.
                InitReco()
            End If
        End If
    End Sub
    Private Sub corrcode_TextChanged(sender As System.Object, e As System.EventArgs) Handles corrcode.TextChanged

    End Sub
    ''' <summary>
    ''' The cartage, discount and advance-tax boxes all recalc only while AddMode &gt;= 1, so
    ''' loading a saved voucher does not rewrite its stored amounts.
    ''' </summary>
    Private Sub cartamnt_TextChanged(sender As System.Object, e As System.EventArgs) Handles cartamnt.TextChanged
        If AddMode >= 1 Then
            RefrTotal()
        End If
    End Sub
    Private Sub invdiscp_TextChanged(sender As System.Object, e As System.EventArgs) Handles invdiscp.TextChanged
        If AddMode >= 1 Then
            RefrTotal()
        End If
    End Sub
    Private Sub invdisca_TextChanged(sender As System.Object, e As System.EventArgs) Handles invdisca.TextChanged
        If AddMode >= 1 Then
            RefrTotal()
        End If
    End Sub
    Private Sub cmdCopy_Click(sender As System.Object, e As System.EventArgs)
        TabControl1.SelectedTab = TabPage1
        ' VariantType.Empty is 0 and VariantType.Null is 1, so this moves the form from view mode
        ' into add mode, with vochno marked **NEW**, before ActiForm runs.
        If AddMode = VariantType.Empty Then
            AddMode = VariantType.Null
            vochno.Text = "**NEW**"
        End If
        ActiForm()
    End Sub
    Private Sub cmdViewUnInvoiced_Click(sender As System.Object, e As System.EventArgs) Handles cmdViewUnInvoiced.Click
        TabControl1.SelectedTab = TabPage1
        ' The flag is cleared first so that an earlier selection cannot be reused if the dialog
        ' closes without a pick.
        sHelpSele = False
        Dim frmUnInvoiced As New FindUnInvoiced
        Dim FilterText As String
        With frmUnInvoiced
            .vochtype.Text = vochtype.Text
            .brancode.Text = brancode.Text
            ' Runs modally. The dialog reports its choice back through the shared sHelpSele and
            ' sHelpText.
            .ShowDialog()
        End With
        If sHelpSele Then
            FilterText = ""
            FilterText = sHelpText
            If Not (Len(Trim(FilterText)) = 0) Then
                vochno.Text = FilterText
                ' Setting AddMode to 0 puts the form in view mode before InitReco loads the chosen
                ' voucher.
                AddMode = VariantType.Empty
                InitReco()
            End If
        End If
    End Sub
    Private Sub PickItems_Click(sender As System.Object, e As System.EventArgs)
    End Sub
    Private Sub Panel3_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
    End Sub
    Private Sub sunitdesc_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles sunitdesc.SelectedIndexChanged
        If AddMode >= 1 Then
            sunitcode.Text = sunitdesc.SelectedValue
            ' isnull makes a unit with no prefix return an empty string, and an unknown unit code
            ' matches no row.
            sunitprefix.Text = getitem(dsnCompType, dsnCompStr, "select top 1 isnull(sunitprefix,'') as sunitprefix from glsalesunits where isnull(iscancel,0)<=0 and sunitcode=" & Val(sunitcode.Text) & "")
        End If
    End Sub

    Private Sub advtaxp_TextChanged(sender As System.Object, e As System.EventArgs) Handles advtaxp.TextChanged
        If AddMode >= 1 Then
            RefrTotal()
        End If
    End Sub

    Private Sub advtaxa_TextChanged(sender As System.Object, e As System.EventArgs) Handles advtaxa.TextChanged
        If AddMode >= 1 Then
            RefrTotal()
        End If
    End Sub
    Private Sub cmdext_Click(sender As System.Object, e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub
    Private Sub cmdPrnt_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrnt.Click
        RefrPrnt(2)
    End Sub
    Private Sub cmdPrvw_Click(sender As System.Object, e As System.EventArgs)
        RefrPrnt(1)
    End Sub
    ''' <summary>
    ''' Builds one flat row set for the report. Each row is one item line, with the company,
    ''' voucher, party and sales-unit fields repeated on every row.
    ''' </summary>
    Private Sub RefrPrnt(ByVal destout As Integer)
        TabControl1.SelectedTab = TabPage1
        Me.Cursor = Cursors.AppStarting

        Dim rsprint As DataTable
        Dim mQuery As String
        ' Company details are injected as string literals. Single quotes are doubled so that names
        ' containing apostrophes keep the SQL valid.
        mQuery = "select '" & Replace(scompnameprint, "'", "''") & "' as distname,"
        mQuery = mQuery & "'" & Replace(sCompaddr, "'", "''") & "' as distaddr,'" & Replace(sComptelno, "'", "''") & "' as disttel,"
        mQuery = mQuery & "'" & Replace(sCompUrl, "'", "''") & "' as url,'" & Replace(sCompemailid, "'", "''") & "' as emailid,"
        mQuery = mQuery & "'" & Replace(sCompgstno, "'", "''") & "' as sregno,'" & Replace(sCompntnno, "'", "''") & "' as ntnno,"

        mQuery = mQuery & "a.vochtype,a.vochno,a.vochdate,a.refno,a.refdate,a.remarks,a.remarksheading,"
        mQuery = mQuery & "a.corrcode as PrtyCode,c.acctdesc as PrtyName,"
        mQuery = mQuery & "c.address as prtyaddr,c.telno as PrtyTel,c.strno as PrtyGST,"
        mQuery = mQuery & "c.ntnno as prtyntnno,c.srbno as prtysrbno,c.cnicno as prtycnicno,"
        mQuery = mQuery & "c.townname as prtytownname,"

        mQuery = mQuery & "b.tranno,b.locacode,b.itemcode,d.itemdesc,d.packsize,d.pkngunit,d.measunit,"
        mQuery = mQuery & "isnull(b.qty,0) as qty,isnull(b.qtyc,0) as qtyc,isnull(b.qtyp,0) as qtyp,"
        mQuery = mQuery & "b.rate,b.amount,b.discpct,b.discamnt,b.staxpct,b.staxamnt,b.netamnt,b.itemremarks,"
        mQuery = mQuery & "b.invdiscp,b.invdisca,a.cartamnt,b.advtaxp,b.advtaxa,"
        mQuery = mQuery & "a.shipterms,a.shipmethod,a.payterms,a.deliverydate,a.deliveryplace,"
        mQuery = mQuery & "a.sunitcode,e.sunitdesc,e.sunitbrief,e.address as sunitaddress,e.ntnno as sunitntnno,e.gstno as sunitgstno,"
        mQuery = mQuery & "e.srbno as sunitsrbno,e.telno as sunittelno,e.emailid as sunitemailid,e.mobileno as sunitmobileno,"
        mQuery = mQuery & "e.city as sunitcity,e.country as sunitcountry "

        ' Left joins keep the voucher header even when it has no item lines or no matching
        ' account, item or unit, so a header-only voucher still prints.
        mQuery = mQuery & "from ((((glmast" & sYearTag & " a "
        mQuery = mQuery & "left join ictran" & sYearTag & " b on b.brancode=a.brancode and b.vochtype=a.vochtype and b.vochno=a.vochno) "
        mQuery = mQuery & "left join glaccts" & sYearTag & " c on c.brancode=a.brancode and c.acctcode=a.corrcode) "
        mQuery = mQuery & "left join icitems" & sYearTag & " d on d.itemcode=b.itemcode) "
        mQuery = mQuery & "left join glsalesunits e on e.sunitcode=a.sunitcode) "
        mQuery = mQuery & "where a.brancode=" & Val(brancode.Text) & " "
        mQuery = mQuery & "and a.vochtype='" & Replace(vochtype.Text, "'", "''") & "' "
        mQuery = mQuery & "and a.vochno='" & Replace(vochno.Text, "'", "''") & "' "
        mQuery = mQuery & "order by b.tranno"

        rsprint = New DataTable("RptTable")
        rsprint = getdata(dsnCompType, dsnCompStr, mQuery)
        ' No matching header means nothing to print. The cursor is restored before the message,
        ' because the exit skips the later reset.
        If rsprint.Rows.Count <= 0 Then
            Me.Cursor = Cursors.Default
            MsgBox("Data not exist for selected criteria")
            Exit Sub
        End If
        Dim cCompName As String
        cCompName = Trim(scompnameprint)

        Dim rptDoc As Object
        rptDoc = New OEPrntSQT
        rptDoc.SetDataSource(rsprint)

        ' Parameters are set by position, so their order must match the parameter order defined in
        ' OEPrntSQT. The on-screen values are used for the discount, cartage and advance tax, not
        ' the stored ones.
        rptDoc.SetParameterValue(0, cCompName)
        rptDoc.SetParameterValue(1, Val(invdiscp.Text))
        rptDoc.SetParameterValue(2, Val(invdisca.Text))
        rptDoc.SetParameterValue(3, Val(cartamnt.Text))
        rptDoc.SetParameterValue(4, "Sales Quotation")
        rptDoc.SetParameterValue(5, Trim(termsncond.Text))
        rptDoc.SetParameterValue(6, Val(advtaxp.Text))
        rptDoc.SetParameterValue(7, Val(advtaxa.Text))
        Me.Cursor = Cursors.Default

        ' The viewer is opened modelessly, so the quotation form stays usable while the report is
        ' shown.
        Dim FrmRptView As ShowReport = New ShowReport
        With FrmRptView
            .CrystalReportViewer1.ReportSource = rptDoc
            .Show()
        End With
    End Sub
End Class
