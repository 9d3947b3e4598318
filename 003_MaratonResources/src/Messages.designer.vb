
'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Web.Application.StronglyTypedResourceProxyBuilder", "10.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
Friend Class Messages
    
    Private Shared resourceMan As Global.System.Resources.ResourceManager
    
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
    Friend Sub New()
        MyBase.New
    End Sub
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources.Messages", Global.System.Reflection.Assembly.Load("App_GlobalResources"))
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property
    
    Friend Shared ReadOnly Property boton_acceder() As String
        Get
            Return ResourceManager.GetString("boton_acceder", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property boton_cancelar() As String
        Get
            Return ResourceManager.GetString("boton_cancelar", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property boton_crear_comentario() As String
        Get
            Return ResourceManager.GetString("boton_crear_comentario", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property boton_guardar() As String
        Get
            Return ResourceManager.GetString("boton_guardar", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property boton_modificar() As String
        Get
            Return ResourceManager.GetString("boton_modificar", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property boton_recordar() As String
        Get
            Return ResourceManager.GetString("boton_recordar", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property boton_registrarse() As String
        Get
            Return ResourceManager.GetString("boton_registrarse", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_app() As String
        Get
            Return ResourceManager.GetString("label_app", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_app_may() As String
        Get
            Return ResourceManager.GetString("label_app_may", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_centro_vigente() As String
        Get
            Return ResourceManager.GetString("label_centro_vigente", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_competicion_descripcion() As String
        Get
            Return ResourceManager.GetString("label_competicion_descripcion", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_competicion_recorrido() As String
        Get
            Return ResourceManager.GetString("label_competicion_recorrido", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_contacto_centro() As String
        Get
            Return ResourceManager.GetString("label_contacto_centro", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_contacto_direccion() As String
        Get
            Return ResourceManager.GetString("label_contacto_direccion", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_correo() As String
        Get
            Return ResourceManager.GetString("label_correo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_descripcion() As String
        Get
            Return ResourceManager.GetString("label_descripcion", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_error() As String
        Get
            Return ResourceManager.GetString("label_error", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_fecha() As String
        Get
            Return ResourceManager.GetString("label_fecha", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_fecha_fin() As String
        Get
            Return ResourceManager.GetString("label_fecha_fin", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_instalacion_centro() As String
        Get
            Return ResourceManager.GetString("label_instalacion_centro", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_instalacion_descripcion() As String
        Get
            Return ResourceManager.GetString("label_instalacion_descripcion", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_login_titulo() As String
        Get
            Return ResourceManager.GetString("label_login_titulo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_competiciones() As String
        Get
            Return ResourceManager.GetString("label_menu_competiciones", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_contacto() As String
        Get
            Return ResourceManager.GetString("label_menu_contacto", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_instalaciones() As String
        Get
            Return ResourceManager.GetString("label_menu_instalaciones", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_localizacion() As String
        Get
            Return ResourceManager.GetString("label_menu_localizacion", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_ofertas() As String
        Get
            Return ResourceManager.GetString("label_menu_ofertas", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_patrocinadores() As String
        Get
            Return ResourceManager.GetString("label_menu_patrocinadores", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_premios() As String
        Get
            Return ResourceManager.GetString("label_menu_premios", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_rincon() As String
        Get
            Return ResourceManager.GetString("label_menu_rincon", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_rincon_comentarios() As String
        Get
            Return ResourceManager.GetString("label_menu_rincon_comentarios", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_rincon_datos() As String
        Get
            Return ResourceManager.GetString("label_menu_rincon_datos", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_rincon_estadisticas() As String
        Get
            Return ResourceManager.GetString("label_menu_rincon_estadisticas", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_menu_rincon_inscripciones() As String
        Get
            Return ResourceManager.GetString("label_menu_rincon_inscripciones", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_nombre() As String
        Get
            Return ResourceManager.GetString("label_nombre", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_pass_mail_envio() As String
        Get
            Return ResourceManager.GetString("label_pass_mail_envio", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_pass_mail_reset() As String
        Get
            Return ResourceManager.GetString("label_pass_mail_reset", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_pass_titulo() As String
        Get
            Return ResourceManager.GetString("label_pass_titulo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_pass_titulo_reset() As String
        Get
            Return ResourceManager.GetString("label_pass_titulo_reset", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_pdf_colabora() As String
        Get
            Return ResourceManager.GetString("label_pdf_colabora", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_permiso() As String
        Get
            Return ResourceManager.GetString("label_permiso", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_premio_descripcion() As String
        Get
            Return ResourceManager.GetString("label_premio_descripcion", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_premio_patrocinador() As String
        Get
            Return ResourceManager.GetString("label_premio_patrocinador", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_registro() As String
        Get
            Return ResourceManager.GetString("label_registro", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_apellido_primer() As String
        Get
            Return ResourceManager.GetString("label_rincon_apellido_primer", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_apellido_segundo() As String
        Get
            Return ResourceManager.GetString("label_rincon_apellido_segundo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_comentarios_autor() As String
        Get
            Return ResourceManager.GetString("label_rincon_comentarios_autor", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_comentarios_comentario() As String
        Get
            Return ResourceManager.GetString("label_rincon_comentarios_comentario", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_edad() As String
        Get
            Return ResourceManager.GetString("label_rincon_edad", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_estadisticas_medio() As String
        Get
            Return ResourceManager.GetString("label_rincon_estadisticas_medio", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_estadisticas_mejor() As String
        Get
            Return ResourceManager.GetString("label_rincon_estadisticas_mejor", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_estadisticas_numero() As String
        Get
            Return ResourceManager.GetString("label_rincon_estadisticas_numero", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_estadisticas_peor() As String
        Get
            Return ResourceManager.GetString("label_rincon_estadisticas_peor", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_hombre() As String
        Get
            Return ResourceManager.GetString("label_rincon_hombre", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_inscripciones_dorsal() As String
        Get
            Return ResourceManager.GetString("label_rincon_inscripciones_dorsal", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_inscripciones_inscribirse() As String
        Get
            Return ResourceManager.GetString("label_rincon_inscripciones_inscribirse", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_inscripciones_titulo() As String
        Get
            Return ResourceManager.GetString("label_rincon_inscripciones_titulo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_login() As String
        Get
            Return ResourceManager.GetString("label_rincon_login", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_login_recuerdo() As String
        Get
            Return ResourceManager.GetString("label_rincon_login_recuerdo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_login_titulo() As String
        Get
            Return ResourceManager.GetString("label_rincon_login_titulo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_login_usuario() As String
        Get
            Return ResourceManager.GetString("label_rincon_login_usuario", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_mujer() As String
        Get
            Return ResourceManager.GetString("label_rincon_mujer", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_password() As String
        Get
            Return ResourceManager.GetString("label_rincon_password", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_password_repetir() As String
        Get
            Return ResourceManager.GetString("label_rincon_password_repetir", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_rincon_sexo() As String
        Get
            Return ResourceManager.GetString("label_rincon_sexo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_sesion_cerrar() As String
        Get
            Return ResourceManager.GetString("label_sesion_cerrar", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_sesion_iniciar() As String
        Get
            Return ResourceManager.GetString("label_sesion_iniciar", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_telefono() As String
        Get
            Return ResourceManager.GetString("label_telefono", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property label_ubicacion() As String
        Get
            Return ResourceManager.GetString("label_ubicacion", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property log_usuario_intento_reseteo() As String
        Get
            Return ResourceManager.GetString("log_usuario_intento_reseteo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property log_usuario_reseteo() As String
        Get
            Return ResourceManager.GetString("log_usuario_reseteo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_error() As String
        Get
            Return ResourceManager.GetString("msg_error", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_error_login() As String
        Get
            Return ResourceManager.GetString("msg_error_login", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_error_registro() As String
        Get
            Return ResourceManager.GetString("msg_error_registro", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_formato_correo() As String
        Get
            Return ResourceManager.GetString("msg_formato_correo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_formato_edad() As String
        Get
            Return ResourceManager.GetString("msg_formato_edad", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_formato_telefono() As String
        Get
            Return ResourceManager.GetString("msg_formato_telefono", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_fuera_plazo() As String
        Get
            Return ResourceManager.GetString("msg_fuera_plazo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_imagen_tamanyo() As String
        Get
            Return ResourceManager.GetString("msg_imagen_tamanyo", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_login_no_existe() As String
        Get
            Return ResourceManager.GetString("msg_login_no_existe", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_permiso() As String
        Get
            Return ResourceManager.GetString("msg_permiso", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_recorrido_adjunto() As String
        Get
            Return ResourceManager.GetString("msg_recorrido_adjunto", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_recorrido_recorridos() As String
        Get
            Return ResourceManager.GetString("msg_recorrido_recorridos", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_recorrido_title() As String
        Get
            Return ResourceManager.GetString("msg_recorrido_title", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_registro_ok() As String
        Get
            Return ResourceManager.GetString("msg_registro_ok", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_rincon_login_error() As String
        Get
            Return ResourceManager.GetString("msg_rincon_login_error", resourceCulture)
        End Get
    End Property
    
    Friend Shared ReadOnly Property msg_validacion_pass() As String
        Get
            Return ResourceManager.GetString("msg_validacion_pass", resourceCulture)
        End Get
    End Property
End Class
