@ModelType List(Of Maraton.PATROCINADOR)
<h2>@Resources.Messages.label_menu_patrocinadores</h2>
@For Each p In Model
    @<div class="patrocinador">
        <h3>@p.DS_TITULO</h3>
        <p>@p.DS_PATROCINADOR</p>
        @If p.OB_LOGOTIPO IsNot Nothing Then
            @<img src="@Url.Action("GetImagePatro", "Home", New With {.id = p.ID_PATROCINADOR})" alt="@p.DS_TITULO" />
        End If
    </div>
Next
