' Stand-in for the TinValidateUP library: the check of a UP dealer's TIN, 11 digits that begin
' with the state code 09.
Namespace TinValidateUP

    Public Class ValidTinUP
        Public Function ValidTin(ByVal TIN As String) As Boolean
            Return TIN IsNot Nothing AndAlso System.Text.RegularExpressions.Regex.IsMatch(TIN, "^09[0-9]{9}$")
        End Function
    End Class

End Namespace
