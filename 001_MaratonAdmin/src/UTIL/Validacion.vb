Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Text.RegularExpressions

Namespace UTIL
''' <summary>
''' Marks and clears error styles on label and input pairs, filters keystrokes, and checks text
''' formats, showing a message when a check fails.
''' </summary>
Public Class Validacion

    ''' <summary>
    ''' Looks the key up in the application-wide resources. A missing key yields Nothing, which puts
    ''' the control back on its default style.
    ''' </summary>
    Private Shared Function Estilo(ByVal key As String) As Windows.Style
        Try
            Return DirectCast(Windows.Application.Current.Resources(key), Windows.Style)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Type matching is exact, so a control derived from TextBox or another listed type keeps its
    ''' style, while the label is marked in every case.
    ''' </summary>
    Public Shared Sub MarcarCampos(ByVal ctrlEtiqueta As Label, ByVal ctrlValue As Control)
        Try
            If ctrlValue.GetType.Equals(GetType(TextBox)) Then
                ctrlValue.Style = Estilo("txtError")
            ElseIf ctrlValue.GetType.Equals(GetType(PasswordBox)) Then
                ctrlValue.Style = Estilo("passError")
            ElseIf ctrlValue.GetType.Equals(GetType(ComboBox)) Then
                ctrlValue.Style = Estilo("cbError")
            ElseIf ctrlValue.GetType.Equals(GetType(DatePicker)) Then
                ctrlValue.Style = Estilo("dpError")
            End If
            ctrlEtiqueta.Style = Estilo("lblError")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Setting Style to Nothing undoes MarcarCampos for any control type.
    ''' </summary>
    Public Shared Sub DesmarcarCampos(ByVal ctrlEtiqueta As Label, ByVal ctrlValue As Control)
        Try
            ctrlEtiqueta.Style = Nothing
            ctrlValue.Style = Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Shared Sub SoloNumeros(ByRef e As System.Windows.Input.KeyEventArgs)
        ' Backspace, Delete, Tab and the arrow keys still edit and leave the field.
        If (e.Key < Key.D0 OrElse e.Key > Key.D9) AndAlso (e.Key < Key.NumPad0 OrElse e.Key > Key.NumPad9) _
            AndAlso e.Key <> Key.Back AndAlso e.Key <> Key.Delete AndAlso e.Key <> Key.Tab AndAlso (e.Key < Key.Left OrElse e.Key > Key.Down) Then
            ' Marking the key as handled stops it from reaching the control, so letters and
            ' symbols never appear.
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    Public Shared Function Correo(strDireccion As String) As Boolean
        If Not Regex.IsMatch(strDireccion, "^([\w-]+\.)*?[\w-]+@[\w-]+\.([\w-]+\.)*?[\w]+$") Then
            Mensaje.MensajeError("msg_formato_correo", "", "")
            Return False
        End If
        Return True
    End Function

    Public Shared Function Telefono(strTelefono As String) As Boolean
        ' Requires exactly nine digits starting with 9, 6 or 8. For example, "612345678" passes,
        ' while "512345678" and "61234567" fail.
        If Not Regex.IsMatch(strTelefono, "^[968][0-9]{8}$") Then
            Mensaje.MensajeError("msg_formato_telefono", "", "")
            Return False
        End If
        Return True
    End Function

    Public Shared Function Edad(ByVal strEdad As String) As Boolean
        ' Empty or non-numeric text makes CInt throw instead of returning False. For example, "4"
        ' fails and "5" passes.
        If CInt(strEdad) < 5 Then
            Mensaje.MensajeError("msg_formato_edad", "", "")
            Return False
        End If
        Return True
    End Function

End Class
End Namespace
