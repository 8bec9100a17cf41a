<%@ Application Codebehind="Global.aspx.vb" Inherits="ASP_NET_GLOBAL.Global" %>
