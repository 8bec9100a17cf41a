<%@ Application Codebehind="Global.asax.vb" Inherits="ASP_Session_State.Global" %>
