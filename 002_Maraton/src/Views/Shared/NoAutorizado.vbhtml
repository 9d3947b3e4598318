<h2>@Resources.Messages.label_permiso</h2>
<p>@Resources.Messages.msg_permiso</p>
<p><a href="@Url.Action("LogOn", "Acceso")">@Resources.Messages.label_sesion_iniciar</a></p>
