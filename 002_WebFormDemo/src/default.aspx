<%@ Page Language="vb" AutoEventWireup="false" Codebehind="default.aspx.vb" Inherits="WebFormDemo._default"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>default</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			First Name: <INPUT id="firstname" type="text" runat="server"><BR>
			Last Name: <INPUT id="lastname" type="text" runat="server"><BR>
			<INPUT id="male" type="radio" name="gender" runat="server">Male
			<INPUT id="female" type="radio" name="gender" runat="server">Female<BR>
			Hobbies:
			<INPUT id="Construction" type="checkbox" runat="server">Construction
			<INPUT id="Bowling" type="checkbox" runat="server">Bowling
			<INPUT id="Quilting" type="checkbox" runat="server">Quilting
			<INPUT id="Reading" type="checkbox" runat="server">Reading
		</form>
	</body>
</HTML>
