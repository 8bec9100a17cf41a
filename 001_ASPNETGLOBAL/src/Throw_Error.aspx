<%@ Page Language="vb" AutoEventWireup="false" Codebehind="Throw_Error.aspx.vb" Inherits="ASP_NET_GLOBAL.Throw_Error"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>Throw_Error</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			<asp:Button id="cmd_Raise_Error" runat="server" Text="Raise Error"></asp:Button>
		</form>
	</body>
</HTML>
