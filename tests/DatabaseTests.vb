''' <summary>
''' Checks the shared data helpers getdata, getitem and exec_sql against a freshly loaded sample
''' database. The queries use SQL Server-style top and isnull, both nested and at the top level, and
''' run over the MySQL connection. Other cases cover several statements in one exec_sql call, the
''' error text it returns, and empty text from getitem for a missing row or a null value.
''' </summary>
Public Class DatabaseTests
    <Fact>
    Public Sub SqlServerTopAndIsnullRunOnMariaDB()
        ' The first assertion holds only if the inner descending top 1 picks C0002, whose
        ' description is nulled here so that isnull's fallback shows.
        Session.LoadSample("update glaccts set acctdesc=null where acctcode='C0002'")
        Dim rows = getdata(dsnCompType, dsnCompStr, "select top 1 isnull(acctdesc,'none') as name from glaccts where brancode=1 and acctcode in (select top 1 acctcode from glaccts where acctcode like 'C%' order by acctcode desc) order by acctcode")
        Assert.Equal("none", rows.Rows.Cast(Of DataRow).Single()("name"))
        Assert.Equal("Karachi Sales", getitem(dsnCompType, dsnCompStr, "select top 1 sunitdesc from glsalesunits order by sunitcode"))
    End Sub

    <Fact>
    Public Sub ExecSqlRunsSeveralStatementsAndReturnsTheError()
        Session.LoadSample()
        Assert.Equal("", exec_sql(dsnCompType, dsnCompStr, "insert into adposting values ('20260101');insert into adposting values ('20260201')"))
        Assert.Equal("20260201", getitem(dsnCompType, dsnCompStr, "select max(postdate) from adposting"))
        ' exec_sql returns an empty string on success and, on failure, the database's error text,
        ' which names the missing table.
        Assert.Contains("nosuchtable", exec_sql(dsnCompType, dsnCompStr, "delete from nosuchtable"))
    End Sub

    <Fact>
    Public Sub GetitemGivesEmptyTextForNoRowAndForNull()
        Session.LoadSample()
        Assert.Equal("", getitem(dsnCompType, dsnCompStr, "select postdate from adposting"))
        Assert.Equal("", getitem(dsnCompType, dsnCompStr, "select address from glsalesunits where sunitcode=1"))
    End Sub
End Class
