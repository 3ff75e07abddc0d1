<%@ Page AutoEventWireup="false" Inherits="UT_MyWebControl.WebForm2" %>
<%@ Register TagPrefix="uc1" TagName="MyLoginControl02" Src="MyLoginControl02.ascx" %>
<html>
<head><meta charset="utf-8" /><title>WebForm2</title></head>
<body>
	<form id="Form1" method="post" runat="server">
		<uc1:MyLoginControl02 id="Login02" runat="server" />
		<p><asp:Label id="Label1" runat="server" /></p>
		<p><asp:Label id="Label2" runat="server" /></p>
	</form>
</body>
</html>
