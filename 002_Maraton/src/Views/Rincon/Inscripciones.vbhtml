@ModelType List(Of Maraton.COMPETICION)
<h2>@Resources.Messages.label_rincon_inscripciones_titulo</h2>
<p class="resultado">@ViewData("Resultado")</p>
@For Each c In Model
    @<div class="competicion">
        <h3>@c.DS_TITULO</h3>
        <p>@Resources.Messages.label_fecha: @c.DT_FECHA.ToShortDateString()</p>
        @If c.DS_COMPETICION = "0" Then
            @<a href="@Url.Action("Inscripcion", "Rincon", New With {.id = c.ID_COMPETICION})">@Resources.Messages.label_rincon_inscripciones_inscribirse</a>
        Else
            @<a href="@Url.Action("ViewPdf", "Rincon", New With {.id = c.ID_COMPETICION})">@Resources.Messages.label_rincon_inscripciones_dorsal</a>
        End If
    </div>
Next
