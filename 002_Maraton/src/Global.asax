<%@ Application Codebehind="Global.asax.vb" Inherits="Maraton.MvcApplication" Language="VB" %>
