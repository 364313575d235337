Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports System.Drawing.Text


Partial Public Class OEUpdtSQT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the quotation shown on the form: it checks the entry, writes or updates the glmast
    ''' header row, then replaces the ictran line rows. Old lines are flagged iscancel=1, the new
    ''' lines go in as one batch, and only then are the flagged rows deleted. If the batch fails,
    ''' the flags are reverted. Each failure shows a message and leaves the form in its current
    ''' mode.
    ''' </summary>
    Private Sub cmdsav_Click(sender As System.Object, e As System.EventArgs) Handles cmdSav.Click
        Dim mTable As DataTable

        ' The codes are re-read from the combo boxes because the SelectedIndexChanged handlers
        ' only copy them while AddMode is at least 1. This way a record saved from any mode stores
        ' codes that match the visible choices.
        spercode.Text = sperdesc.SelectedValue
        sunitcode.Text = sunitdesc.SelectedValue
        ' isnull makes the prefix blank when the sales unit has none or is cancelled, and the SQT
        ' check below relies on that.
        sunitprefix.Text = getitem(dsnCompType, dsnCompStr, "select top 1 isnull(sunitprefix,'') as sunitprefix from glsalesunits where isnull(iscancel,0)<=0 and sunitcode=" & Val(sunitcode.Text) & "")
        ' The party name and phone are refreshed from the account master for this branch and party
        ' code. A null column keeps whatever the text box already held.
        mQuery = "Select * from glaccts" & sYearTag & " where brancode=" & Val(brancode.Text) & " and acctcode='" & Replace(corrcode.Text, "'", "''") & "' "
        mTable = getdata(dsnCompType, dsnCompStr, mQuery)
        If mTable.Rows.Count >= 1 Then
            If IsDBNull(mTable.Rows(0)!acctdesc) = True Then
            Else
                prtyname.Text = mTable.Rows(0)!acctdesc
            End If
            If IsDBNull(mTable.Rows(0)!telno) = True Then
            Else
                telno.Text = mTable.Rows(0)!telno
            End If
        End If
        ' Totals are recalculated first, so the invdisca and advtaxa values written below agree
        ' with the current grid and percentages.
        RefrTotal()
        misErrors = VariantType.Empty
        ' Each check runs only while misErrors is still zero, so at most one warning is shown per
        ' save attempt.
        If misErrors <= 0 And IsDBNull(vochdate.Value) = True Then
            MsgBox("Date not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And DataGridView1.Rows.Count <= 0 Then
            MsgBox("No Child Transactions exist, save will not process further", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(corrcode.Text)) <= 0 Then
            MsgBox("Invalid Party Code, Document cannot be Saved!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        ' The prefix is required only for SQT vouchers, because it is passed to ChckOEVno when a
        ' new voucher number is made.
        If misErrors <= 0 And vochtype.Text = "SQT" And Len(Trim(sunitprefix.Text)) <= 0 Then
            MsgBox("Invalid Sales Unit Prefix, Document cannot be Saved!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors > 0 Then
            vochdate.Focus()
            Exit Sub
        End If
        txtMessage.Text = ""
        misErrors = VariantType.Empty
        mErrMessage = ""
        spercode.Text = sperdesc.SelectedValue
        ' The voucher date is formatted as yyyyMMdd text, so the comparison with the latest
        ' posting date is a text comparison. It orders correctly only when postdate is stored as
        ' the same eight digits.
        Dim mChek As String = Format(vochdate.Value, "yyyyMMdd")
        Dim mpostdate As String = ""
        mpostdate = getitem(dsnCompType, dsnCompStr, "select max(postdate) as postdate from adposting ")
        If IsDBNull(mpostdate) Then
        Else
            If Len(Trim(mpostdate)) <= 0 Then
            Else
                ' A voucher dated on or before the last posted date is refused, which includes the
                ' posting day itself.
                If mChek <= Trim(mpostdate) Then
                    MsgBox("Cannot enter transactions in Posted Period", MsgBoxStyle.OkOnly, "WARNING")
                    misErrors = misErrors + 1
                End If
            End If
        End If
        If misErrors > 0 Then
            Exit Sub
        End If
        txtMessage.Text = ""
        misErrors = VariantType.Empty
        mErrMessage = ""
        ' A number is generated only for a blank or **NEW** voucher, so an existing quotation
        ' keeps its number when saved again.
        If Len(Trim(vochno.Text)) <= 0 Or vochno.Text = "**NEW**" Then
            vochno.Text = ChckOEVno(Val(brancode.Text), vochtype.Text, Format(vochdate.Value, "yy"), Trim(sunitprefix.Text))
        End If
        mQuery = "brancode=" & Val(brancode.Text) & " and vochtype='" & Replace(Trim(vochtype.Text), "'", "''") & "' "
        mQuery &= "and vochno='" & Replace(Trim(vochno.Text), "'", "''") & "' "
        ' The header is inserted only when no row exists for this branch, type and number. Both
        ' new and existing vouchers then pass through the same Update, which fills in every data
        ' column.
        If check_tranexist(dsnCompType, dsnCompStr, "glmast" & sYearTag, mQuery) = True Then
        Else
            mQuery = "Insert Into glmast" & sYearTag & "(brancode,vochtype,vochno,"
            mQuery &= "iscancel,cancuser,cancdate,entruser,entrdate) "
            mQuery &= "Values(" & Val(brancode.Text) & ",'" & Replace(vochtype.Text, "'", "''") & "',"
            mQuery &= "'" & Replace(Trim(vochno.Text), "'", "''") & "',"
            ' Entry user and time are recorded only on insert; later saves change only updtuser
            ' and updtdate.
            mQuery &= "0,'','','" & Replace(sUserId, "'", "''") & "','" & Format(Now, "yyyyMMdd HH:mm") & "'"
            mQuery &= ")"
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) <= 0 Then
                CurRec = VariantType.Null
            Else
                MsgBox(mQuery & " - " & mErrMessage)
                Exit Sub
            End If
        End If
        If Len(Trim(mErrMessage)) <= 0 Then
            mQuery = "Update glmast" & sYearTag & " Set "
            ' The voucher date is stored as yyyy/MM/dd, while the entry stamp above uses yyyyMMdd
            ' HH:mm.
            mQuery &= "vochdate='" & Format(vochdate.Value, "yyyy/MM/dd") & "',"
            mQuery &= "sunitcode=" & Val(sunitcode.Text) & ","
            mQuery &= "sunitdesc='" & Replace(Trim(sunitdesc.Text), "'", "''") & "',"
            mQuery &= "sunitprefix='" & Replace(sunitprefix.Text, "'", "''") & "',"
            mQuery &= "corrcode='" & Replace(corrcode.Text, "'", "''") & "',"
            ' For the party name, phone, remarks and terms, single quotes are stripped rather than
            ' doubled, so a name such as Don't is saved as Dont.
            mQuery &= "corrdesc='" & Trim(Replace(prtyname.Text, "'", "")) & "',"
            mQuery &= "prtyname='" & Trim(Replace(prtyname.Text, "'", "")) & "',"
            mQuery &= "telno='" & Trim(Replace(telno.Text, "'", "")) & "',"
            mQuery &= "spercode='" & Replace(spercode.Text, "'", "''") & "',"
            mQuery &= "sperdesc='" & Replace(sperdesc.Text, "'", "''") & "',"
            mQuery &= "refno='" & Replace(refno.Text, "'", "''") & "',"
            mQuery &= "cartamnt=" & Val(cartamnt.Text) & ","
            mQuery &= "invdisca=" & Val(invdisca.Text) & ","
            mQuery &= "invdiscp=" & Val(invdiscp.Text) & ","
            mQuery &= "advtaxa=" & Val(advtaxa.Text) & ","
            mQuery &= "advtaxp=" & Val(advtaxp.Text) & ","
            mQuery &= "remarks='" & Trim(Replace(remarks.Text, "'", "")) & "',"
            mQuery &= "termsncond='" & Trim(Replace(termsncond.Text, "'", "")) & "',"
            ' Saving always clears any earlier cancellation of the header.
            mQuery &= "iscancel=0,cancuser='',cancdate=null,"
            mQuery &= "updtuser='" & Replace(sUserId, "'", "''") & "',"
            mQuery &= "updtdate='" & Format(Now, "yyyy/MM/dd HH:mm") & "' "
            mQuery &= "where vochtype='" & Replace(vochtype.Text, "'", "''") & "' and vochno='" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                MsgBox(mErrMessage)
                Exit Sub
            End If
        End If
        If Len(Trim(mErrMessage)) <= 0 Then
            ' The existing lines are flagged rather than deleted, so they can be restored if
            ' inserting the new lines fails.
            mQuery = "update ictran" & sYearTag & " set iscancel=1 "
            mQuery &= "Where vochtype='" & Replace(vochtype.Text, "'", "''") & "' and vochno='" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                MsgBox(mErrMessage)
                Exit Sub
            End If
        End If
        Dim mSql As String = ""
        Dim mCostRate As Double = 0.0
        If Len(Trim(mErrMessage)) <= 0 Then
            mtranno = 0
            ' Rows with a null or zero item code are skipped, and tranno counts only the kept
            ' rows. For example, grid rows item, blank, item are saved as tranno 1 and 2.
            For mcntr As Integer = 0 To DataGridView1.Rows.Count - 1
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("itemcode").Value) = True Then Continue For
                If Val(DataGridView1.Rows(mcntr).Cells("itemcode").Value) = 0 Then Continue For
                Dim mItemCode As Double = 0.0

                mItemCode = Val(DataGridView1.Rows(mcntr).Cells("itemcode").Value)
                ' The cost rate is looked up per item before the insert text is built, and it is
                ' used for both the cost and credit amounts.
                mCostRate = GetCostRate(Val(brancode.Text), mItemCode, vochtype.Text, vochno.Text)

                mtranno = mtranno + 1

                '  INSERT MODE
                mSql &= "Insert Into ictran" & sYearTag & "(brancode,vochtype,vochno,tranno,"
                ' The column list must stay in the same order as the value list built below, since
                ' the values are matched by position.
                mSql &= "vochdate,itemcode,itemdesc,"
                mSql &= "qty,qtyc,qtyp,rate,amount,"
                mSql &= "discpct,discamnt,staxpct,staxamnt,netamnt,"
                mSql &= "calccost,costqty,costrate,costamnt,"
                mSql &= "stcktran,drcrtype,drcrsign,"
                mSql &= "drqty,dramount,crqty,cramount,itemremarks,"
                mSql &= "iscancel) "
                mSql &= "Values(" & Val(brancode.Text) & ",'" & Replace(vochtype.Text, "'", "''") & "','" & Replace(vochno.Text, "'", "''") & "',"
                mSql &= mtranno & ","
                mSql &= "'" & Format(vochdate.Value, "yyyy/MM/dd") & "',"
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("itemcode").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("itemcode").Value) & ","
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("itemdesc").Value) = True Then
                    mSql &= "'',"
                Else
                    mSql &= "'" & Replace(DataGridView1.Rows(mcntr).Cells("itemdesc").Value, "'", "''") & "',"
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("qty").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("qty").Value) & ","
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("qtyc").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("qtyc").Value) & ","
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("qtyp").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("qtyp").Value) & ","
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("rate").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("rate").Value) & ","
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("amount").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("amount").Value) & ","
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("discpct").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("discpct").Value) & ","
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("discamnt").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("discamnt").Value) & ","
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("staxpct").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("staxpct").Value) & ","
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("staxamnt").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("staxamnt").Value) & ","
                End If
                If IsDBNull(DataGridView1.Rows(mcntr).Cells("netamnt").Value) = True Then
                    mSql &= "0,"
                Else
                    mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("netamnt").Value) & ","
                End If
                ' The stock columns follow: calccost 0, costqty as negative qty, then costrate and
                ' costamnt. For example, qty 12 at cost rate 3.255 gives costqty -12 and costamnt
                ' 39.06.
                mSql &= "0,"
                mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("qty").Value) * -1 & ","
                mSql &= "" & mCostRate & ","
                mSql &= "" & Math.Round(Val(DataGridView1.Rows(mcntr).Cells("qty").Value) * mCostRate, 2) & ","
                ' stcktran is written as 0, so ShowStock, which sums only stcktran=1 rows, never
                ' counts quotation lines as stock movement.
                mSql &= "0,"
                ' Each line is a credit: drcrtype 'C', drcrsign -1, debit qty and amount 0, and
                ' credit qty and amount equal to qty and its rounded cost.
                mSql &= "'C',-1,"
                mSql &= "0,"
                mSql &= "0,"
                mSql &= "" & Val(DataGridView1.Rows(mcntr).Cells("qty").Value) & ","
                mSql &= "" & Math.Round(Val(DataGridView1.Rows(mcntr).Cells("qty").Value) * mCostRate, 2) & ","

                If IsDBNull(DataGridView1.Rows(mcntr).Cells("itemremarks").Value) = True Then
                    mSql &= "'',"
                Else
                    mSql &= "'" & Replace(Trim(DataGridView1.Rows(mcntr).Cells("itemremarks").Value), "'", "''") & "',"
                End If
                ' Every insert ends with a semicolon, so all lines build up in mSql and are sent
                ' together as one batch below.
                mSql &= "0);"
            Next
        End If
        ' When every grid row was skipped, no insert is sent, and the delete that follows still
        ' removes all the flagged old lines.
        If Len(Trim(mErrMessage)) <= 0 And Len(Trim(mSql)) > 0 Then
            ' The whole batch goes in one exec_sql call, and a non-empty return is taken as
            ' failure.
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mSql)
            If Len(Trim(mErrMessage)) > 0 Then
                ' The lines written before the failure go, and the lines flagged above come back.
                exec_sql(dsnCompType, dsnCompStr, "Delete From ictran" & sYearTag & " Where iscancel=0 and vochtype=@p0 and vochno=@p1 and brancode=@p2;Update ictran" & sYearTag & " Set iscancel=0 Where vochtype=@p0 and vochno=@p1 and brancode=@p2", vochtype.Text, vochno.Text, Val(brancode.Text))
                MsgBox(mErrMessage)
                Exit Sub
            End If
        End If
        If Len(Trim(mErrMessage)) <= 0 Then
            ' The new lines are in place at this point, so the flagged old lines are removed to
            ' complete the replacement.
            mQuery = "Delete From ictran" & sYearTag & " Where iscancel=1 and vochtype='" & Replace(vochtype.Text, "'", "''") & "' and vochno='" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                MsgBox(mErrMessage)
                Exit Sub
            End If
        End If
        If Len(Trim(mErrMessage)) > 0 Then
            misErrors = misErrors + 1
            txtMessage.Text = mErrMessage
            MsgBox("Saving Failed ...... " & Trim(mErrMessage))
        Else
            ' The saved date is kept in mCurrDate, and the form returns to browse mode before it
            ' is refreshed.
            mCurrDate = vochdate.Value
            AddMode = VariantType.Empty
            CurRec = VariantType.Null
            RefrForm()
            ActiForm()
        End If
    End Sub

    ''' <summary>
    ''' Discards unsaved edits by returning to browse mode and reloading the record through
    ''' InitReco.
    ''' </summary>
    Private Sub cmdrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdRev.Click
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        InitReco()
    End Sub

    ''' <summary>
    ''' HelpShow returns an empty string when nothing is picked, and in that case the current record
    ''' stays loaded.
    ''' </summary>
    Private Sub cmdFind_Click(sender As System.Object, e As System.EventArgs) Handles cmdFind.Click
        TabControl1.SelectedTab = TabPage1
        Dim mSelect As String = ""
        mSelect = HelpShow("vochno", Me.Name, vochtype.Text, "vochno", "")
        If Len(Trim(mSelect)) = 0 Then Exit Sub
        vochno.Text = mSelect
        ' The form is set to browse mode before loading, so the TextChanged handlers do not
        ' recompute totals over the stored values.
        AddMode = VariantType.Empty
        InitReco()
    End Sub

End Class
