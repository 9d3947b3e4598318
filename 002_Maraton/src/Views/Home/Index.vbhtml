<h2>@Resources.Messages.label_app</h2>
