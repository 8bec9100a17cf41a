<%@ Page Language="vb" AutoEventWireup="false" Codebehind="LoginPage.aspx.vb" Inherits="ASP_NET_GLOBAL.LoginPage"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>LoginPage</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			<asp:Label id="Label1" runat="server">User Name</asp:Label>
			<asp:TextBox id="txtUserName" runat="server"></asp:TextBox><BR>
			<asp:Label id="Label2" runat="server">Password</asp:Label>
			<asp:TextBox id="txtPassword" runat="server" TextMode="Password"></asp:TextBox><BR>
			<asp:Button id="cmd_Login" runat="server" Text="Login"></asp:Button>
		</form>
	</body>
</HTML>
