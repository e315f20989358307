' Stand-in for the maker's licence DLL clsRegMain (the splash's licence check, frmmain.procto_calldll).
' The real DLL is not available. This stand-in always refuses: no code, path, drive, key, setting
' or date passes it, and it reads and writes nothing.
Namespace clsRegMain
    Public Class clsReg
        Public Function IsMainValid(ByVal productCode As String, ByVal appPath As String, ByVal driveLetter As String) As Boolean
            Return False
        End Function
    End Class
End Namespace
