<%@ Application Codebehind="Global.asax.vb" Inherits="ASP_NET_GLOBAL.Global" %>
