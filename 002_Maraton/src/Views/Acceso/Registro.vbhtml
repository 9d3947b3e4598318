<h2>@Resources.Messages.label_registro</h2>
<p class="resultado">@ViewData("Resultado")</p>
@Html.ValidationSummary()
@* The seventh field (index 6) must be the repeated password: the controller reads it as coll(6). *@
@Using Html.BeginForm("Registro", "Acceso", FormMethod.Post)
    @<p>@Resources.Messages.label_nombre @Html.TextBox("DS_NOMBRE")</p>
    @<p>@Resources.Messages.label_rincon_apellido_primer @Html.TextBox("DS_APELLIDO1")</p>
    @<p>@Resources.Messages.label_rincon_apellido_segundo @Html.TextBox("DS_APELLIDO2")</p>
    @<p>@Resources.Messages.label_correo @Html.TextBox("DS_EMAIL")</p>
    @<p>@Resources.Messages.label_rincon_login_usuario @Html.TextBox("DS_LOGIN")</p>
    @<p>@Resources.Messages.label_rincon_password @Html.Password("DS_PASSWORD")</p>
    @<p>@Resources.Messages.label_rincon_password_repetir @Html.Password("DS_PASSWORD_REPETIR")</p>
    @<p>@Resources.Messages.label_rincon_edad @Html.TextBox("EN_EDAD")</p>
    @<p>@Resources.Messages.label_rincon_sexo
        @Html.RadioButton("CH_SEXO", "H", True) @Resources.Messages.label_rincon_hombre
        @Html.RadioButton("CH_SEXO", "M") @Resources.Messages.label_rincon_mujer</p>
    @<p><input type="submit" value="@Resources.Messages.boton_registrarse" /></p>
End Using
