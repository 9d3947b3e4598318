@ModelType List(Of Maraton.COMENTARIO)
<h2>@Resources.Messages.label_menu_rincon_comentarios</h2>
<p class="resultado">@TempData("Resultado")</p>
<p><a href="@Url.Action("NuevoComentario", "Rincon")">@Resources.Messages.boton_crear_comentario</a></p>
@For Each c In Model
    @<div class="comentario">
        <p>@c.DT_FECHA.ToShortDateString() - @Resources.Messages.label_rincon_comentarios_autor: @c.USUARIO.DS_LOGIN</p>
        <p>@c.DS_COMENTARIO</p>
        @If Not String.IsNullOrEmpty(c.OB_RECORRIDO) Then
            @<p><a href="@Url.Content("~/Kml/" & c.ID_COMENTARIO & ".kml")">@Resources.Messages.label_competicion_recorrido</a></p>
        End If
    </div>
Next
