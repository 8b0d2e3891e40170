' Stand-in for the vendor's licence server, compiled into BRIROVO as part of Utility.General.
' The server cannot be had, so every key is refused: it returns "ERR_KEY" and leaves the
' licence fields empty.
Namespace Utility

    Partial Public Class General
        Public Shared Function VerifyLicense(ByVal key As String, ByVal product As String, ByRef company As String, ByRef user As String, _
            ByRef type As String, ByRef pcs As String, ByRef expire As String) As String
            company = String.Empty : user = String.Empty : type = String.Empty : pcs = String.Empty : expire = String.Empty
            Return "ERR_KEY"
        End Function
    End Class

End Namespace
