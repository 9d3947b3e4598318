<h2>@Resources.Messages.label_rincon_login_titulo</h2>
<p class="resultado">@TempData("Resultado")</p>
@Html.ValidationSummary()
@Using Html.BeginForm("LogOn", "Acceso", FormMethod.Post)
    @<p>@Resources.Messages.label_rincon_login_usuario @Html.TextBox("DS_LOGIN")</p>
    @<p>@Resources.Messages.label_rincon_password @Html.Password("DS_PASSWORD")</p>
    @<p><input type="submit" value="@Resources.Messages.boton_acceder" /></p>
End Using
<p><a href="@Url.Action("Registro", "Acceso")">@Resources.Messages.label_registro</a></p>
<p><a href="@Url.Action("Recordar", "Acceso")">@Resources.Messages.label_rincon_login_recuerdo</a></p>
