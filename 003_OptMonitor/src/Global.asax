<%@ Application Codebehind="Global.asax.vb" Inherits="Opt_Monitor.Global" %>
