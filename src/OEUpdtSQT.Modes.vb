' Drives the header side of a voucher form through two modes held in AddMode: browse (Nothing,
' which compares equal to 0) and entry (1). CurRec tells whether a stored record is loaded.
' RefrForm fills the header from glmast and the party's account in glaccts, then refreshes the
' grid and totals. ActiForm sets which controls are editable for the mode and then calls ButtRefr
' to set the toolbar. The New and Edit handlers change AddMode before InitReco or ActiForm run,
' and Delete flags the document as cancelled in three tables, then returns to browse mode.
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class OEUpdtSQT
    Inherits System.Windows.Forms.Form

    Private Sub RefrForm()
        ' tDt1 is reused: first for the voucher header, later for the linked sales voucher lookup.
        Dim tDt1, tDt2 As DataTable

        ' And binds tighter than Or, so this reads AddMode=Nothing Or (AddMode=1 And
        ' CurRec=Nothing). When editing a loaded record (AddMode=1, CurRec=5) the test is False,
        ' so the fields keep what the user already has and only the party, invoice, grid and total
        ' refreshes below run.
        If AddMode = Nothing Or AddMode = 1 And CurRec = Nothing Then
            isCancel.Visible = False
            txtMessage.Text = ""
            corrcode.Text = ""
            prtyname.Text = ""
            telno.Text = ""
            spercode.Text = ""
            sperdesc.Text = ""

            ' Numeric fields are reset to 0 so that a NULL column met during loading leaves them
            ' at zero rather than at the previous record's value.
            tamount.Text = 0
            tdiscamnt.Text = 0
            cartamnt.Text = 0

            remarks.Text = ""
            invdiscp.Text = 0
            invdisca.Text = 0
            advtaxp.Text = 0
            advtaxa.Text = 0
            invcno.Text = ""

            sunitcode.Text = 0
            sunitdesc.Text = ""
            sunitprefix.Text = ""

            refno.Text = ""

            tstaxamnt.Text = 0
            termsncond.Text = ""

            ' Browse mode with no record (CurRec<=0, AddMode Nothing) falls through both branches
            ' and leaves the form blank.
            If CurRec <= 0 Then
                If AddMode = 1 Then
                    ' "**NEW**" gives Val 0, so the linked-invoice lookup further down is skipped
                    ' for unsaved documents.
                    vochno.Text = "**NEW**"
                    vochdate.Value = CDate(Format(mCurrDate, DLLModule.sDTDefaultFMT))

                    ' The sales unit comes from whatever the unit combo currently shows, and its
                    ' prefix is read only from units not flagged cancelled.
                    sunitcode.Text = sunitdesc.SelectedValue
                    sunitprefix.Text = getitem(dsnCompType, dsnCompStr, "select top 1 isnull(sunitprefix,'') as sunitprefix from glsalesunits where isnull(iscancel,0)<=0 and sunitcode=" & Val(sunitcode.Text) & "")
                End If
            Else
                ' A blank voucher number loads nothing and the cleared fields stay as they are.
                If Len(Trim(vochno.Text)) <> 0 Then
                    ' Single quotes are doubled before being placed in the literal. Val turns a
                    ' non-numeric branch code into 0.
                    mQuery = "Select * from glmast" & sYearTag & " where vochtype='" & Replace(vochtype.Text, "'", "''") & "' and vochno='" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "
                    tDt1 = getdata(dsnCompType, dsnCompStr, mQuery)
                    If tDt1.Rows.Count >= 1 Then
                        If IsDBNull(tDt1.Rows(0)("isCancel")) Then
                            isCancel.Visible = False
                        Else
                            ' The isCancel label doubles as the cancelled flag: ButtRefr reads its
                            ' Visible value to block edit, delete and print.
                            isCancel.Visible = IIf(Val(tDt1.Rows(0)("iscancel")) <= 0, False, True)
                        End If

                        ' A NULL date leaves the date picker at its current value rather than
                        ' clearing it.
                        If IsDBNull(tDt1.Rows(0)("vochdate")) Then

                        Else
                            vochdate.Value = CDate(Format(tDt1.Rows(0)("vochdate"), DLLModule.sDTDefaultFMT))
                        End If


                        If IsDBNull(tDt1.Rows(0)("corrcode")) Then
                            corrcode.Text = ""
                        Else
                            corrcode.Text = tDt1.Rows(0)("corrcode")
                        End If

                        If IsDBNull(tDt1.Rows(0)("refno")) Then
                            refno.Text = ""
                        Else
                            refno.Text = tDt1.Rows(0)("refno")
                        End If

                        If IsDBNull(tDt1.Rows(0)("remarks")) Then
                            remarks.Text = ""
                        Else
                            remarks.Text = tDt1.Rows(0)("remarks")
                        End If

                        If IsDBNull(tDt1.Rows(0)("cartamnt")) Then
                            cartamnt.Text = 0
                        Else
                            cartamnt.Text = (Val(tDt1.Rows(0)("cartamnt")))
                        End If

                        ' For NULL discount and advance-tax columns nothing is assigned, so the
                        ' zeros set above remain.
                        If IsDBNull(tDt1.Rows(0)("invdisca")) Then

                        Else
                            invdisca.Text = (Val(tDt1.Rows(0)("invdisca")))
                        End If

                        If IsDBNull(tDt1.Rows(0)("invdiscp")) Then

                        Else
                            invdiscp.Text = (Val(tDt1.Rows(0)("invdiscp")))
                        End If

                        If IsDBNull(tDt1.Rows(0)("advtaxa")) Then

                        Else
                            advtaxa.Text = (Val(tDt1.Rows(0)("advtaxa")))
                        End If
                        If IsDBNull(tDt1.Rows(0)("advtaxp")) Then

                        Else
                            advtaxp.Text = (Val(tDt1.Rows(0)("advtaxp")))
                        End If



                        spercode.Text = IIf(IsDBNull(tDt1.Rows(0)("spercode")), "", tDt1.Rows(0)("spercode"))
                        sperdesc.Text = IIf(IsDBNull(tDt1.Rows(0)("sperdesc")), "", tDt1.Rows(0)("sperdesc"))

                        If IsDBNull(tDt1.Rows(0)("sunitcode")) Then
                            sunitcode.Text = 0
                        Else
                            sunitcode.Text = tDt1.Rows(0)("sunitcode")
                        End If

                        If IsDBNull(tDt1.Rows(0)("sunitprefix")) Then
                            sunitprefix.Text = ""
                        Else
                            sunitprefix.Text = tDt1.Rows(0)("sunitprefix")
                        End If

                        ' The combo is synced only for a positive unit code, so a NULL code (shown
                        ' as 0) leaves the combo's selection unchanged.
                        If Val(sunitcode.Text) > 0 Then
                            sunitdesc.SelectedValue = Val(sunitcode.Text)
                        End If

                        If IsDBNull(tDt1.Rows(0)("termsncond")) Then
                            termsncond.Text = ""
                        Else
                            termsncond.Text = tDt1.Rows(0)("termsncond")
                        End If
                    End If
                End If
            End If

        End If

        ' This party lookup runs in every mode. If no account matches, name and phone keep their
        ' current text, which is blank after the clearing above but unchanged while editing.
        mQuery = "Select * from glaccts" & sYearTag & " where brancode=" & Val(brancode.Text) & " and acctcode='" & Replace(corrcode.Text, "'", "''") & "' "
        tDt2 = getdata(dsnCompType, dsnCompStr, mQuery)
        If tDt2.Rows.Count >= 1 Then
            If IsDBNull(tDt2.Rows(0)("acctdesc")) Then

            Else
                prtyname.Text = tDt2.Rows(0)("acctdesc")
            End If

            If IsDBNull(tDt2.Rows(0)("telno")) Then

            Else
                telno.Text = tDt2.Rows(0)("telno")
            End If
        End If

        If Val(vochno.Text) > 0 Then
            ' For vochno "125" this finds an uncancelled SLS voucher whose squoteno is '125'. Its
            ' number lands in invcno, and ButtRefr then disables Edit and Delete.
            mQuery = "Select * from glmast" & sYearTag & " where (iscancel is null or iscancel<=0) and vochtype='SLS' and squoteno='" & Replace(Trim(vochno.Text), "'", "''") & "' "
            tDt1 = getdata(dsnCompType, dsnCompStr, mQuery)
            If tDt1.Rows.Count >= 1 Then
                invcno.Text = IIf(IsDBNull(tDt1.Rows(0)("vochno")), "", tDt1.Rows(0)("vochno"))
            End If
        End If

        ' The grid is filled before the totals are recalculated from it.
        Call PopDataGridView1()
        Call RefrTotal()
    End Sub

    Private Sub ActiForm()
        Me.TabControl1.SelectedTab = TabPage1

        If AddMode >= 1 Then
            vochdate.Enabled = True

        Else
            vochdate.Enabled = False
        End If

        ' The sales unit can be chosen only when creating a document (CurRec<=0), not when editing
        ' one. The code and prefix boxes stay read-only in both cases because they are derived
        ' from the combo.
        If AddMode >= 1 And CurRec <= 0 Then
            sunitdesc.Enabled = True
            sunitcode.ReadOnly = True
            sunitprefix.ReadOnly = True
        Else
            sunitdesc.Enabled = False
            sunitcode.ReadOnly = True
            sunitprefix.ReadOnly = True
        End If

        ' Each header input follows the same rule: read-only in browse mode (AddMode<1), editable
        ' in entry mode.
        refno.ReadOnly = IIf(AddMode < 1, True, False)
        corrcode.ReadOnly = IIf(AddMode < 1, True, False)

        h_corrcode.Enabled = AddMode >= 1

        sperdesc.Enabled = AddMode >= 1
        itemdesc.Visible = AddMode >= 1
        itemcode.Visible = AddMode >= 1

        GridStock.Visible = AddMode >= 1

        remarks.ReadOnly = IIf(AddMode < 1, True, False)

        itemdesc.Visible = AddMode >= 1
        itemcode.Visible = AddMode >= 1
        txtpkngunit.Visible = AddMode >= 1
        txtpacksize.Visible = AddMode >= 1
        txtwtpunit.Visible = AddMode >= 1
        pkngunit.Visible = AddMode >= 1
        packsize.Visible = AddMode >= 1

        cartamnt.ReadOnly = IIf(AddMode < 1, True, False)
        txtpacksize.Visible = AddMode >= 1
        txtwtpunit.Visible = AddMode >= 1
        txtpkngunit.Visible = AddMode >= 1
        termsncond.ReadOnly = IIf(AddMode < 1, True, False)
        packsize.Visible = AddMode >= 1
        measunit.Visible = AddMode >= 1
        pkngunit.Visible = AddMode >= 1

        ' The item grid and its add and delete buttons are locked in browse mode, so line changes
        ' are possible only in entry mode.
        DataGridView1.ReadOnly = IIf(AddMode < 1, True, False)
        BAdd1.Enabled = AddMode >= 1
        BDel1.Enabled = AddMode >= 1

        invdisca.ReadOnly = IIf(AddMode < 1, True, False)
        invdiscp.ReadOnly = IIf(AddMode < 1, True, False)
        advtaxa.ReadOnly = IIf(AddMode < 1, True, False)
        advtaxp.ReadOnly = IIf(AddMode < 1, True, False)

        ' Errors are suppressed while reading the current grid row, for example when the grid has
        ' no CurrentRow.
        On Error Resume Next
        If AddMode >= 1 Then

            If IsDBNull(Me.DataGridView1.CurrentRow.Cells("itemcode").Value) Then
                itemcode.Text = 0
            Else
                itemcode.Text = Val(Me.DataGridView1.CurrentRow.Cells("itemcode").Value)
            End If
            If IsDBNull(Me.DataGridView1.CurrentRow.Cells("itemdesc").Value) Then
                itemdesc.Text = ""
            Else
                itemdesc.Text = Trim(Me.DataGridView1.CurrentRow.Cells("itemdesc").Value)
            End If
            ' The stock panel is refreshed for the item copied from the selected grid row.
            Call ShowStock()
        End If
        On Error GoTo 0
        ' Buttons are set last, after isCancel and invcno have their final values for this record.
        Call ButtRefr()

        ' In browse mode no field takes focus. In entry mode the date picker gets focus when it is
        ' enabled.
        If AddMode = Nothing Then Exit Sub
        If vochdate.Enabled Then
            vochdate.Focus()
        End If
    End Sub

    Private Sub ButtRefr()
        ' Every command except Exit is switched off first, and each mode then turns on only what
        ' it allows.
        cmdNew.Enabled = False
        cmdEdt.Enabled = False
        cmdDel.Enabled = False
        cmdSav.Enabled = False
        cmdRev.Enabled = False
        cmdExt.Enabled = True
        cmdPrnt.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False

        If AddMode = Nothing Then
            cmdNew.Enabled = AlowAdd
            ' Edit, delete and print need the matching permission, a loaded record (CurRec>0) and
            ' a document not flagged cancelled.
            cmdEdt.Enabled = AlowEdt And CurRec > 0 And [isCancel].Visible = False
            cmdDel.Enabled = AlowDel And CurRec > 0 And [isCancel].Visible = False
            cmdPrnt.Enabled = AlowPrnt And (CurRec > 0 And [isCancel].Visible = False)
            'Disabled invoice to Delivery To avoid double entry for Sales Revenue
            If Len(Trim(invcno.Text)) > 0 And CurRec > 0 Then
                cmdEdt.Enabled = False
                cmdDel.Enabled = False
            End If
            cmdSav.Enabled = False
            cmdRev.Enabled = False
            cmdExt.Enabled = True
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        Else
            ' In entry mode only Save, Revert and Exit stay available, so navigation and new or
            ' delete cannot interrupt an unsaved edit.
            cmdSav.Enabled = True
            cmdRev.Enabled = True
        End If
    End Sub

    Private Sub cmdNew_Click(sender As System.Object, e As System.EventArgs) Handles cmdNew.Click
        Me.TabControl1.SelectedTab = TabPage1
        ' New takes effect only from browse mode. Clearing CurRec makes the next form refresh take
        ' the new-document path.
        If AddMode = Nothing Then
            AddMode = 1
            CurRec = Nothing
            Call InitReco()
        Else
        End If
    End Sub

    Private Sub cmdEdt_Click(sender As System.Object, e As System.EventArgs) Handles cmdEdt.Click
        Me.TabControl1.SelectedTab = TabPage1
        If AddMode = Nothing Then
            ' Edit keeps CurRec, so the refresh condition stays false and the loaded values are
            ' not cleared. Only control states change.
            AddMode = 1
        End If
        Call ActiForm()
    End Sub

    Private Sub cmdDel_Click(sender As System.Object, e As System.EventArgs) Handles cmdDel.Click
        Me.TabControl1.SelectedTab = TabPage1
        ' Cancelling is offered only in browse mode, and only after the user confirms.
        If AddMode = Nothing Then
            Dim mAnswer As Object

            mAnswer = MsgBox("Are You Sure, Cancel this document ?", MsgBoxStyle.YesNo, "Question")
            If mAnswer = MsgBoxResult.Yes Then
                misErrors = Nothing
                mErrMessage = ""
                ' Rows are flagged with iscancel=1 rather than deleted. The three updates run in
                ' order ictran, gltran, glmast, and each runs only if the previous one returned an
                ' empty error message.
                mQuery = "Update ictran" & sYearTag & " set "
                mQuery = mQuery & "iscancel=1 "
                mQuery = mQuery & "Where vochtype='" & Replace(vochtype.Text, "'", "''") & "' and vochno='" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                If Len(Trim(mErrMessage)) <= 0 Then
                    mQuery = "Update gltran" & sYearTag & " set "
                    mQuery = mQuery & "iscancel=1 "
                    mQuery = mQuery & "Where vochtype='" & Replace(vochtype.Text, "'", "''") & "' and vochno='" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "
                    mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                End If
                If Len(Trim(mErrMessage)) <= 0 Then
                    mQuery = "Update glmast" & sYearTag & " set "
                    mQuery = mQuery & "iscancel=1,"
                    mQuery = mQuery & "cancuser='" & Replace(sUserId, "'", "''") & "',"
                    ' The cancellation time is written as a text literal in yyyy/MM/dd HH:mm form,
                    ' for example 2-digit month and 24-hour time.
                    mQuery = mQuery & "cancdate='" & Format(Now, "yyyy/MM/dd HH:mm") & "' "
                    mQuery = mQuery & "Where vochtype='" & Replace(vochtype.Text, "'", "''") & "' and vochno='" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "
                    mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                End If
                If Len(Trim(mErrMessage)) > 0 Then
                    ' misErrors was set to Nothing above, so it becomes 1 here. The form stays on
                    ' the document so the message can be read.
                    misErrors = misErrors + 1
                    txtMessage.Text = mErrMessage
                    MsgBox("Cancellation Failed ...... " & Trim(mErrMessage))
                    Exit Sub
                Else
                    ' The GL links are removed only once all three updates have succeeded.
                    ADGLLink.RemoveGLLink(brancode.Text, vochtype.Text, vochno.Text)
                    MsgBox("Document Cancelled Seccessfully!")
                    ' After a successful cancel the form drops the record and returns to browse
                    ' mode before reinitialising.
                    vochno.Text = ""
                    AddMode = Nothing
                    CurRec = Nothing
                    Call InitReco()
                End If
            End If
        End If
    End Sub

End Class
