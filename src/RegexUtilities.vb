Imports System.Text.RegularExpressions

''' <summary>
''' Checks that an e-mail address has the form name@domain.tld before a message is sent to it.
''' </summary>
Public Class RegexUtilities

    Public Function IsValidEmail(ByVal strIn As String) As Boolean
        If String.IsNullOrEmpty(strIn) Then Return False
        Return Regex.IsMatch(strIn, "^[^@\s]+@[^@\s]+\.[^@\s.]+$")
    End Function

End Class
