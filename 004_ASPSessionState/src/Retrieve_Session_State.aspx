<%@ Page Language="vb" AutoEventWireup="false" Codebehind="Retrieve_Session_State.aspx.vb" Inherits="ASP_Session_State.Retrieve_Session_State"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>Retrieve_Session_State</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			From <asp:Label id="lbl_Departure_City" runat="server"></asp:Label>
			to <asp:Label id="lbl_Destination_City" runat="server"></asp:Label>,
			leaving <asp:Label id="lbl_Departure_Date" runat="server"></asp:Label>,
			returning <asp:Label id="lbl_Return_Date" runat="server"></asp:Label><BR>
			Flights from <asp:Label id="lbl_Flight_Dest" runat="server"></asp:Label>
			to <asp:Label id="lbl_Flight_Dest2" runat="server"></asp:Label>
			<asp:DataGrid id="DataGrid1" runat="server"></asp:DataGrid><BR>
			Flights from <asp:Label id="lbl_Flight_Ret" runat="server"></asp:Label>
			to <asp:Label id="lbl_Flight_Ret2" runat="server"></asp:Label>
			<asp:DataGrid id="DataGrid2" runat="server"></asp:DataGrid>
		</form>
	</body>
</HTML>
