<%@ Page Language="vb" AutoEventWireup="false" Codebehind="Start.aspx.vb" Inherits="ASP_NET_GLOBAL.Start"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>Start</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			Users online:
			<asp:Label id="Label1" runat="server"></asp:Label><BR>
			<asp:Button id="cmd_Abandon" runat="server" Text="Abandon Session"></asp:Button>
		</form>
	</body>
</HTML>
