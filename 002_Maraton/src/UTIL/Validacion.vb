Imports System.Text.RegularExpressions

Namespace UTIL
Public Class Validacion

    Public Shared Function Correo(ByVal strDireccion As String) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(strDireccion, "^([\w-]+\.)*?[\w-]+@[\w-]+\.([\w-]+\.)*?[\w]+$") Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Function Edad(ByVal intEdad As Integer) As Boolean
        ' Ages of 5 or more pass; 4 fails.
        If intEdad >= 5 Then
            Return True
        Else
            Return False
        End If
    End Function


End Class
End Namespace
