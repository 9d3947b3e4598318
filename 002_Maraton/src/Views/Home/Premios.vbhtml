@ModelType IEnumerable(Of Maraton.PREMIO)
<h2>@Resources.Messages.label_menu_premios</h2>
@For Each p In Model
    @<div class="premio">
        <h3>@p.DS_TITULO</h3>
        <p>@p.DS_PREMIO</p>
        <p>@Resources.Messages.label_fecha: @p.DT_FECHA.ToShortDateString()</p>
        @If p.OB_PREMIO IsNot Nothing Then
            @<img src="@Url.Action("GetImagePremio", "Home", New With {.id = p.ID_PREMIO})" alt="@p.DS_TITULO" />
        End If
    </div>
Next
