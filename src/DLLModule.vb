''' <summary>
''' The session values of the ERP. The menu program that loads this DLL fills them after login,
''' before it opens a form; the lookups leave their answer in sHelpSele and sHelpText.
''' </summary>
Public Module DLLModule
    Public sComponentPath As String = ""
    Public sStartupPath As String = ""
    Public sMenudesc As String = ""
    Public sCompName As String = ""
    Public scompnameprint As String = ""
    Public sCompaddr As String = ""
    Public sComptelno As String = ""
    Public sCompUrl As String = ""
    Public sCompemailid As String = ""
    Public sCompgstno As String = ""
    Public sCompntnno As String = ""
    Public sUserId As String = ""
    ' One flag a right, in the order add, edit, delete, print: "1111" grants all four.
    Public sAccess As String = ""
    Public sFormpara As String = ""
    Public sLinkDoc As String = ""
    Public sBranCode As String = ""
    Public snoofbranches As Integer
    Public sYearTag As String = ""
    Public sDTDefaultFMT As String = ""
    Public sDtQuery As String = ""
    Public sSalesPers As Integer
    Public sSperCode As String = ""
    Public dsnCompType As String = ""
    Public dsnCompStr As String = ""
    Public sHelpSele As Boolean
    Public sHelpText As String = ""
End Module
