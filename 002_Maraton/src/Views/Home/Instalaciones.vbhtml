@ModelType List(Of Maraton.INSTALACION)
<h2>@Resources.Messages.label_menu_instalaciones</h2>
@For Each i In Model
    @<div class="instalacion">
        <h3>@i.DS_TITULO</h3>
        <p>@i.DS_INSTALACION</p>
        <p>@Resources.Messages.label_instalacion_centro: @i.CENTRO.DS_TITULO</p>
        @If i.OB_IMAGEN IsNot Nothing Then
            @<img src="@Url.Action("GetImageInst", "Home", New With {.id = i.ID_INSTALACION})" alt="@i.DS_TITULO" />
        End If
    </div>
Next
