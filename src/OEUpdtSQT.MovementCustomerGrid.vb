' Provides record navigation, customer-code lookup and validation, layout on resize, and
' construction of the item grid for the OEUpdtSQT form. The Prev and Next buttons each query the
' year-specific glmast table for the neighbouring voucher number of the same type and branch, put
' it in vochno, switch to view mode by setting AddMode to vbEmpty, and call InitReco. The customer
' handlers act only while AddMode is 1 or more, so they do nothing in that view mode.
' SetupGridView1 defines the grid's columns. Rows are added and removed only through BAdd1 and
' BDel1, and deletion is followed by RefrTotal.
Imports System.Windows.Forms
Imports System.Math
Imports MySql.Data.MySqlClient

Partial Public Class OEUpdtSQT
    Inherits System.Windows.Forms.Form

#Region "Movement Button Handler"

    ''' <summary>
    ''' Finds the largest voucher number below the one shown, for the same voucher type and branch,
    ''' and loads it; the filtering and quoting rules are the same as in cmdNext_Click.
    ''' </summary>
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        ' The first tab is selected even when no earlier voucher exists, so the click always moves
        ' the user to the header tab.
        TabControl1.SelectedTab = TabPage1
        Dim dtable As DataTable
        Dim xmovno As String = ""

        ' Doubling single quotes keeps typed quotes inside the SQL literal; a type of O'B becomes
        ' 'O''B'. sYearTag is appended to the table name, so the search covers only that year's
        ' glmast table.
        mQuery = "select max(vochno) as vochno From glmast" & sYearTag & " Where vochtype='" & Replace(vochtype.Text, "'", "''") & "' and "

        ' The comparison uses the quoted text of vochno, so "previous" follows the database's
        ' ordering of the column. Val yields 0 for empty or non-numeric text and reads leading
        ' digits only, so "12A" becomes branch 12.
        mQuery = mQuery + "vochno<'" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "

        ' The salesperson filter applies only when sSalesPers is 1 or more and sSperCode is not
        ' blank; otherwise vouchers of every salesperson are candidates.
        If sSalesPers >= 1 Then
            If Len(Trim(sSperCode)) > 0 Then
                mQuery = mQuery & "and spercode='" & Replace(sSperCode, "'", "''") & "' "
            End If
        End If

        dtable = getdata(dsnCompType, dsnCompStr, mQuery)
        ' An aggregate query without GROUP BY returns one row even when nothing matches, with a
        ' NULL value. This check therefore only guards against getdata returning no rows, and the
        ' NULL case is handled next.
        If dtable.Rows.Count <= 0 Then Exit Sub
        ' NULL, which means no earlier voucher exists, becomes an empty string, so the test below
        ' leaves the form unchanged at the first voucher.
        xmovno = IIf(IsDBNull(dtable.Rows.Item(0).Item("vochno")), "", dtable.Rows.Item(0).Item("vochno"))

        If Len(Trim(xmovno)) <> 0 Then
            vochno.Text = xmovno
            ' Setting AddMode to vbEmpty (0) before InitReco loads the record puts the form in
            ' view mode, which makes the customer-code handlers below exit at once.
            AddMode = vbEmpty
            InitReco()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of cmdPrev_Click that uses MIN and a strict greater-than test, so it moves to the
    ''' next higher voucher number under the same type, branch and salesperson filters.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        TabControl1.SelectedTab = TabPage1
        Dim dtable As DataTable
        Dim xmovno As String = ""

        mQuery = "select min(vochno) as vochno From glmast" & sYearTag & " Where vochtype='" & Replace(vochtype.Text, "'", "''") & "' and "

        mQuery = mQuery + "vochno>'" & Replace(vochno.Text, "'", "''") & "' and brancode=" & Val(brancode.Text) & " "

        If sSalesPers >= 1 Then
            If Len(Trim(sSperCode)) > 0 Then
                mQuery = mQuery & "and spercode='" & Replace(sSperCode, "'", "''") & "' "
            End If
        End If

        dtable = getdata(dsnCompType, dsnCompStr, mQuery)

        ' As with MAX, the MIN query returns one row, and a NULL value means the shown voucher is
        ' already the last; the form is then left as it is.
        If dtable.Rows.Count <= 0 Then Exit Sub
        xmovno = IIf(IsDBNull(dtable.Rows.Item(0).Item("vochno")), "", dtable.Rows.Item(0).Item("vochno"))

        If Len(Trim(xmovno)) <> 0 Then
            vochno.Text = xmovno
            AddMode = vbEmpty
            InitReco()
        End If
    End Sub

#End Region

#Region "Customer"

    ''' <summary>
    ''' The lookup runs only while AddMode is 1 or more. Whatever HelpShow returns replaces the
    ''' code, and focus is put back so that leaving the field afterwards runs the LostFocus
    ''' validation on the chosen code.
    ''' </summary>
    Private Sub h_corrcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h_corrcode.Click
        If AddMode < 1 Then Exit Sub
        corrcode.Text = HelpShow("custcode", MyBase.Name, corrcode.Text, "acctcode", "")
        corrcode.Focus()
    End Sub

    Private Sub corrcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles corrcode.KeyDown
        If AddMode < 1 Then Exit Sub
        ' F2 gives the same lookup as the button beside the field; other keys pass through
        ' untouched.
        If e.KeyCode = Keys.F2 Then
            corrcode.Text = HelpShow("custcode", MyBase.Name, corrcode.Text, "acctcode", "")
            corrcode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates the customer code when the field loses focus, and only while AddMode is 1 or more.
    ''' </summary>
    Private Sub corrcode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles corrcode.LostFocus
        If AddMode < 1 Then Exit Sub

        Dim dtable As DataTable
        ' The name and phone are cleared before any check, so a blank or invalid code never leaves
        ' the previous customer's details on screen.
        prtyname.Text = "" : telno.Text = ""
        If Len(Trim(corrcode.Text)) = 0 Then Exit Sub

        ' The account must exist in the same branch and in the same year table that the voucher
        ' navigation uses.
        mQuery = "Select * from glaccts" & sYearTag & " where brancode=" & Val(brancode.Text) & " and acctcode='" & Replace(corrcode.Text, "'", "''") & "' "

        dtable = getdata(dsnCompType, dsnCompStr, mQuery)
        If dtable.Rows.Count >= 1 Then
            ' The empty Then branches skip NULL columns, which leaves the cleared empty text in
            ' place instead of failing on a DBNull assignment.
            If IsDBNull(dtable.Rows.Item(0).Item("acctdesc")) Then
            Else
                prtyname.Text = dtable.Rows.Item(0).Item("acctdesc")
            End If

            If IsDBNull(dtable.Rows.Item(0).Item("telno")) Then
            Else
                telno.Text = dtable.Rows.Item(0).Item("telno")
            End If

        Else
            ' Focus is returned to the field, so the check runs again each time the user tries to
            ' leave it with an unknown code.
            MsgBox("Invalid Code, Please re-enter correct one!")
            corrcode.Focus()
        End If
    End Sub

#End Region

#Region "Form Resize"

    ''' <summary>
    ''' Resume Next lets each size assignment be tried in turn, so an error in one line does not
    ''' stop the others.
    ''' </summary>
    Private Sub OEUpdtSQT_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        On Error Resume Next

        ' The tab control fills Panel2 less 5 pixels; an 800 by 600 panel gives a 795 by 595 tab
        ' control at the panel's top-left corner.
        TabControl1.Width = Panel2.Width - 5
        TabControl1.Height = Panel2.Height - 5
        TabControl1.Left = 0
        TabControl1.Top = 0

        ' The item grid fills Panel4 less a 10-pixel margin, anchored at the top-left corner.
        DataGridView1.Width = Panel4.Width - 10
        DataGridView1.Height = Panel4.Height - 10
        DataGridView1.Top = 0
        DataGridView1.Left = 0


        ' Normal error handling is restored so that later errors in the handler are not hidden.
        On Error GoTo 0

    End Sub

#End Region

#Region "Item Grid"

    ''' <summary>
    ''' The new row's first cell, the read-only serial column, is set to the row count plus one;
    ''' with 3 rows the new row gets 4. The serial comes from the count when the row is added, not
    ''' from the highest number already present. User-added rows are switched off, so no placeholder
    ''' row inflates the count.
    ''' </summary>
    Private Sub BAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BAdd1.Click
        On Error Resume Next
        With DataGridView1
            .Rows.Add(New Object() {DataGridView1.Rows.Count + 1})
        End With
        On Error GoTo 0
        DataGridView1.Focus()
    End Sub

    ''' <summary>
    ''' When the grid is empty CurrentRow is Nothing, and Resume Next skips the resulting error. The
    ''' IsNewRow test avoids trying to remove a placeholder row.
    ''' </summary>
    Private Sub BDel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BDel1.Click
        On Error Resume Next

        If DataGridView1.CurrentRow.IsNewRow = False Then
            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
        End If

        On Error GoTo 0
        ' Totals are recalculated after every delete click, including when no row was removed.
        RefrTotal()
    End Sub

    ''' <summary>
    ''' Rebuilds the item grid columns from scratch. The Name of each column matches its
    ''' DataPropertyName, and the column order on screen is the order of the Columns.Add calls
    ''' below, not the numbering of the variables.
    ''' </summary>
    Private Sub SetupGridView1()

        ' The serial column holds Double values, matching the numeric count that BAdd1 writes into
        ' it.
        Dim GridViewColumn = New DataGridViewTextBoxColumn

        With GridViewColumn
            .HeaderText = "#."
            .Name = "tranno"
            .DataPropertyName = "tranno"
            .Width = 35                                                             ''XX
            .ValueType = GetType(Double)                                            ''XX
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        Dim GridViewColumn1 = New DataGridViewTextBoxColumn

        With GridViewColumn1
            .HeaderText = "Item"
            .Name = "itemcode"
            .DataPropertyName = "itemcode"
            .ValueType = GetType(String)
            .Width = 65
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        ' Button column beside the item code, named h_itemcode; it is read-only, so it carries no
        ' typed data.
        Dim GridViewColumn2 = New DataGridViewButtonColumn

        With GridViewColumn2
            .HeaderText = ">"
            .Text = ">"
            .Name = "h_itemcode"
            .DataPropertyName = "h_itemcode"
            .Width = 20
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(String)
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        ' The read-only display columns other than the serial use a WhiteSmoke background, which
        ' sets them apart from the editable white columns.
        Dim GridViewColumn3 = New DataGridViewTextBoxColumn

        With GridViewColumn3
            .HeaderText = "Description"
            .ValueType = GetType(String)
            .Name = "itemdesc"
            .DataPropertyName = "itemdesc"
            .Width = 250
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        Dim GridViewColumn4 = New DataGridViewTextBoxColumn

        With GridViewColumn4
            .HeaderText = "Pack Size"
            .ValueType = GetType(String)
            .Name = "packsize"
            .DataPropertyName = "packsize"
            .Width = 35
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        Dim GridViewColumn5 = New DataGridViewTextBoxColumn

        With GridViewColumn5
            .HeaderText = "Packing Unit"
            .ValueType = GetType(String)
            .Name = "pkngunit"
            .DataPropertyName = "pkngunit"
            .Width = 50
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        ' The packing quantity is stored as Decimal but shown with no decimals, so 1234.4 displays
        ' as "1,234" while the fraction is kept in the cell value. Input is limited to 15
        ' characters.
        Dim GridViewColumn6 = New DataGridViewNumericTextBoxColumn  '2'

        With GridViewColumn6
            .HeaderText = "Packing Qty"
            .Name = "qtyc"
            .DataPropertyName = "qtyc"
            .AllowDecimal = True                                                    ''XX  
            .Width = 75
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = System.Type.GetType("System.Decimal")                      ''MOD=QTY
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0"
        End With

        Dim GridViewColumn7 = New DataGridViewTextBoxColumn

        With GridViewColumn7
            .HeaderText = "Meas-Unit"
            .ValueType = GetType(String)
            .Name = "measunit"
            .DataPropertyName = "measunit"
            .Width = 50
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        ' The number of units is editable and uses the same Decimal storage and whole-number
        ' display as the packing quantity.
        Dim GridViewColumn8 = New DataGridViewNumericTextBoxColumn

        With GridViewColumn8
            .HeaderText = "# of Units"
            .Name = "qtyp"
            .DataPropertyName = "qtyp"
            .AllowDecimal = True                                                        ''XX
            .Width = 75
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = System.Type.GetType("System.Decimal")                          ''MOD=QTY
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0"
        End With


        ' Total units is read-only and shown with four decimals, so 12.5 displays as "12.5000";
        ' user input cannot change it.
        Dim GridViewColumn9 = New DataGridViewNumericTextBoxColumn

        With GridViewColumn9
            .HeaderText = "Total Units"
            .Name = "qty"
            .DataPropertyName = "qty"
            .AllowDecimal = True                                                        ''XX
            .Width = 75
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .ValueType = System.Type.GetType("System.Decimal")
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0.0000"
            .DefaultCellStyle.BackColor = Color.WhiteSmoke
        End With


        ' Price keeps four displayed decimals, while Amount, Discount, SalesTax and NetAmount show
        ' two, so a price of 1.23456 displays as "1.2346".
        Dim GridViewColumn10 = New DataGridViewNumericTextBoxColumn

        With GridViewColumn10
            .HeaderText = "Price"
            .Name = "rate"
            .DataPropertyName = "rate"
            .AllowDecimal = True                                                        ''XX
            .Width = 75
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = System.Type.GetType("System.Decimal")                          ''MOD=AMT
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0.0000"
        End With

        Dim GridViewColumn11 = New DataGridViewNumericTextBoxColumn

        With GridViewColumn11
            .HeaderText = "Amount"
            .Name = "amount"
            .DataPropertyName = "amount"
            .AllowDecimal = True                                                        ''XX
            .Width = 75
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = System.Type.GetType("System.Decimal")                          ''MOD=AMT
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0.00"
        End With

        ' The percentage columns Disc% and Stax% are formatted with four decimals, like Price, and
        ' both they and their amount columns are editable.
        Dim GridViewColumn12 = New DataGridViewNumericTextBoxColumn

        With GridViewColumn12
            .HeaderText = "Disc%"
            .Name = "discpct"
            .DataPropertyName = "discpct"
            .AllowDecimal = True                                                        ''XX
            .Width = 75
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = System.Type.GetType("System.Decimal")                          ''MOD=AMT
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0.0000"
        End With

        Dim GridViewColumn13 = New DataGridViewNumericTextBoxColumn

        With GridViewColumn13
            .HeaderText = "Discount"
            .Name = "discamnt"
            .DataPropertyName = "discamnt"
            .AllowDecimal = True                                                        ''XX
            .Width = 75
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = System.Type.GetType("System.Decimal")                          ''MOD=AMT
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0.00"
        End With
        ' Column 17 (Stax%) and column 16 (SalesTax) are added before column 14 (NetAmount), so
        ' the on-screen order ends Disc%, Discount, Stax%, SalesTax, NetAmount, Remarks.
        Dim GridViewColumn17 = New DataGridViewNumericTextBoxColumn

        With GridViewColumn17
            .HeaderText = "Stax%"
            .Name = "staxpct"
            .DataPropertyName = "staxpct"
            .AllowDecimal = True                                                        ''XX
            .Width = 75
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = System.Type.GetType("System.Decimal")                          ''MOD=AMT
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0.0000"
        End With

        Dim GridViewColumn16 = New DataGridViewNumericTextBoxColumn

        With GridViewColumn16
            .HeaderText = "SalesTax"
            .Name = "staxamnt"
            .DataPropertyName = "staxamnt"
            .AllowDecimal = True                                                        ''XX
            .Width = 75
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = System.Type.GetType("System.Decimal")                          ''MOD=AMT
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0.00"
        End With

        Dim GridViewColumn14 = New DataGridViewNumericTextBoxColumn

        With GridViewColumn14
            .HeaderText = "NetAmount"
            .Name = "netamnt"
            .DataPropertyName = "netamnt"
            .AllowDecimal = True                                                        ''XX
            .Width = 75
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = System.Type.GetType("System.Decimal")                          ''MOD=AMT
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0.00"
        End With

        ' ReadOnly is not set for Remarks, so the column stays editable with the default setting,
        ' and its white background matches the other editable columns.
        Dim GridViewColumn15 = New DataGridViewTextBoxColumn

        With GridViewColumn15
            .HeaderText = "Remarks"
            .ValueType = GetType(String)
            .Name = "itemremarks"
            .DataPropertyName = "itemremarks"
            .Width = 250
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.BackColor = Color.White
        End With

        With DataGridView1
            ' With user-added rows switched off, new rows come only from BAdd1, which also assigns
            ' the serial number.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False                      ' Done it myself as so User does not get confused
            .AllowUserToResizeColumns = True
            ' Existing columns are removed first so that calling this method again does not add a
            ' second set of columns.
            .Columns.Clear()                                'XX  Clear existing columns
            .Columns.Add(GridViewColumn)                    'XX  Transaction Number
            .Columns.Add(GridViewColumn1)                   'XX  Item Number
            .Columns.Add(GridViewColumn2)                   'XX  Lookup Button
            .Columns.Add(GridViewColumn3)                   'XX  Item Desc
            .Columns.Add(GridViewColumn4)                   'XX  Pack Size
            .Columns.Add(GridViewColumn5)                   'XX  Packing Unit
            .Columns.Add(GridViewColumn6)                   'XX
            .Columns.Add(GridViewColumn7)                   'XX  Meas-Unit
            .Columns.Add(GridViewColumn8)
            .Columns.Add(GridViewColumn9)
            .Columns.Add(GridViewColumn10)
            .Columns.Add(GridViewColumn11)
            .Columns.Add(GridViewColumn12)
            .Columns.Add(GridViewColumn13)
            .Columns.Add(GridViewColumn17)
            .Columns.Add(GridViewColumn16)
            .Columns.Add(GridViewColumn14)
            .Columns.Add(GridViewColumn15)
            .Refresh()
        End With

    End Sub

#End Region

End Class
