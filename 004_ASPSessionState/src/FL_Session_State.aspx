<%@ Page Language="vb" AutoEventWireup="false" Codebehind="FL_Session_State.aspx.vb" Inherits="ASP_Session_State.Session_State"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>FL_Session_State</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			<asp:Label id="lbl_ChangeColor" runat="server" Font-Bold="True">Plan your trip</asp:Label><BR>
			Departure Date:
			<asp:Calendar id="Cal_Departure_Date" runat="server"></asp:Calendar>
			Return Date:
			<asp:Calendar id="Cal_Return_Date" runat="server"></asp:Calendar>
			Departure City:
			<asp:DropDownList id="cbo_Departure_City" runat="server">
				<asp:ListItem>Chicago</asp:ListItem>
				<asp:ListItem>Cincinnati</asp:ListItem>
				<asp:ListItem>Portland</asp:ListItem>
				<asp:ListItem>Seattle</asp:ListItem>
			</asp:DropDownList>
			Destination City:
			<asp:DropDownList id="cbo_Destination_City" runat="server">
				<asp:ListItem>Chicago</asp:ListItem>
				<asp:ListItem>Cincinnati</asp:ListItem>
				<asp:ListItem>Portland</asp:ListItem>
				<asp:ListItem>Seattle</asp:ListItem>
			</asp:DropDownList><BR>
			<asp:Button id="cmd_Check_Flights" runat="server" Text="Check Flights"></asp:Button>
		</form>
	</body>
</HTML>
