<%@ Page Language="vb" AutoEventWireup="false" Codebehind="validation.aspx.vb" Inherits="WebFormDemo.validation"%>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>validation</title>
	</HEAD>
	<body>
		<form id="Form1" method="post" runat="server">
			First Name: <asp:TextBox id="txtFirstName" runat="server"></asp:TextBox>
			<asp:RequiredFieldValidator id="RequiredFieldValidatortxtFirstName" runat="server" ControlToValidate="txtFirstName" ErrorMessage="First name is required"></asp:RequiredFieldValidator><BR>
			Last Name: <asp:TextBox id="txtLastName" runat="server"></asp:TextBox>
			<asp:RequiredFieldValidator id="RequiredFieldValidatortxtLastName" runat="server" ControlToValidate="txtLastName" ErrorMessage="Last name is required"></asp:RequiredFieldValidator><BR>
			Address: <asp:TextBox id="txtAddress" runat="server"></asp:TextBox>
			<asp:RequiredFieldValidator id="RequiredFieldValidatortxtAddress" runat="server" ControlToValidate="txtAddress" ErrorMessage="Address is required"></asp:RequiredFieldValidator><BR>
			City: <asp:TextBox id="txtCity" runat="server"></asp:TextBox>
			<asp:RequiredFieldValidator id="RequiredFieldValidatortxtCity" runat="server" ControlToValidate="txtCity" ErrorMessage="City is required"></asp:RequiredFieldValidator><BR>
			State: <asp:DropDownList id="ddlState" runat="server">
				<asp:ListItem Value="CA">California</asp:ListItem>
				<asp:ListItem Value="IL">Illinois</asp:ListItem>
				<asp:ListItem Value="OH">Ohio</asp:ListItem>
				<asp:ListItem Value="OR">Oregon</asp:ListItem>
			</asp:DropDownList><BR>
			Zip: <asp:TextBox id="txtZip" runat="server"></asp:TextBox>
			<asp:RequiredFieldValidator id="RequiredFieldValidatortxtZip" runat="server" ControlToValidate="txtZip" ErrorMessage="Zip code is required"></asp:RequiredFieldValidator><BR>
			<INPUT id="cmdSubmit" type="submit" value="Submit" runat="server">
		</form>
	</body>
</HTML>
