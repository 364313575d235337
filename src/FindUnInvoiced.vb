''' <summary>
''' Lists the quotations of the type and branch in vochtype and brancode that no SLS voucher names
''' in squoteno. A choice sets sHelpSele and leaves its number in sHelpText.
''' </summary>
Public Class FindUnInvoiced
    Public Sub New()
        InitializeComponent()
        ReturnField = "vochno"
    End Sub

    Private Sub FindUnInvoiced_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim mQuery As String = "select a.vochno,a.vochdate,a.prtyname from glmast" & sYearTag & " a "
        mQuery &= "where a.vochtype=@p0 and a.brancode=@p1 and ifnull(a.iscancel,0)<=0 and not exists "
        mQuery &= "(select 1 from glmast" & sYearTag & " s where s.vochtype='SLS' and ifnull(s.iscancel,0)<=0 and s.squoteno=a.vochno) "
        mQuery &= "order by a.vochno"
        ShowRows(getdata(dsnCompType, dsnCompStr, mQuery, vochtype.Text, Val(brancode.Text)), "")
    End Sub

    Private Sub FindUnInvoiced_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If DialogResult = DialogResult.OK Then
            sHelpSele = True
            sHelpText = Selected
        End If
    End Sub
End Class
