' Loads, edits and prices the line items of one voucher shown in DataGridView1. PopDataGridView1
' reads the stored lines for the branch, voucher type and number on the form, joins each line to
' its item record, and fills the grid. When AddMode is 1 or more, clicking a row copies its item
' code and description into the header boxes and calls ShowStock. The h_itemcode helper column and
' the F2 key open a lookup. After the helper-column lookup, the row's item details, rate and
' derived amounts are filled in again. Every query is built in the shared mQuery field and run
' through getdata, and the ictran and icitems table names take the sYearTag suffix.
Imports System.Data
Imports System.Data.Odbc
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class OEUpdtSQT
    Inherits System.Windows.Forms.Form

    Private Sub PopDataGridView1()
        Dim k As Integer
        Dim DtSet As DataTable
        ' Clearing the rows first means that calling this again replaces the grid's lines instead
        ' of adding to them.
        DataGridView1.Rows.Clear()
        SetupGridView1()
        mQuery = "Select b.tranno,b.itemcode,c.itemdesc,c.packsize,c.pkngunit,c.measunit,"
        mQuery = mQuery & "b.qty,b.qtyc,b.qtyp,b.rate,b.amount,b.discpct,b.discamnt,"
        mQuery = mQuery & "b.staxpct,b.staxamnt,b.netamnt,b.itemremarks "
        ' The left join keeps a transaction line even when its item code has no matching item
        ' record, so itemdesc, packsize and the unit fields can come back null.
        mQuery = mQuery & "From (ictran" & sYearTag & " b "
        mQuery = mQuery & "left join icitems" & sYearTag & " c on c.itemcode=b.itemcode) "
        ' Val turns the branch text into a number, so a blank or non-numeric branch becomes 0 and
        ' matches branch 0.
        mQuery = mQuery & "where b.brancode=" & Val(brancode.Text) & " "
        ' Single quotes in the voucher type and number are doubled so that they stay inside the
        ' SQL string literals.
        mQuery = mQuery & "and b.vochtype='" & Replace(vochtype.Text, "'", "''") & "' and b.vochno='" & Replace(vochno.Text, "'", "''") & "' "
        mQuery = mQuery & "order by b.tranno "
        DtSet = getdata(dsnCompType, dsnCompStr, mQuery)

        ' When no lines match, the loop does not run and the grid is left empty after setup.
        For k = 0 To DtSet.Rows.Count - 1
            ' Lines with a null item code are skipped completely, so the grid can show fewer rows
            ' than the query returned.
            If Not IsDBNull(DtSet.Rows(k)("itemcode")) Then
                ' The array has 18 slots, indexes 0 to 17, filled by position, so this order must
                ' match the grid's column order rather than the SELECT order. Slot 2 is always
                ' blank, and qtyc sits before measunit and qtyp.
                Dim cellValues(17) As String
                ' Null numeric fields become 0 and null text fields become a single space, so no
                ' cell is given a DBNull.
                cellValues(0) = IIf(IsDBNull(DtSet.Rows(k)("tranno")), 0, DtSet.Rows(k)("tranno"))
                cellValues(1) = IIf(IsDBNull(DtSet.Rows(k)("itemcode")), " ", DtSet.Rows(k)("itemcode"))
                cellValues(2) = ""
                cellValues(3) = IIf(IsDBNull(DtSet.Rows(k)("itemdesc")), " ", DtSet.Rows(k)("itemdesc"))
                cellValues(4) = IIf(IsDBNull(DtSet.Rows(k)("packsize")), 0, DtSet.Rows(k)("packsize"))
                cellValues(5) = IIf(IsDBNull(DtSet.Rows(k)("pkngunit")), " ", DtSet.Rows(k)("pkngunit"))
                cellValues(6) = IIf(IsDBNull(DtSet.Rows(k)("qtyc")), 0, DtSet.Rows(k)("qtyc"))
                cellValues(7) = IIf(IsDBNull(DtSet.Rows(k)("measunit")), " ", DtSet.Rows(k)("measunit"))
                cellValues(8) = IIf(IsDBNull(DtSet.Rows(k)("qtyp")), 0, DtSet.Rows(k)("qtyp"))
                cellValues(9) = IIf(IsDBNull(DtSet.Rows(k)("qty")), 0, DtSet.Rows(k)("qty"))
                cellValues(10) = IIf(IsDBNull(DtSet.Rows(k)("rate")), 0, DtSet.Rows(k)("rate"))
                cellValues(11) = IIf(IsDBNull(DtSet.Rows(k)("amount")), 0, DtSet.Rows(k)("amount"))
                cellValues(12) = IIf(IsDBNull(DtSet.Rows(k)("discpct")), 0, DtSet.Rows(k)("discpct"))
                cellValues(13) = IIf(IsDBNull(DtSet.Rows(k)("discamnt")), 0, DtSet.Rows(k)("discamnt"))

                cellValues(14) = IIf(IsDBNull(DtSet.Rows(k)("staxpct")), 0, DtSet.Rows(k)("staxpct"))
                cellValues(15) = IIf(IsDBNull(DtSet.Rows(k)("staxamnt")), 0, DtSet.Rows(k)("staxamnt"))
                cellValues(16) = IIf(IsDBNull(DtSet.Rows(k)("netamnt")), 0, DtSet.Rows(k)("netamnt"))
                cellValues(17) = IIf(IsDBNull(DtSet.Rows(k)("itemremarks")), " ", DtSet.Rows(k)("itemremarks"))

                DataGridView1.Rows.Add(cellValues)
            End If
        Next
    End Sub
    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        ' Any runtime error in this handler, such as a missing current row, is skipped silently
        ' until error handling is reset at the end.
        On Error Resume Next
        If AddMode >= 1 Then
            If IsDBNull(DataGridView1.CurrentRow.Cells("itemcode").Value) = True Then
                itemcode.Text = 0
            Else
                ' Val keeps only the leading numeric part of the cell, so a code such as 12A shows
                ' as 12.
                itemcode.Text = Val(DataGridView1.CurrentRow.Cells("itemcode").Value)
            End If
            If IsDBNull(DataGridView1.CurrentRow.Cells("itemdesc").Value) = True Then
                itemdesc.Text = ""
            Else
                itemdesc.Text = Trim(DataGridView1.CurrentRow.Cells("itemdesc").Value)
            End If
            ShowStock()
        End If
        On Error GoTo 0
    End Sub
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        ' Cancelling the event stops the grid from raising the data error any further when a cell
        ' value cannot be handled.
        e.Cancel = True
    End Sub
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If AddMode >= 1 Then
            With DataGridView1
                If .Rows.Count >= 1 Then
                    Dim DtSet, DtSet1 As DataTable
                    ' The clicked column name is compared in upper case, so the match ignores
                    ' case.
                    If UCase(DataGridView1.Columns(.CurrentCell.ColumnIndex).Name) = UCase("h_itemcode") Then
                        ' The lookup result is written straight into the item code cell and is
                        ' then checked against items whose iscancel is null or not positive.
                        DataGridView1.CurrentRow.Cells("itemcode").Value = HelpShow("itemcode", Me.Name, "", "itemcode", "")
                        mQuery = "Select * from icitems" & sYearTag & " "
                        mQuery = mQuery & "where (iscancel is null or iscancel<=0) "
                        mQuery = mQuery & "and itemcode=" & Val(DataGridView1.CurrentRow.Cells("itemcode").Value) & " "
                        DtSet = getdata(dsnCompType, dsnCompStr, mQuery)
                        mErrMessage = " "

                        ' No matching item counts as an error only when the cell is not blank, so
                        ' a blank result, such as an empty lookup, leaves the row as it was
                        ' without a beep.
                        If DtSet.Rows.Count <= 0 Then
                            If Len(Trim(DataGridView1.CurrentRow.Cells("itemcode").Value)) > 0 Then
                                mErrMessage = "Invalid Code, please enter a valid one!"
                                .CurrentCell.Selected = True
                                Beep()
                            End If
                        ElseIf IsDBNull(DtSet.Rows(0)("itemcode")) Then
                            ' A matched record with a null item code is reported unless the click
                            ' is on the last grid row.
                            If Len(Trim(DataGridView1.CurrentRow.Cells("itemcode").Value)) > 0 And e.RowIndex <> .Rows.Count - 1 Then
                                mErrMessage = "Invalid Code, please enter a valid one!"
                                .CurrentCell.Selected = True
                                Beep()
                            End If
                        Else
                            ' Each master field that is not null is copied to both the header box
                            ' and the grid cell. A null field leaves whatever value was there
                            ' before.
                            If IsDBNull(DtSet.Rows(0)("itemdesc")) Then
                            Else
                                itemdesc.Text = Trim(DtSet.Rows(0)("itemdesc"))
                                DataGridView1.CurrentRow.Cells("itemdesc").Value = Trim(DtSet.Rows(0)("itemdesc"))
                            End If
                            If IsDBNull(DtSet.Rows(0)("packsize")) Then
                            Else
                                packsize.Text = Val(DtSet.Rows(0)("packsize"))
                                DataGridView1.CurrentRow.Cells("packsize").Value = Val(DtSet.Rows(0)("packsize"))
                            End If
                            If IsDBNull(DtSet.Rows(0)("pkngunit")) Then
                            Else
                                pkngunit.Text = Trim(DtSet.Rows(0)("pkngunit"))
                                DataGridView1.CurrentRow.Cells("pkngunit").Value = Trim(DtSet.Rows(0)("pkngunit"))
                            End If
                            If IsDBNull(DtSet.Rows(0)("measunit")) Then
                            Else
                                measunit.Text = Trim(DtSet.Rows(0)("measunit"))
                                DataGridView1.CurrentRow.Cells("measunit").Value = Trim(DtSet.Rows(0)("measunit"))
                            End If
                            If IsDBNull(DtSet.Rows(0)("staxpct")) Then
                            Else
                                DataGridView1.CurrentRow.Cells("staxpct").Value = Val(DtSet.Rows(0)("staxpct"))
                            End If

                            ' The item's saleprice is the starting rate, and it stays 0 when
                            ' saleprice is null.
                            Dim cRate As Double = 0
                            If IsDBNull(DtSet.Rows(0)("saleprice")) Then
                            Else
                                cRate = Val(DtSet.Rows(0)("saleprice"))
                            End If
                            ' Rates are looked up by item code, passed as a quoted string, for the
                            ' price category of the account in corrcode, with effective dates on
                            ' or before the voucher date. Sorting batchrate in descending order
                            ' makes row 0 the highest such rate. An account with no category row
                            ' finds no rates.
                            mQuery = "select * from icitemrate a "
                            mQuery = mQuery & "where a.itemcode='" & Replace(Trim(DataGridView1.CurrentRow.Cells("itemcode").Value), "'", "''") & "' "
                            mQuery = mQuery & "and a.pcatecode in(select top 1 isnull(x.pcatecode,0) as pcatecode from glaccts x "
                            mQuery = mQuery & "where x.acctcode='" & Replace(Trim(corrcode.Text), "'", "''") & "') "
                            mQuery = mQuery & "and a.effedate<='" & Format(vochdate.Value, sDtQuery) & "' "
                            mQuery = mQuery & "order by a.batchrate desc "
                            DtSet1 = getdata(dsnCompType, dsnCompStr, mQuery)
                            If DtSet1.Rows.Count <= 0 Then
                            Else
                                If IsDBNull(DtSet.Rows(0)("saleprice")) Then
                                Else
                                    cRate = Val(DtSet.Rows(0)("saleprice"))
                                End If

                                ' A null batchrate on the first rate row leaves saleprice as the
                                ' rate.
                                If IsDBNull(DtSet1.Rows(0)("batchrate")) Then
                                Else
                                    cRate = Val(DtSet1.Rows(0)("batchrate"))
                                End If
                            End If

                            ' Total quantity is cartons times pack size plus loose pieces, so 3
                            ' cartons of 12 plus 5 pieces gives 41.
                            DataGridView1.CurrentRow.Cells("qty").Value = (Val(DataGridView1.CurrentRow.Cells("qtyc").Value) * Val(DataGridView1.CurrentRow.Cells("packsize").Value)) + Val(DataGridView1.CurrentRow.Cells("qtyp").Value)
                            ' The rate is the first rate row's batchrate, else the item's saleprice, or 0 when
                            ' saleprice is null.
                            DataGridView1.CurrentRow.Cells("rate").Value = cRate
                            ' The gross amount is quantity times rate rounded to 2 places, so 41
                            ' at 2.50 gives 102.50.
                            DataGridView1.CurrentRow.Cells("amount").Value = Math.Round((Val(DataGridView1.CurrentRow.Cells("qty").Value) * Val(DataGridView1.CurrentRow.Cells("rate").Value)), 2)
                            ' The discount is rounded to a whole number. Math.Round on a Double
                            ' rounds exact halves to the even number, so 10% of 102.50, which is
                            ' 10.25, becomes 10, and 2.5 would become 2.
                            DataGridView1.CurrentRow.Cells("discamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) * calcDiv(Val(DataGridView1.CurrentRow.Cells("discpct").Value), 100), 0)
                            ' Tax is charged on the amount after discount and rounded to a whole
                            ' number, so 17% of 92.50, which is 15.725, becomes 16.
                            DataGridView1.CurrentRow.Cells("staxamnt").Value = Math.Round(((Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value)) * (calcDiv(Val(DataGridView1.CurrentRow.Cells("staxpct").Value), 100))), 0)
                            ' The net amount is the amount less the discount plus the tax, rounded
                            ' to 2 places, so 92.50 plus 16 gives 108.50.
                            DataGridView1.CurrentRow.Cells("netamnt").Value = Math.Round((Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value)) + Val(DataGridView1.CurrentRow.Cells("staxamnt").Value), 2)

                        End If
                        ' This runs whether or not the code was found, so the header always shows
                        ' the row's current code and description and ShowStock is called again.
                        If AddMode >= 1 Then
                            If IsDBNull(DataGridView1.CurrentRow.Cells("itemcode").Value) Then
                                itemcode.Text = 0
                            Else
                                itemcode.Text = Val(DataGridView1.CurrentRow.Cells("itemcode").Value)
                            End If
                            If IsDBNull(DataGridView1.CurrentRow.Cells("itemdesc").Value) Then
                                itemdesc.Text = ""
                            Else
                                itemdesc.Text = Trim(DataGridView1.CurrentRow.Cells("itemdesc").Value)
                            End If
                            ShowStock()
                        End If
                    ElseIf UCase(DataGridView1.Columns(.CurrentCell.ColumnIndex).Name) = UCase("h_pkngunit") Then
                        ' The packing-unit lookup only sets the pkngunit cell. It does not change
                        ' quantities, rates or amounts.
                        DataGridView1.CurrentRow.Cells("pkngunit").Value = HelpShow("itemunit", Me.Name, "", "itemunitdesc", "")
                    End If
                End If
            End With
        End If
    End Sub
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If AddMode >= 1 Then
            Select Case e.KeyCode
                Case Keys.F2
                    With DataGridView1
                        If .Rows.Count >= 1 Then
                            ' F2 acts only in the itemcode column. Unlike the helper column, it
                            ' does not check the code or fill in the item's details and price.
                            If UCase(DataGridView1.Columns(.CurrentCell.ColumnIndex).Name) = UCase("itemcode") Then
                                DataGridView1.CurrentRow.Cells("itemcode").Value = HelpShow("itemcode", Me.Name, "", "itemcode", "")
                            End If
                            ' Focus goes back to the grid after the lookup, even when the key was
                            ' pressed in another column.
                            .Focus()
                        End If
                    End With
            End Select
        End If
    End Sub
End Class
