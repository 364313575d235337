' Keeps the line items of this form's grid priced while the form is in add or edit mode. When a
' cell edit ends, the name of the edited column decides which cells are recomputed. An item code
' pulls item details and a rate from the database; quantities and rate reprice the line;
' percentages redo discount and tax. Each recomputation runs in a fixed order (quantity, amount,
' discount, sales tax, net) because each step reads cells written by the step before it. Most
' edits, and every user row deletion, end with RefrTotal so the totals follow the grid.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class OEUpdtSQT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the end of an edit in any grid cell and works on CurrentRow and CurrentCell, not on
    ''' e.RowIndex. Column names are compared in upper case, so the match ignores case. The AMOUNT
    ''' and NETAMNT branches are empty, so a value typed there is kept and only the totals are
    ''' refreshed.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim dt As DataTable, dt1 As DataTable
        Dim mRate As Double
        ' Only when AddMode is 1 or more. Otherwise the edit is left as typed and the totals are
        ' not refreshed.
        If AddMode >= 1 Then
            ' The pricing work needs an editable grid with at least one row. RefrTotal below still
            ' runs when this check fails.
            If DataGridView1.ReadOnly = False And DataGridView1.RowCount > 0 Then
                txtMessage.Text = " "
                With DataGridView1
                    If UCase(DataGridView1.Columns(.CurrentCell.ColumnIndex).Name) = "ITEMCODE" Then
                        ' Typing "?" opens the item help lookup. Whatever it returns is stored as
                        ' the code and then validated by the query below, like a typed code.
                        If DataGridView1.CurrentRow.Cells("itemcode").Value = "?" Then
                            DataGridView1.CurrentRow.Cells("itemcode").Value = HelpModule.HelpShow("itemcode", Me.Name, "", "itemcode", "")
                        End If
                        ' Looks the item up in the year-specific items table named with sYearTag.
                        ' Cancelled or inactive items are excluded, and a null flag counts as
                        ' active.
                        mQuery = "Select a.* "
                        mQuery = mQuery & "from icitems" & sYearTag & " a "
                        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) "
                        mQuery = mQuery & "and (a.inactive is null or a.inactive<=0) "
                        ' The code is matched through Val, so it is compared as a number. "12AB"
                        ' becomes 12, and text with no leading digits becomes 0.
                        mQuery = mQuery & "and a.itemcode=" & Val(DataGridView1.CurrentRow.Cells("itemcode").Value) & " "
                        dt = getData(dsnCompType, dsnCompStr, mQuery)
                        txtMessage.Text = " "
                        ' No matching item. A blank code gives no message, so clearing the cell is
                        ' silently accepted.
                        If dt.Rows.Count <= 0 Then
                            If Len(Trim(DataGridView1.CurrentRow.Cells("itemcode").Value)) > 0 Then
                                txtMessage.Text = "Invalid Code, please enter a valid one!"
                                .CurrentCell.Selected = True
                                Beep()
                            End If
                        Else
                            If IsDBNull(dt.Rows(0).Item("itemcode")) Then
                                ' The message is suppressed on the grid's last row, the new-row
                                ' placeholder.
                                If Len(Trim(DataGridView1.CurrentRow.Cells("itemcode").Value)) > 0 And (e.RowIndex <> .Rows.Count - 1) Then
                                    txtMessage.Text = "Invalid Code, please enter a valid one!"
                                    .CurrentCell.Selected = True
                                    Beep()
                                End If
                            Else
                                ' Each non-null field is copied both to the form's detail box and
                                ' to the grid cell. A null field leaves both as they were.
                                If IsDBNull(dt.Rows(0).Item("itemdesc")) = True Then
                                Else
                                    itemdesc.Text = Trim(dt.Rows(0).Item("itemdesc"))
                                    DataGridView1.CurrentRow.Cells("itemdesc").Value = Trim(dt.Rows(0).Item("itemdesc"))
                                End If

                                If IsDBNull(dt.Rows(0).Item("packsize")) = True Then
                                Else
                                    packsize.Text = Val(dt.Rows(0).Item("packsize"))
                                    DataGridView1.CurrentRow.Cells("packsize").Value = Val(dt.Rows(0).Item("packsize"))
                                End If


                                If IsDBNull(dt.Rows(0).Item("pkngunit")) = True Then
                                Else
                                    pkngunit.Text = Trim(dt.Rows(0).Item("pkngunit"))
                                    DataGridView1.CurrentRow.Cells("pkngunit").Value = Trim(dt.Rows(0).Item("pkngunit"))
                                End If


                                If IsDBNull(dt.Rows(0).Item("measunit")) = True Then
                                Else
                                    measunit.Text = Trim(dt.Rows(0).Item("measunit"))
                                    DataGridView1.CurrentRow.Cells("measunit").Value = Trim(dt.Rows(0).Item("measunit"))
                                End If

                                ' Sales tax percent goes only to the grid; there is no separate
                                ' box for it.
                                If IsDBNull(dt.Rows(0).Item("staxpct")) = True Then
                                Else
                                    DataGridView1.CurrentRow.Cells("staxpct").Value = Val(dt.Rows(0).Item("staxpct"))
                                End If
                                ' mRate starts at zero on every lookup, so nothing carries over
                                ' from the previous item when a field is null.
                                mRate = 0
                                If IsDBNull(dt.Rows(0).Item("saleprice")) = True Then
                                Else
                                    mRate = Val(dt.Rows(0).Item("saleprice"))
                                End If
                                ' Looks for a special rate for this item in the price category of
                                ' the account in corrcode, effective on or before the voucher
                                ' date. Here the item code is matched as quoted text, with single
                                ' quotes doubled. Sorting batchrate descending makes the first row
                                ' the highest rate among those in effect.
                                mQuery = "select * from icitemrate a "
                                mQuery = mQuery + "where a.itemcode='" & Replace(Trim(DataGridView1.CurrentRow.Cells("itemcode").Value), "'", "''") & "' "
                                ' "top 1" uses only one account row. isnull maps an account with
                                ' no price category to category 0.
                                mQuery = mQuery + "and a.pcatecode in(select top 1 isnull(x.pcatecode,0) as pcatecode from glaccts x "
                                mQuery = mQuery + "where x.acctcode='" & Replace(Trim(corrcode.Text), "'", "''") & "') "
                                ' The date is formatted with sDtQuery so the database can compare
                                ' it as a date literal.
                                mQuery = mQuery + "and a.effedate<='" & Format(vochdate.Value, sDtQuery) & "' "
                                mQuery = mQuery + "order by a.batchrate desc "
                                dt1 = getData(dsnCompType, dsnCompStr, mQuery)
                                ' With no rate rows, mRate keeps the saleprice taken above.
                                If dt1.Rows.Count <= 0 Then
                                Else
                                    If IsDBNull(dt.Rows(0).Item("saleprice")) = True Then
                                    Else
                                        mRate = Val(dt.Rows(0).Item("saleprice"))
                                    End If
                                    ' A rate row with a null batchrate falls back to the saleprice
                                    ' already in mRate.
                                    If IsDBNull(dt1.Rows(0).Item("batchrate")) Then
                                    Else
                                        mRate = Val(dt1.Rows(0).Item("batchrate"))
                                    End If
                                End If
                                ' Total quantity is cartons times pack size plus loose pieces,
                                ' using the pack size just loaded. For example, qtyc 3, packsize
                                ' 12 and qtyp 5 give qty 41.
                                DataGridView1.CurrentRow.Cells("qty").Value = Val(DataGridView1.CurrentRow.Cells("qtyc").Value) * Val(DataGridView1.CurrentRow.Cells("packsize").Value) + Val(DataGridView1.CurrentRow.Cells("qtyp").Value)
                                ' Rate is the first rate row's batchrate, else the item's saleprice, or 0 when
                                ' saleprice is null.
                                DataGridView1.CurrentRow.Cells("rate").Value = mRate
                                ' Amount is qty times rate, rounded to 2 decimals. For example, 41
                                ' × 2.5 = 102.5.
                                DataGridView1.CurrentRow.Cells("amount").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("qty").Value) * Val(DataGridView1.CurrentRow.Cells("rate").Value), 2)
                                ' Discount is amount times discpct, passed through calcDiv with
                                ' 100, rounded to a whole number. Math.Round rounds halves to
                                ' even, so a discount of 10.5 becomes 10, not 11. If calcDiv
                                ' yields 0.10 for 10%, 102.5 gives 10.25, which rounds to 10.
                                DataGridView1.CurrentRow.Cells("discamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) * calcDiv(Val(DataGridView1.CurrentRow.Cells("discpct").Value), 100), 0)
                                ' Tax is charged on amount after discount and rounded to a whole
                                ' number. For example, with 17%: (102.5 − 10) × 0.17 = 15.725,
                                ' which becomes 16.
                                DataGridView1.CurrentRow.Cells("staxamnt").Value = Math.Round((Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value)) * calcDiv(Val(DataGridView1.CurrentRow.Cells("staxpct").Value), 100), 0)
                                ' Net is amount minus discount plus tax. For example, 102.5 − 10 +
                                ' 16 = 108.5.
                                DataGridView1.CurrentRow.Cells("netamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value) + Val(DataGridView1.CurrentRow.Cells("staxamnt").Value), 2)
                            End If

                        End If
                        If AddMode >= 1 Then
                            ' Copies the grid's code and description to the form boxes and calls
                            ' ShowStock for that code. This runs even when the code was rejected
                            ' above, in which case the description cell still holds what it had
                            ' before.
                            itemcode.Text = DataGridView1.CurrentRow.Cells("itemcode").Value
                            itemdesc.Text = DataGridView1.CurrentRow.Cells("itemdesc").Value
                            ShowStock()
                        End If
                    ElseIf UCase(DataGridView1.Columns(.CurrentCell.ColumnIndex).Name) = "QTYC" Then
                        ' Changing cartons recomputes qty with the row's current pack size. The
                        ' line is then repriced at the rate already in the row; no rate lookup is
                        ' made.
                        DataGridView1.CurrentRow.Cells("qty").Value = Val(DataGridView1.CurrentRow.Cells("qtyc").Value) * Val(DataGridView1.CurrentRow.Cells("packsize").Value) + Val(DataGridView1.CurrentRow.Cells("qtyp").Value)
                        DataGridView1.CurrentRow.Cells("amount").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("qty").Value) * Val(DataGridView1.CurrentRow.Cells("rate").Value), 2)
                        DataGridView1.CurrentRow.Cells("discamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) * calcDiv(Val(DataGridView1.CurrentRow.Cells("discpct").Value), 100), 0)
                        DataGridView1.CurrentRow.Cells("staxamnt").Value = Math.Round((Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value)) * calcDiv(Val(DataGridView1.CurrentRow.Cells("staxpct").Value), 100), 0)
                        DataGridView1.CurrentRow.Cells("netamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value) + Val(DataGridView1.CurrentRow.Cells("staxamnt").Value), 2)
                    ElseIf UCase(DataGridView1.Columns(.CurrentCell.ColumnIndex).Name) = "QTYP" Then
                        ' Same repricing as for cartons, because qty depends on both quantity
                        ' columns.
                        DataGridView1.CurrentRow.Cells("qty").Value = Val(DataGridView1.CurrentRow.Cells("qtyc").Value) * Val(DataGridView1.CurrentRow.Cells("packsize").Value) + Val(DataGridView1.CurrentRow.Cells("qtyp").Value)
                        DataGridView1.CurrentRow.Cells("amount").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("qty").Value) * Val(DataGridView1.CurrentRow.Cells("rate").Value), 2)
                        DataGridView1.CurrentRow.Cells("discamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) * calcDiv(Val(DataGridView1.CurrentRow.Cells("discpct").Value), 100), 0)
                        DataGridView1.CurrentRow.Cells("staxamnt").Value = Math.Round((Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value)) * calcDiv(Val(DataGridView1.CurrentRow.Cells("staxpct").Value), 100), 0)
                        DataGridView1.CurrentRow.Cells("netamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value) + Val(DataGridView1.CurrentRow.Cells("staxamnt").Value), 2)
                    ElseIf DataGridView1.Columns(.CurrentCell.ColumnIndex).Name.ToUpper = "RATE" Then
                        ' A negative rate is refused in the status bar. Exit Sub leaves amount,
                        ' discount, tax and net as they were and also skips RefrTotal, so the
                        ' totals are not refreshed.
                        If Val(DataGridView1.CurrentRow.Cells("rate").Value) < 0 Then
                            txtMessage.Text = "Negative Rate is not allowed!"
                            .CurrentCell.Selected = True
                            Beep()
                            Exit Sub
                        Else
                            ' Only an accepted rate (zero or more) reprices the line, from amount
                            ' onward. Qty is not recomputed here.
                            DataGridView1.CurrentRow.Cells("amount").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("qty").Value) * Val(DataGridView1.CurrentRow.Cells("rate").Value), 2)
                            DataGridView1.CurrentRow.Cells("discamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) * calcDiv(Val(DataGridView1.CurrentRow.Cells("discpct").Value), 100), 0)
                            DataGridView1.CurrentRow.Cells("staxamnt").Value = Math.Round((Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value)) * calcDiv(Val(DataGridView1.CurrentRow.Cells("staxpct").Value), 100), 0)
                            DataGridView1.CurrentRow.Cells("netamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value) + Val(DataGridView1.CurrentRow.Cells("staxamnt").Value), 2)
                        End If

                    ElseIf DataGridView1.Columns(.CurrentCell.ColumnIndex).Name.ToUpper = "AMOUNT" Then
                    ElseIf DataGridView1.Columns(.CurrentCell.ColumnIndex).Name.ToUpper = "DISCPCT" Then
                        ' A new discount percent redoes discount, then tax on the discounted
                        ' amount, then net. Amount is left unchanged.
                        DataGridView1.CurrentRow.Cells("discamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) * calcDiv(Val(DataGridView1.CurrentRow.Cells("discpct").Value), 100), 0)
                        DataGridView1.CurrentRow.Cells("staxamnt").Value = Math.Round((Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value)) * calcDiv(Val(DataGridView1.CurrentRow.Cells("staxpct").Value), 100), 0)
                        DataGridView1.CurrentRow.Cells("netamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value) + Val(DataGridView1.CurrentRow.Cells("staxamnt").Value), 2)
                    ElseIf DataGridView1.Columns(.CurrentCell.ColumnIndex).Name.ToUpper = "DISCAMNT" Then
                        ' Editing the discount amount recomputes it from amount and discpct, so a
                        ' typed amount is replaced by the derived one. Tax and net follow from
                        ' that value.
                        DataGridView1.CurrentRow.Cells("discamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) * calcDiv(Val(DataGridView1.CurrentRow.Cells("discpct").Value), 100), 0)
                        DataGridView1.CurrentRow.Cells("staxamnt").Value = Math.Round((Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value)) * calcDiv(Val(DataGridView1.CurrentRow.Cells("staxpct").Value), 100), 0)
                        DataGridView1.CurrentRow.Cells("netamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value) + Val(DataGridView1.CurrentRow.Cells("staxamnt").Value), 2)
                    ElseIf DataGridView1.Columns(.CurrentCell.ColumnIndex).Name.ToUpper = "STAXPCT" Then
                        ' A new tax percent changes only tax and net. Amount and discount stay as
                        ' they are.
                        DataGridView1.CurrentRow.Cells("staxamnt").Value = Math.Round((Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value)) * calcDiv(Val(DataGridView1.CurrentRow.Cells("staxpct").Value), 100), 0)
                        DataGridView1.CurrentRow.Cells("netamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value) + Val(DataGridView1.CurrentRow.Cells("staxamnt").Value), 2)
                    ElseIf DataGridView1.Columns(.CurrentCell.ColumnIndex).Name.ToUpper = "STAXAMNT" Then
                        ' As with the discount amount, a typed tax amount is replaced by the value
                        ' derived from staxpct. Net is then rebuilt from it.
                        DataGridView1.CurrentRow.Cells("staxamnt").Value = Math.Round((Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value)) * calcDiv(Val(DataGridView1.CurrentRow.Cells("staxpct").Value), 100), 0)
                        DataGridView1.CurrentRow.Cells("netamnt").Value = Math.Round(Val(DataGridView1.CurrentRow.Cells("amount").Value) - Val(DataGridView1.CurrentRow.Cells("discamnt").Value) + Val(DataGridView1.CurrentRow.Cells("staxamnt").Value), 2)
                    ElseIf DataGridView1.Columns(.CurrentCell.ColumnIndex).Name.ToUpper = "NETAMNT" Then
                    End If
                End With
            End If
            ' Runs in add or edit mode whether or not any branch above changed a cell. Only the
            ' negative-rate exit skips it.
            RefrTotal()
        End If
    End Sub


    ''' <summary>
    ''' Fires after the user removes a row, so the totals drop that row's values. It does not check
    ''' AddMode.
    ''' </summary>
    Private Sub DataGridView1_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        RefrTotal()
    End Sub

End Class
