' Stand-in for the maker's activation DLL clsRegistration (the Registration program's key check).
' The real DLL is not available. This stand-in always refuses every key and writes no pass file.
Namespace clsRegistration
    Public Class RegistrationClass
        Public Function IsKeyValid(ByVal activationKey As String, ByVal productCode As String, ByVal driveLetter As String) As Boolean
            Return False
        End Function

        Public Function WritePassFile(ByVal productCode As String, ByVal folderPath As String, ByVal driveLetter As String) As Boolean
            Return False
        End Function
    End Class
End Namespace
