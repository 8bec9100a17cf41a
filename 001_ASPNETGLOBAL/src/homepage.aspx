<%@ Page Language="vb" AutoEventWireup="false" Codebehind="HomePage.aspx.vb" Inherits="ASP_NET_GLOBAL.HomePage"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>HomePage</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			<asp:Panel id="Panel1" runat="server" Visible="False">
				<asp:Label id="Label1" runat="server"></asp:Label></asp:Panel>
			<asp:Panel id="Panel2" runat="server" Visible="False">
				<asp:Label id="Label2" runat="server"></asp:Label></asp:Panel>
			<asp:Panel id="Panel3" runat="server" Visible="False">
				<asp:Label id="Label3" runat="server"></asp:Label></asp:Panel>
		</form>
	</body>
</HTML>
