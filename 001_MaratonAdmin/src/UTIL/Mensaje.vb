' Gathers the program's logging and message-box helpers around one source of texts: every message
' is looked up by key in the first merged resource dictionary of the running WPF application. Log
' writes through log4net, configured by the assembly attribute below. Its LogError also shows the
' generic error dialog, so calling it from a UI handler both records and reports a failure. Each
' helper takes an optional old/new pair and runs a plain string Replace on the looked-up text only
' when the old value is non-empty.
Imports System.Windows
Imports log4net

<Assembly: log4net.Config.XmlConfigurator(ConfigFile:="log4net.config", Watch:=True)>

Namespace UTIL
Public Class Log

        Public Shared Sub LogError(ex As Exception)
            ' DeclaringType here is always Log, so every entry from these helpers is written under
            ' that one logger name rather than the caller's.
            Dim log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
            log.[Error](ex.Message, ex)
            ' The dialog shows the text under "msg_error", not the exception message, which goes
            ' only to the log.
            UTIL.Mensaje.MensajeError("msg_error", "", "")
        End Sub
        Public Shared Sub LogWarn(key As String, Optional replaceOldStr As String = "", Optional replaceNewStr As String = "")
            Dim log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
            ' With old "%1" and new "7", every "%1" in the looked-up text becomes "7"; an empty
            ' old value leaves the text untouched.
            If (replaceOldStr.Equals(String.Empty)) Then
                log.Warn(Mensaje.MensajeResource(key))
            Else
                log.Warn(Mensaje.MensajeResource(key).Replace(replaceOldStr, replaceNewStr))
            End If

        End Sub

        Public Shared Sub LogInfo(key As String, Optional replaceOldStr As String = "", Optional replaceNewStr As String = "")
            Dim log As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
            If (replaceOldStr.Equals(String.Empty)) Then
                log.Info(Mensaje.MensajeResource(key))
            Else
                log.Info(Mensaje.MensajeResource(key).Replace(replaceOldStr, replaceNewStr))
            End If

        End Sub
End Class

Public Class Mensaje

        Public Shared Sub MensajeInfo(key As String, Optional replaceOldStr As String = "", Optional replaceNewStr As String = "")
            If (replaceOldStr.Equals(String.Empty)) Then
                ' Asterisk, Exclamation and Hand are the information, warning and error icons;
                ' each dialog uses the "msg_sistema" text as its caption.
                MessageBox.Show(MensajeResource(key), MensajeResource("msg_sistema"), MessageBoxButton.OK, MessageBoxImage.Asterisk, MessageBoxResult.OK)
            Else
                MessageBox.Show(MensajeResource(key).Replace(replaceOldStr, replaceNewStr), MensajeResource("msg_sistema"), MessageBoxButton.OK, MessageBoxImage.Asterisk, MessageBoxResult.OK)
            End If
        End Sub

        Public Shared Sub MensajeWarn(key As String, Optional replaceOldStr As String = "", Optional replaceNewStr As String = "")
            If (replaceOldStr.Equals(String.Empty)) Then
                MessageBox.Show(MensajeResource(key), MensajeResource("msg_sistema"), MessageBoxButton.OK, MessageBoxImage.Exclamation, MessageBoxResult.OK)
            Else
                MessageBox.Show(MensajeResource(key).Replace(replaceOldStr, replaceNewStr), MensajeResource("msg_sistema"), MessageBoxButton.OK, MessageBoxImage.Exclamation, MessageBoxResult.OK)
            End If
        End Sub

        Public Shared Sub MensajeError(key As String, Optional replaceOldStr As String = "", Optional replaceNewStr As String = "")
            If (replaceOldStr.Equals(String.Empty)) Then
                MessageBox.Show(MensajeResource(key), MensajeResource("msg_sistema"), MessageBoxButton.OK, MessageBoxImage.Hand, MessageBoxResult.OK)
            Else
                MessageBox.Show(MensajeResource(key).Replace(replaceOldStr, replaceNewStr), MensajeResource("msg_sistema"), MessageBoxButton.OK, MessageBoxImage.Hand, MessageBoxResult.OK)
            End If
        End Sub

        Public Shared Function MensajeConfirmacion(key As String, Optional replaceOldStr As String = "", Optional replaceNewStr As String = "") As Boolean
            If (replaceOldStr.Equals(String.Empty)) Then
                ' Yes is the default answer, and the result is True only when the user picks Yes.
                Return MessageBox.Show(MensajeResource(key), MensajeResource("msg_sistema"), MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.Yes) = MessageBoxResult.Yes
            Else
                Return MessageBox.Show(MensajeResource(key).Replace(replaceOldStr, replaceNewStr), MensajeResource("msg_sistema"), MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.Yes) = MessageBoxResult.Yes
            End If
        End Function

        Public Shared Function MensajeResource(key As String) As String
            Try
                ' A key absent from the dictionary yields Nothing rather than an error; with no
                ' merged dictionary, indexing position 0 throws.
                Return CStr(Application.Current.Resources.MergedDictionaries(0)(key))
            Catch ex As Exception
                Throw ex
            End Try
        End Function

End Class
End Namespace
