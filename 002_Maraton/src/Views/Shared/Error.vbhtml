@ModelType System.Web.Mvc.HandleErrorInfo
<h2>@Resources.Messages.label_error</h2>
<p>@Resources.Messages.msg_error</p>
