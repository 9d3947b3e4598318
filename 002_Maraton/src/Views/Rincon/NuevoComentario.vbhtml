<h2>@Resources.Messages.boton_crear_comentario</h2>
<p class="resultado">@ViewData("Resultado")</p>
@Html.ValidationSummary()
@Using Html.BeginForm("NuevoComentario", "Rincon", FormMethod.Post, New With {.enctype = "multipart/form-data"})
    @<p>@Resources.Messages.label_rincon_comentarios_comentario @Html.TextArea("DS_COMENTARIO")</p>
    @<p>@Resources.Messages.label_fecha @Html.TextBox("DT_FECHA", Date.Today.ToShortDateString())</p>
    @<p>@Resources.Messages.label_competicion_recorrido <input type="file" name="file" accept=".kml" /></p>
    @<p><input type="submit" value="@Resources.Messages.boton_guardar" /></p>
End Using
