@ModelType Maraton.VW_ESTADISTICAS
<h2>@Resources.Messages.label_menu_rincon_estadisticas</h2>
@If Model Is Nothing Then
    @<p>@Resources.Messages.label_rincon_estadisticas_numero: 0</p>
Else
    @<p>@Resources.Messages.label_rincon_estadisticas_numero: @Model.CARRERAS</p>
    @<p>@Resources.Messages.label_rincon_estadisticas_mejor: @Model.MEJOR_PUESTO</p>
    @<p>@Resources.Messages.label_rincon_estadisticas_medio: @Model.MEDIO_PUESTO</p>
    @<p>@Resources.Messages.label_rincon_estadisticas_peor: @Model.PEOR_PUESTO</p>
End If
