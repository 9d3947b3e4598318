@ModelType List(Of Maraton.OFERTA)
<h2>@Resources.Messages.label_menu_ofertas</h2>
@For Each o In Model
    @<div class="oferta">
        <h3>@o.DS_TITULO</h3>
        <p>@o.DS_OFERTA</p>
        <p>@Resources.Messages.label_centro_vigente: @o.CENTRO.DS_TITULO</p>
        @If o.DT_FECBAJA.HasValue Then
            @<p>@Resources.Messages.label_fecha_fin: @o.DT_FECBAJA.Value.ToShortDateString()</p>
        End If
    </div>
Next
