Namespace Exceptions
''' <summary>
''' Excepción que informa de que la contraseña y la confirmación no coinciden
''' </summary>
Public Class PasswordEqualsException
    Inherits Exception

    '' Informamos que si nos preguntan directamente por la descripción no disponemos de ella
    Public Overrides Function ToString() As String
        ' Callers get only this fixed key; the usual type name, message and stack trace are
        ' dropped.
        Return "msg_validacion_pass"
    End Function

End Class
End Namespace
