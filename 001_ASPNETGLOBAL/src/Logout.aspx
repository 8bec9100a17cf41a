<%@ Page Language="vb" AutoEventWireup="false" Codebehind="Logout.aspx.vb" Inherits="ASP_NET_GLOBAL.Logout"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>Logout</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			<asp:Button id="cmd_Logout" runat="server" Text="Logout"></asp:Button><BR>
			<asp:Label id="Label1" runat="server"></asp:Label>
		</form>
	</body>
</HTML>
