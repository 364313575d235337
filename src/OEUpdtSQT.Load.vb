' Sets up an order-entry form that turns Enter into Tab for common input controls and, on load,
' fills the title, access flags, branch and the two combo lists. Load leaves CurRec and AddMode at
' VariantType.Empty, then calls InitReco. InitReco runs its lookup only while AddMode is Empty,
' checking glmast (plus sYearTag) for the row keyed by vochtype, vochno and brancode. It always
' finishes with RefrForm and then ActiForm.
Imports GARBEMEX.DBFunctions
Imports GARBEMEX.DLLModule
Imports GARBEMEX.ICModule
Imports MySql.Data.MySqlClient
Partial Public Class OEUpdtSQT
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Only the Enter key is intercepted. The active control's type name is compared in upper case,
    ''' so "Checkbox" also matches CheckBox. For the listed types a Tab is sent and True is
    ''' returned, so Enter moves focus instead of reaching the control.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim KeyCode As Keys = CType(msg.WParam.ToInt32(), Keys)
        Dim value As Boolean
        Select Case KeyCode
            Case Keys.Enter
                Dim vType As String = ActiveControl.[GetType]().Name.Trim().ToUpper()
                If vType = "NumericUpDown".ToUpper() Then
                    SendKeys.Send("{tab}")
                    value = True
                    Exit Select
                End If
                If vType = "TextBox".ToUpper() Then
                    SendKeys.Send("{tab}")
                    value = True
                    Exit Select
                End If
                If vType = "RadioButton".ToUpper() Then
                    SendKeys.Send("{tab}")
                    value = True
                    Exit Select
                End If
                If vType = "DateTimePicker".ToUpper() Then
                    SendKeys.Send("{tab}")
                    value = True
                    Exit Select
                End If
                If vType = "ComboBox".ToUpper() Then
                    SendKeys.Send("{tab}")
                    value = True
                    Exit Select
                End If
                If vType = "Checkbox".ToUpper() Then
                    SendKeys.Send("{tab}")
                    value = True
                    Exit Select
                End If
                If vType = "TabControl".ToUpper() Then
                    SendKeys.Send("{tab}")
                    value = True
                    Exit Select
                End If
                ' For a SplitContainer, value stays False and the base handler is skipped, so
                ' Enter is reported as unhandled.
                If vType = "Splitcontainer".ToUpper() Then
                    Exit Select
                End If
                value = MyBase.ProcessCmdKey(msg, keyData)
                Exit Select
            Case Else
                value = MyBase.ProcessCmdKey(msg, keyData)
                Exit Select
        End Select
        Return value
    End Function

    Private Sub OEUpdtSQT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sComponentShortName As String
        Dim currver As String = ""
        sComponentShortName = Me.GetType.Assembly.GetName.Name
        sComponentShortName = sComponentShortName & ".dll"
        If System.IO.File.Exists(sComponentPath & "\" & sComponentShortName) Then
            ' The file's last write time is converted to a string and shown as the release stamp.
            ' If the assembly file is absent, currver stays empty.
            currver = System.IO.File.GetLastWriteTime(sComponentPath & "\" & sComponentShortName)
        End If
        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") Rel. " & currver
        ' sAccess is read by position: characters 1 to 4 allow add, edit, delete and print. For
        ' example, "1101" allows everything but delete. Mid returns "" past the end, so a short
        ' string denies the missing rights.
        AlowAdd = (Mid(sAccess, 1, 1) = "1")
        AlowEdt = (Mid(sAccess, 2, 1) = "1")
        AlowDel = (Mid(sAccess, 3, 1) = "1")
        AlowPrnt = (Mid(sAccess, 4, 1) = "1")
        ActiInit = VariantType.Empty
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        vochtype.Text = sFormpara
        mCurrDate = Format(Date.Now, sDTDefaultFMT)
        KeyPreview = True
        cmdSwBranch.Visible = (snoofbranches > 1)
        brancode.Text = sBranCode
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        BindSalesUnits()
        BindSalePersons()
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        ' With a linked document, vochno is preset so InitReco can find it. Otherwise RefrRows
        ' clears vochno, and InitReco skips the lookup.
        If Len(Trim(sLinkDoc)) <> 0 Then
            TabControl1.SelectedTab = TabPage1
            brancode.Text = sBranCode
            vochno.Text = sLinkDoc
        Else
            brancode.Text = sBranCode
            RefrRows()
        End If
        ' AddMode must be Empty here, or InitReco skips the record check.
        AddMode = VariantType.Empty
        InitReco()
    End Sub
    Private Sub BindSalePersons()
        Dim myData As New DataTable
        myData = GetSalePersons()
        sperdesc.DisplayMember = "acctdesc"
        sperdesc.ValueMember = "acctcode"
        sperdesc.DataSource = myData.DefaultView
        ' The first row is selected only when rows exist, because index 0 on an empty list would
        ' fail.
        If myData.Rows.Count >= 1 Then
            sperdesc.SelectedIndex = 0
        End If
    End Sub
    Private Sub BindSalesUnits()
        Dim myData As New DataTable
        myData = GetSalesUnits()
        sunitdesc.DisplayMember = "sunitdesc"
        sunitdesc.ValueMember = "sunitcode"
        sunitdesc.DataSource = myData.DefaultView
        If myData.Rows.Count >= 1 Then
            sunitdesc.SelectedIndex = 0
        End If
        ' Any error from copying SelectedValue into sunitcode is ignored, leaving that text as it
        ' was.
        On Error Resume Next
        sunitcode.Text = sunitdesc.SelectedValue
        On Error GoTo 0
    End Sub
    Private Sub RefrRows()
        vochno.Text = ""
    End Sub
    Private Sub InitReco()
        If AddMode = VariantType.Empty Then
            CurRec = VariantType.Empty
            AddMode = VariantType.Empty
            If Len(Trim(vochno.Text)) <> 0 Then
                ' Backslashes and single quotes are doubled for MySQL string literals, so O'Neil
                ' becomes O''Neil. brancode goes through Val, so non-numeric text becomes 0.
                mQuery = "Select vochtype,vochno,vochdate From glmast" & sYearTag & " where vochtype='" & Replace(Replace(vochtype.Text, "\", "\\"), "'", "''") & "' and vochno='" & Replace(Replace(vochno.Text, "\", "\\"), "'", "''") & "' and brancode=" & Val(brancode.Text) & " "
                Dim RstRecSet As DataTable
                RstRecSet = getdata(dsnCompType, dsnCompStr, mQuery)
                If RstRecSet.Rows.Count >= 1 Then
                    ' Null in CurRec marks that a matching row exists; with no match it stays
                    ' Empty.
                    CurRec = VariantType.Null
                End If
            End If
        End If
        RefrForm()
        ActiForm()
    End Sub
End Class
