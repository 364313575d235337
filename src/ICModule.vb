''' <summary>
''' The sales and stock data that the order-entry forms share: sales units, sales persons, voucher
''' numbers and cost rates.
''' </summary>
Public Module ICModule
    ''' <summary>The non-cancelled sales units in code order; the first is a new voucher's default.</summary>
    Public Function GetSalesUnits() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select sunitcode,sunitdesc from glsalesunits where ifnull(iscancel,0)<=0 order by sunitcode")
    End Function

    ''' <summary>The login branch's accounts flagged as sales persons, not cancelled, by name.</summary>
    Public Function GetSalePersons() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select acctcode,acctdesc from glaccts" & sYearTag & " where brancode=@p0 and issalesper=1 and ifnull(iscancel,0)<=0 order by acctdesc", Val(sBranCode))
    End Function

    ''' <summary>
    ''' The next free voucher number of the branch and type: yy, the prefix, then a 5-digit serial
    ''' one above the highest used with that yy and prefix, e.g. 26KH00001.
    ''' </summary>
    Public Function ChckOEVno(ByVal brancode As Integer, ByVal vochtype As String, ByVal yy As String, ByVal prefix As String) As String
        Dim lead As String = yy & prefix
        Dim last As String = getitem(dsnCompType, dsnCompStr, "select max(vochno) from glmast" & sYearTag & " where brancode=@p0 and vochtype=@p1 and vochno like @p2 and length(vochno)=@p3", brancode, vochtype, lead & "%", lead.Length + 5)
        Return lead & Format(Val(Mid(last, lead.Length + 1)) + 1, "00000")
    End Function

    ''' <summary>
    ''' The item's average cost in the branch: received amount over received quantity of its
    ''' non-cancelled stock lines, this voucher's own lines left out; 0 when there are none.
    ''' </summary>
    Public Function GetCostRate(ByVal brancode As Integer, ByVal itemcode As Double, ByVal vochtype As String, ByVal vochno As String) As Double
        Return Val(getitem(dsnCompType, dsnCompStr, "select sum(dramount)/sum(drqty) from ictran" & sYearTag & " where brancode=@p0 and itemcode=@p1 and stcktran=1 and ifnull(iscancel,0)<=0 and not (vochtype=@p2 and vochno=@p3)", brancode, itemcode, vochtype, vochno))
    End Function
End Module
