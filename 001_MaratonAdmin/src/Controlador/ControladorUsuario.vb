' Reads and writes USUARIO records through one dbConnection context, created in the constructor
' and shared by every method. Guardar inserts a user whose ID is 0; otherwise it copies the edited
' fields onto the record loaded by LoadByPK, then saves. The query methods return users by key,
' login, filter or active status. ValidarUsuario passes the password through
' UTIL.Utilidad.Encriptar before matching. CargarCBUsuarios fills a WPF ComboBox and puts a prompt
' item in front.
Imports System.Data.Objects

Namespace Controlador
Public Class ControladorUsuario

    ''' <summary>
    ''' Entities read through this context are tracked by it, so fields changed on a loaded user are
    ''' written by its SaveChanges.
    ''' </summary>
    Private objModel As dbConnection

    Public Sub New()
        objModel = New dbConnection
    End Sub

    Public Sub Guardar(ByVal objUsuario As USUARIO, ByVal iD_CENTRO As Integer)
        Try

            Dim ctrlCentro As New ControladorCentro

            ' An ID of 0 marks a user not yet stored.
            If (objUsuario.ID_USUARIO.ToString.Equals("0")) Then
                ' A center of 0 (the combo's prompt) leaves the new user without one.
                If iD_CENTRO <> 0 Then objUsuario.ID_CENTRO = CInt(ctrlCentro.LoadByPK(iD_CENTRO).EntityKey.EntityKeyValues(0).Value)
                objModel.AddToUSUARIO(objUsuario)
            Else
                Dim objUsuarioEnBD As New USUARIO
                ' If no user has this ID, LoadByPK returns Nothing and the With block throws,
                ' which the Catch rethrows.
                objUsuarioEnBD = LoadByPK(objUsuario.ID_USUARIO)

                With objUsuarioEnBD

                    .DS_NOMBRE = objUsuario.DS_NOMBRE
                    .DS_APELLIDO1 = objUsuario.DS_APELLIDO1
                    .DS_APELLIDO2 = objUsuario.DS_APELLIDO2
                    .DS_LOGIN = objUsuario.DS_LOGIN
                    ' A blank or whitespace password leaves the stored one unchanged, so a user
                    ' can be edited without retyping it.
                    If (Not String.IsNullOrWhiteSpace(objUsuario.DS_PASSWORD)) Then
                        .DS_PASSWORD = objUsuario.DS_PASSWORD
                    End If
                    .EN_EDAD = objUsuario.EN_EDAD
                    .DS_EMAIL = objUsuario.DS_EMAIL
                    .CH_SEXO = objUsuario.CH_SEXO
                    .DS_USUMOD = objUsuario.DS_USUMOD
                    .DT_FECBAJA = objUsuario.DT_FECBAJA

                    ' Unlike on insert, a center of 0 here clears the user's center, and
                    ' ValidarUsuario then rejects that user.
                    If iD_CENTRO <> 0 Then
                        .ID_CENTRO = CInt(ctrlCentro.LoadByPK(iD_CENTRO).EntityKey.EntityKeyValues(0).Value)
                    Else
                        .ID_CENTRO = Nothing
                    End If

                End With
            End If
            ' One SaveChanges call persists either the added user or the edits to the tracked one.
            objModel.SaveChanges()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Function LoadByPK(ByVal iD_USUARIO As Integer) As USUARIO

        Try

            Return (From p In objModel.USUARIO _
                       Where p.ID_USUARIO = iD_USUARIO _
                       Select p).FirstOrDefault

        Catch ex As Exception
            Throw ex
        End Try
    End Function


    Public Function LoadByFilter(ByVal iD_CENTRO As Integer, ByVal dS_NOMBRE As String, ByVal dS_APELLIDO1 As String, ByVal dS_APELLIDO2 As String) As List(Of USUARIO)
        Try

            ' Each text filter is a substring match, and an empty string switches it off. A center
            ' of 0 drops the center condition. For example, "Ana" with empty surnames and center 0
            ' returns every user whose name contains "Ana". Results are ordered by DT_FECBAJA,
            ' then by DT_FECALTA descending.
            Return (From p In objModel.USUARIO _
                    Where (p.DS_NOMBRE.Contains(dS_NOMBRE) Or dS_NOMBRE = String.Empty) _
                    And (p.DS_APELLIDO1.Contains(dS_APELLIDO1) Or dS_APELLIDO1 = String.Empty) _
                    And (p.DS_APELLIDO2.Contains(dS_APELLIDO2) Or dS_APELLIDO2 = String.Empty) _
                    And (p.CENTRO.ID_CENTRO = iD_CENTRO Or iD_CENTRO = 0) _
                   Select p Order By p.DT_FECBAJA, p.DT_FECALTA Descending).ToList

        Catch ex As Exception
            Throw ex
        End Try
    End Function


    Public Function ValidarUsuario(ByVal strLogin As String, ByVal strPass As String) As USUARIO
        Dim objUsuario As USUARIO
        ' Stored passwords are compared in encrypted form, so the plain input is encrypted first.
        strPass = UTIL.Utilidad.Encriptar(strPass)
        ' A match also needs a center and either no leave date or one later than now; otherwise
        ' Nothing is returned.
        objUsuario = (From p In objModel.USUARIO Where p.DS_LOGIN = strLogin And p.DS_PASSWORD = strPass And p.ID_CENTRO IsNot Nothing And (p.DT_FECBAJA Is Nothing Or p.DT_FECBAJA > Date.Now) Select p).FirstOrDefault
        Return objUsuario
    End Function


    ''' <summary>
    ''' True means no user has this login yet, so it is free to use.
    ''' </summary>
    Public Function ValidarLogin(ByVal strLogin As String) As Boolean

        Dim objUsuario As USUARIO
        objUsuario = (From p In objModel.USUARIO Where p.DS_LOGIN = strLogin Select p).FirstOrDefault
        If (objUsuario Is Nothing) Then
            Return True
        Else
            Return False
        End If

    End Function

    '************************************************************************************************
    ' Name        :CargarCBUsuarios
    ' Description : Carga el ComboBox con los usuarios 
    '************************************************************************************************
    Public Sub CargarCBUsuarios(ByVal comboUsuarios As System.Windows.Controls.ComboBox, ByVal boActivos As Boolean)

        Try

            Dim listUsuarios As List(Of USUARIO)

            If (boActivos) Then
                listUsuarios = LoadActivos()
            Else
                ' Without the active filter, users with past leave dates are included as well.
                listUsuarios = (From p In objModel.USUARIO).ToList()
            End If

            Dim objSeleccione As New USUARIO
            objSeleccione.ID_USUARIO = 0
            objSeleccione.DS_LOGIN = UTIL.Mensaje.MensajeResource("msg_seleccione_usuario")

            ' The prompt sits at index 0 with ID_USUARIO 0, so callers can tell when no real user
            ' is picked.
            listUsuarios.Insert(0, objSeleccione)

            'Cargar el CB USUARIOS
            comboUsuarios.DisplayMemberPath = "DS_LOGIN"
            ' SelectedValue then yields the user's ID rather than the entity.
            comboUsuarios.SelectedValuePath = "ID_USUARIO"
            comboUsuarios.ItemsSource = listUsuarios
            comboUsuarios.SelectedIndex = 0


        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    '************************************************************************************************
    ' Name        :LoadActivos
    ' Description : Devuelve los usuarios activos 
    '************************************************************************************************
    Public Function LoadActivos() As List(Of USUARIO)
        Try

            ' Active uses the same leave-date rule as ValidarUsuario, but has no center
            ' requirement.
            Return (From p In objModel.USUARIO _
                    Where (p.DT_FECBAJA Is Nothing Or p.DT_FECBAJA > Date.Now) _
                    Select p Order By p.DS_NOMBRE, p.DS_APELLIDO1, p.DS_APELLIDO2).ToList

        Catch ex As Exception
            Throw ex
        End Try
    End Function


    '************************************************************************************************
    ' Name        :LoadByLogin
    ' Description : Devuelve el usuario con el login indicado 
    '************************************************************************************************
    Public Function LoadByLogin(ByVal dS_LOGIN As String) As USUARIO
        Try

            ' Returns the first exact login match or Nothing, without the center or leave-date
            ' checks of ValidarUsuario.
            Return (From p In objModel.USUARIO _
                    Where p.DS_LOGIN = dS_LOGIN _
                    Select p).FirstOrDefault

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
End Namespace
