<!DOCTYPE html>
<html>
<head>
    <meta charset="utf-8" />
    <title>@Resources.Messages.label_app</title>
</head>
<body>
    <h1>@Resources.Messages.label_app_may</h1>
    <ul>
        <li><a href="@Url.Action("Index", "Home")">@Resources.Messages.label_app</a></li>
        <li><a href="@Url.Action("Ofertas", "Home")">@Resources.Messages.label_menu_ofertas</a></li>
        <li><a href="@Url.Action("Competiciones", "Home")">@Resources.Messages.label_menu_competiciones</a></li>
        <li><a href="@Url.Action("Instalaciones", "Home")">@Resources.Messages.label_menu_instalaciones</a></li>
        <li><a href="@Url.Action("Premios", "Home")">@Resources.Messages.label_menu_premios</a></li>
        <li><a href="@Url.Action("Patrocinadores", "Home")">@Resources.Messages.label_menu_patrocinadores</a></li>
        <li><a href="@Url.Action("Contacto", "Home")">@Resources.Messages.label_menu_contacto</a></li>
        <li>@Resources.Messages.label_menu_rincon
            <ul>
                <li><a href="@Url.Action("Estadisticas", "Rincon")">@Resources.Messages.label_menu_rincon_estadisticas</a></li>
                <li><a href="@Url.Action("Inscripciones", "Rincon")">@Resources.Messages.label_menu_rincon_inscripciones</a></li>
                <li><a href="@Url.Action("Comentarios", "Rincon")">@Resources.Messages.label_menu_rincon_comentarios</a></li>
                <li><a href="@Url.Action("Datos", "Rincon")">@Resources.Messages.label_menu_rincon_datos</a></li>
            </ul>
        </li>
        @If Session.Count > 0 Then
            @<li><a href="@Url.Action("LogOff", "Acceso")">@Resources.Messages.label_sesion_cerrar</a></li>
        Else
            @<li><a href="@Url.Action("LogOn", "Acceso")">@Resources.Messages.label_sesion_iniciar</a></li>
        End If
    </ul>
    @RenderBody()
</body>
</html>
