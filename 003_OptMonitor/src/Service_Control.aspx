<%@ Page Language="vb" AutoEventWireup="false" Codebehind="Service_Control.aspx.vb" Inherits="Opt_Monitor.ServiceControlPage"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>Service_Control</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			<asp:DataGrid id="DataGrid1" runat="server"></asp:DataGrid><BR>
			<asp:Button id="cmd_Stop" runat="server" Text="Stop"></asp:Button>
			<asp:Button id="cmd_Start" runat="server" Text="Start"></asp:Button>
		</form>
	</body>
</HTML>
