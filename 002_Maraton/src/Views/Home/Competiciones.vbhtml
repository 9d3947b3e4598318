@ModelType IEnumerable(Of Maraton.COMPETICION)
<h2>@Resources.Messages.label_menu_competiciones</h2>
@For Each c In Model
    @<div class="competicion">
        <h3>@c.DS_TITULO</h3>
        <p>@c.DS_COMPETICION</p>
        <p>@Resources.Messages.label_fecha: @c.DT_FECHA.ToShortDateString()</p>
        @If Not String.IsNullOrEmpty(c.OB_RECORRIDO) Then
            @<p><a href="@Url.Content("~/Kml/" & c.ID_COMPETICION & ".kml")">@Resources.Messages.label_competicion_recorrido</a></p>
        End If
    </div>
Next
