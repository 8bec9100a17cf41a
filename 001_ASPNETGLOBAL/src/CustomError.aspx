<%@ Page Language="vb" AutoEventWireup="false" Codebehind="CustomError.aspx.vb" Inherits="ASP_NET_GLOBAL.CustomError"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>CustomError</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			An error occurred while processing your request. It has been logged.
		</form>
	</body>
</HTML>
