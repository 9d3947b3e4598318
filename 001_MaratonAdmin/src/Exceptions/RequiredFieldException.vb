Namespace Exceptions
''' <summary>
''' Excepción que informa de que un campo que es requerido no se ha rellenado
''' </summary>
Public Class RequiredFieldException
    Inherits Exception

    '' Informamos que si nos preguntan directamente por la descripción no disponemos de ella
    Public Overrides Function ToString() As String
        ' Fixed key distinct from the password one, so both validation failures stay apart.
        Return "msg_validacion"
    End Function

End Class
End Namespace
