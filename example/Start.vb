Imports GARBEMEX.DLLModule

''' <summary>
''' What the ERP menu does after login, and no more: it fills the session values and opens the
''' Sales Quotation form. A first argument, if given, is the quotation to open.
''' </summary>
Module Start
    Sub Main(ByVal args() As String)
        dsnCompType = "MYSQL"
        dsnCompStr = ConfigurationManager.AppSettings("dsnCompStr")
        sComponentPath = IO.Path.GetDirectoryName(GetType(GARBEMEX.OEUpdtSQT).Assembly.Location)
        sStartupPath = Application.StartupPath
        sMenudesc = "Sales Quotation"
        sCompName = "Garbemex Trading"
        scompnameprint = sCompName
        sUserId = "ADMIN"
        sAccess = "1111"
        sBranCode = "1"
        snoofbranches = Val(GARBEMEX.DBFunctions.getitem(dsnCompType, dsnCompStr, "select count(*) from adbranch"))
        sFormpara = "SQT"
        sYearTag = ""
        sDTDefaultFMT = "dd/MMM/yyyy"
        sDtQuery = "yyyy-MM-dd"
        If args.Length > 0 Then sLinkDoc = args(0)
        Application.Run(New GARBEMEX.OEUpdtSQT)
    End Sub
End Module
