''' <summary>The lookups that the forms open on a code field, a > button or F2.</summary>
Public Module HelpModule
    ''' <summary>
    ''' Lists the rows of helpcode in a modal lookup whose search box starts with filtertext, and
    ''' returns the returnfield of the row chosen, or "" when the lookup is left without a choice.
    ''' </summary>
    Public Function HelpShow(ByVal helpcode As String, ByVal formname As String, ByVal filtertext As String, ByVal returnfield As String, ByVal cond As String) As String
        Dim query As String
        Select Case helpcode
            Case "vochno"
                query = "select brancode,vochtype,vochno,vochdate,prtyname from glmast" & sYearTag & " order by brancode,vochtype,vochno"
            Case "custcode"
                query = "select acctcode,acctdesc,telno from glaccts" & sYearTag & " order by acctcode"
            Case "itemcode"
                query = "select itemcode,itemdesc,packsize,saleprice from icitems" & sYearTag & " where ifnull(iscancel,0)<=0 and ifnull(inactive,0)<=0 order by itemcode"
            Case "brancode"
                query = "select brancode,brandesc from adbranch order by brancode"
            Case Else
                Return ""
        End Select
        Using lookup As New HelpForm
            lookup.Text = "Lookup: " & helpcode
            lookup.ReturnField = returnfield
            lookup.ShowRows(getdata(dsnCompType, dsnCompStr, query), filtertext)
            lookup.ShowDialog()
            Return lookup.Selected
        End Using
    End Function
End Module
