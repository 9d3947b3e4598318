<h2>@Resources.Messages.label_pass_titulo_reset</h2>
<p class="resultado">@ViewData("Resultado")</p>
@Using Html.BeginForm("Recordar", "Acceso", FormMethod.Post)
    @<p>@Resources.Messages.label_rincon_login_usuario @Html.TextBox("DS_LOGIN")</p>
    @<p><input type="submit" value="@Resources.Messages.boton_recordar" /></p>
End Using
