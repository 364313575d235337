''' <summary>The links between a voucher and the general ledger, kept in adgllink.</summary>
Public Module ADGLLink
    Public Sub RemoveGLLink(ByVal brancode As String, ByVal vochtype As String, ByVal vochno As String)
        exec_sql(dsnCompType, dsnCompStr, "delete from adgllink where brancode=@p0 and vochtype=@p1 and vochno=@p2", Val(brancode), vochtype, vochno)
    End Sub
End Module
