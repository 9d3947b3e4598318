Imports System.Linq.Expressions
Imports System.Windows.Controls
Imports Maraton.Admin.UTIL

Namespace Controlador
''' <summary>
''' Clase que controla las operaciones para CENTRO
''' </summary>
Public Class ControladorCentro

#Region "Atributos"
    ''' <summary>
    ''' One context serves the whole controller, so entities read by LoadByPK are tracked here and
    ''' written by the same SaveChanges.
    ''' </summary>
    Private db As dbConnection
#End Region

#Region "Constructores"
    Public Sub New()
        db = New dbConnection
    End Sub
#End Region

#Region "Métodos públicos"
    ''' <summary>
    ''' Guarda el registro del objeto a BBDD
    ''' </summary>
    ''' <param name="objCentro">Objeto a persitir</param>
    ''' <returns>boolean que indica si se ha salvado o no el registro </returns>
    Public Function Guardar(ByVal objCentro As CENTRO) As Boolean
        Try
            'Creamos un objeto del tipo de la entidad sobre la que trabajamos
            'Si el id del objeto es 0, se trata de un registro nuevo, si no, se trata de una modificación

            If objCentro.ID_CENTRO.ToString().Equals("0") Then 'ÑAPA
                'Si no esta insertado todavía, hacemos un AddObject
                db.AddToCENTRO(objCentro)
            Else

                'Se trata de una modificación, pero tenemos que recuperar primero el objeto
                Dim objCentroActual As New CENTRO
                ' If no row has this id, LoadByPK returns Nothing and the date comparison below
                ' throws.
                objCentroActual = Me.LoadByPK(objCentro.ID_CENTRO)

                'En caso de baja o alta, introducimos las fechas 
                If Not (objCentroActual.DT_FECBAJA.Equals(objCentro.DT_FECBAJA)) Then
                    ' Runs on any change of the closing date, including clearing it. On False
                    ' nothing is saved, and ValidarBaja has already shown the user the reason.
                    If Not ValidarBaja(objCentro.ID_CENTRO) Then
                        Return False
                    End If
                End If

                'Si existe, pasamos todos los datos al objeto recuperado
                With objCentroActual
                    ' Only these fields are copied; ID_CENTRO and DT_FECALTA keep their stored
                    ' values.
                    .DS_TITULO = objCentro.DS_TITULO
                    .DS_CENTRO = objCentro.DS_CENTRO
                    .DS_DIRECCION = objCentro.DS_DIRECCION
                    .DS_TELEFONO = objCentro.DS_TELEFONO
                    .DS_EMAIL = objCentro.DS_EMAIL
                    .DS_USUMOD = objCentro.DS_USUMOD
                    .DT_FECBAJA = objCentro.DT_FECBAJA
                    .GO_LONGITUD = objCentro.GO_LONGITUD
                    .GO_LATITUD = objCentro.GO_LATITUD
                End With
            End If
            ' Saves every pending change in the shared context, not only this centre.
            db.SaveChanges()

            'Registro guardado, devolvemos True
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Recupera el registro con la clave principal indicada de BBDD
    ''' </summary>
    ''' <param name="iD_CENTRO">Identificador del valor</param>
    ''' <returns>objeto recuperado con la propiedad igual que la clave indicada</returns>
    Public Function LoadByPK(ByVal iD_CENTRO As Integer) As CENTRO

        Try
            Return (From p In db.CENTRO
                Where p.ID_CENTRO = iD_CENTRO
                Select p).FirstOrDefault()
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Recupera los registros que contengan la condición indicada por el usuario
    ''' </summary>
    ''' <param name="dS_TITULO">Cadena de búsqueda</param>
    ''' <returns>List con el listado de objetos encontrados</returns>
    Public Function LoadByFilter(ByVal dS_TITULO As String) As List(Of CENTRO)

        Try
            ' An empty filter matches every centre. The result is ordered by closing date
            ' ascending, then by start date descending.
            Return (From p In db.CENTRO
                 Where (p.DS_TITULO.Contains(dS_TITULO) Or dS_TITULO = String.Empty)
                 Order By p.DT_FECBAJA, p.DT_FECALTA Descending
                 Select p).ToList()

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Obtiene los centros activos están activos y se ordenan por su descripción
    ''' </summary>
    ''' <returns>List con el listado de objetos encontrados</returns>
    Public Function LoadActivos() As List(Of CENTRO)
        Try

            ' A centre is active if it has no closing date or one later than now.
            Return (From p In db.CENTRO
                Where (p.DT_FECBAJA = Nothing Or p.DT_FECBAJA > Date.Now())
                Order By p.DS_TITULO).ToList()

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Carga los elementos que podrán ser seleccionados por el usuario
    ''' </summary>
    ''' <param name="comboCentros">variable que representa el combo en el que se van a cargar los centros</param>
    ''' <param name="boActivos">todos o sólo activos</param>
    Public Sub CargarCBCentros(ByVal comboCentros As ComboBox, ByVal boActivos As Boolean)

        Try
            'Cargamos los centros activos o todos los centros
            Dim listCentros As List(Of CENTRO)
            If (boActivos) Then
                listCentros = LoadActivos()
            Else
                ' Unlike LoadActivos, this list is not ordered.
                listCentros = db.CENTRO.ToList()
            End If

            Dim objAux As New CENTRO
            ' Id 0 marks the prompt entry. It is the same value Guardar reads as a new record.
            objAux.ID_CENTRO = 0
            objAux.DS_TITULO = Mensaje.MensajeResource("msg_seleccione_centro")
            ' The prompt goes first and index 0 is selected below, so the combo starts on it.
            listCentros.Insert(0, objAux)

            ' These are property names given as strings. Renaming them on CENTRO breaks the
            ' binding without a compile error.
            comboCentros.DisplayMemberPath = "DS_TITULO"
            comboCentros.SelectedValuePath = "ID_CENTRO"
            comboCentros.ItemsSource = listCentros
            comboCentros.SelectedIndex = 0

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Métodos privados"
    ''' <summary>
    ''' Valida si se puede dar de baja el registro.
    ''' Comprueba si existe el centro en algún objeto protegido
    ''' </summary>
    ''' <returns>boolean para indicar si es posible dar de baja o no el registro</returns>
    Private Function ValidarBaja(ByVal idCentro As Integer) As Boolean

        Try
            'INSTALACION
            Dim listInstalacion = (From p In db.INSTALACION
                Where p.ID_CENTRO = idCentro And (p.DT_FECBAJA = Nothing Or p.DT_FECBAJA > Date.Now())
                Select p).ToList()

            ' Checks run in order: installations, then offers, then users. The first linked active
            ' record stops the rest, so only one reason is shown.
            If (listInstalacion.Count = 0) Then
                'OFERTA
                Dim listOferta = (From p In db.OFERTA
                   Where p.ID_CENTRO = idCentro And (p.DT_FECBAJA = Nothing Or p.DT_FECBAJA > Date.Now())
                   Select p).ToList()

                If (listOferta.Count = 0) Then
                    'USUARIO
                    Dim listUsuario = (From p In db.USUARIO
                       Where p.ID_CENTRO = idCentro And (p.DT_FECBAJA = Nothing Or p.DT_FECBAJA > Date.Now())
                       Select p).ToList()

                    If (listUsuario.Count = 0) Then
                        Return True
                    Else
                        'No se puede eliminar porque está relacionado con usuarios
                        Mensaje.MensajeInfo("msg_centro_rel_usu", "", "")
                        Return False
                    End If
                Else
                    'No se puede eliminar porque está relacionado con ofertas
                    Mensaje.MensajeInfo("msg_centro_rel_ofer", "", "")
                    Return False
                End If
            Else
                'No se puede eliminar porque está relacionado con instalaciones
                Mensaje.MensajeInfo("msg_centro_rel_ins", "", "")
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function
#End Region

End Class
End Namespace
