<%@ Page AutoEventWireup="false" Inherits="UT_MyWebControl.WebForm1" %>
<%@ Register TagPrefix="uc1" TagName="MyLoginControl01" Src="MyLoginControl01.ascx" %>
<html>
<head><meta charset="utf-8" /><title>WebForm1</title></head>
<body>
	<form id="Form1" method="post" runat="server">
		<uc1:MyLoginControl01 id="Login01" runat="server" />
		<p><asp:Label id="Label1" runat="server" /></p>
		<p><asp:Label id="Label2" runat="server" /></p>
	</form>
</body>
</html>
