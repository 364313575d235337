Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the ERP menu does before it opens the form, on the test database: the session values, and
''' the sample company of db/sample.sql loaded afresh.
''' </summary>
Friend Module Session
    Friend Function OpenForm(Optional ByVal linkDoc As String = "") As OEUpdtSQT
        sLinkDoc = linkDoc
        Dim form As New OEUpdtSQT
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Friend Sub LoadSample(ByVal ParamArray extra() As String)
        dsnCompType = "MYSQL"
        dsnCompStr = If(Environment.GetEnvironmentVariable("GARBEMEX_TEST_DB"), "server=localhost;database=garbemex_test;uid=garbemex;pwd=garbemex;SslMode=None")
        sComponentPath = IO.Path.GetDirectoryName(GetType(OEUpdtSQT).Assembly.Location)
        sMenudesc = "Sales Quotation"
        sCompName = "Garbemex Trading"
        scompnameprint = sCompName
        sUserId = "TESTER"
        sAccess = "1111"
        sBranCode = "1"
        snoofbranches = 2
        sFormpara = "SQT"
        sDTDefaultFMT = "dd/MMM/yyyy"
        sDtQuery = "yyyy-MM-dd"
        sSalesPers = 0
        sSperCode = ""
        Dim sql As String = ""
        For Each table In {"glmast", "ictran", "gltran", "glaccts", "icitems", "icitemrate", "glsalesunits", "adposting", "icloca", "adbranch", "adgllink"}
            sql &= "delete from " & table & ";"
        Next
        sql &= IO.File.ReadAllText(IO.Path.Combine(TestRoot, "db", "sample.sql"))
        Assert.Equal("", exec_sql(dsnCompType, dsnCompStr, sql & String.Join(";", extra)))
    End Sub

    ''' <summary>A saved quotation of branch 1 for C0001: one line of 12 of item 101, a ledger line and a GL link.</summary>
    Friend Function Quotation(ByVal vochno As String, Optional ByVal spercode As String = "S0001") As String
        Return "insert into glmast (brancode,vochtype,vochno,vochdate,corrcode,prtyname,spercode,sunitcode,sunitprefix,remarks,iscancel) " &
            "values (1,'SQT','" & vochno & "','2026-12-01','C0001','Al-Noor Traders','" & spercode & "',1,'KH','first',0);" &
            "insert into ictran (brancode,vochtype,vochno,tranno,vochdate,itemcode,qty,qtyc,qtyp,rate,amount,discamnt,staxamnt,netamnt,stcktran,iscancel) " &
            "values (1,'SQT','" & vochno & "',1,'2026-12-01',101,12,1,0,12.5,150,0,0,150,0,0);" &
            "insert into gltran values (1,'SQT','" & vochno & "',0);" &
            "insert into adgllink values (1,'SQT','" & vochno & "','JV','1')"
    End Function

    Friend Function Value(ByVal query As String) As String
        Return getitem(dsnCompType, dsnCompStr, query)
    End Function

    Private ReadOnly Property TestRoot As String
        Get
            Return IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Session).Assembly.Location), "..", "..", "..", ".."))
        End Get
    End Property

    ''' <summary>Types value into the last line's cell of column, as the user ends an edit.</summary>
    Friend Sub EditCell(ByVal form As OEUpdtSQT, ByVal column As String, ByVal value As String)
        Dim grid As DataGridView = form.DataGridView1
        grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(column)
        grid.BeginEdit(True)
        grid.EditingControl.Text = value
        grid.EndEdit()
    End Sub

    ''' <summary>Calls a protected On... method, as the control does when its event happens.</summary>
    Friend Sub Raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        target.GetType.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Presses a key as the control's window would, through ProcessCmdKey.</summary>
    Friend Function PressKey(ByVal target As Control, ByVal key As Keys) As Boolean
        Dim msg As Message = Message.Create(IntPtr.Zero, &H100, New IntPtr(key), IntPtr.Zero)
        Dim method = GetType(Control).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return method.Invoke(target, New Object() {msg, key})
    End Function
End Module

''' <summary>
''' Answers the modal dialogs that open after it is made, in order: each answer is given the dialog,
''' and the text of each message box is kept in Texts.
''' </summary>
Friend Class Dialogs
    Friend ReadOnly Texts As New List(Of String)
    Private ReadOnly Answers As Queue(Of Action(Of Form))
    Private ReadOnly Answering As New Dictionary(Of Form, Action(Of Form))
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Friend Sub New(ByVal ParamArray answers() As Action(Of Form))
        Me.Answers = New Queue(Of Action(Of Form))(answers)
        Ticker.Start()
    End Sub

    Friend Shared Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(dialog) dialog.DialogResult = result
    End Function

    ''' <summary>Types value into the lookup's search box, chooses the row whose return field holds it, and presses Enter.</summary>
    Friend Shared Function Choose(ByVal value As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim lookup As HelpForm = dialog
                   lookup.txtSearch.Text = value
                   For Each row As DataGridViewRow In lookup.DataGridView1.Rows
                       If row.Cells(lookup.ReturnField).Value.ToString = value Then lookup.DataGridView1.CurrentCell = row.Cells(0)
                   Next
                   PressKey(lookup.DataGridView1, Keys.Enter)
               End Sub
    End Function

    ' A dialog is answered again on each tick until it has closed: Mono can drop an answer given
    ' while the dialog is still being shown.
    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToArray
            If dialog.Modal AndAlso dialog.Visible Then
                If Not Answering.ContainsKey(dialog) Then
                    Answering(dialog) = Answers.Dequeue()
                    Dim field = dialog.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If field IsNot Nothing Then Texts.Add(field.GetValue(dialog))
                End If
                Answering(dialog)(dialog)
                Exit Sub
            End If
        Next
        If Answers.Count = 0 Then Ticker.Stop()
    End Sub
End Class
