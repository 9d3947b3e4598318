Imports log4net
Imports System.Reflection

Namespace UTIL
''' <summary>
''' Componente que gestiona todos los logs de error del proyecto
''' </summary>
''' <remarks>
''' </remarks>
Public Class Log

    ''' <summary>
    ''' Writes the message and the exception at error level, then throws the same exception again,
    ''' so a call to LogError never returns normally.
    ''' </summary>
    Public Shared Sub LogError(ByVal exception As Exception)
        ' The logger is named after the declaring type of this method, which is Log itself, so all
        ' entries share one logger whatever the caller.
        Dim _LOG As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
        _LOG.Error(exception.Message, exception)
        Throw exception
    End Sub

    Public Shared Sub LogWarn(ByVal text As String)
        Try
            Dim _LOG As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
            _LOG.Warn(text)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Shared Sub LogInfo(ByVal text As String)
        Try
            Dim _LOG As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
            _LOG.Info(text)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
End Namespace
