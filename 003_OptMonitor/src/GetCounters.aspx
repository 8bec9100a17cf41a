<%@ Page Language="vb" AutoEventWireup="false" Codebehind="GetCounters.aspx.vb" Inherits="Opt_Monitor.GetCounters"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>GetCounters</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			<asp:Label id="Label1" runat="server" Font-Bold="True">Performance Counters</asp:Label><BR>
			<span id="myspan" runat="server">Memory of this machine and of the ASP.NET worker process</span>
			<asp:DataGrid id="dg_perfmon" runat="server"></asp:DataGrid><BR>
			<asp:Button id="cmd_EventLog" runat="server" Text="Application Event Log Errors"></asp:Button>
		</form>
	</body>
</HTML>
