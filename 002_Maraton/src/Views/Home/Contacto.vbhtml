@ModelType List(Of Maraton.CENTRO)
<h2>@Resources.Messages.label_menu_contacto</h2>
@For Each c In Model
    @<div class="centro">
        <h3>@c.DS_TITULO</h3>
        <p>@c.DS_CENTRO</p>
        <p>@Resources.Messages.label_contacto_direccion: @c.DS_DIRECCION</p>
        <p>@Resources.Messages.label_telefono: @c.DS_TELEFONO</p>
        <p>@Resources.Messages.label_correo: <a href="mailto:@c.DS_EMAIL">@c.DS_EMAIL</a></p>
        @If Not String.IsNullOrEmpty(c.GO_LATITUD) Then
            @<p>@Resources.Messages.label_ubicacion: @c.GO_LATITUD, @c.GO_LONGITUD</p>
        End If
    </div>
Next
