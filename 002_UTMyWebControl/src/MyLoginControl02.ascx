<%@ Control AutoEventWireup="false" Inherits="UT_MyWebControl.MyLoginControl02" %>
<table id="HtmlTbl" runat="server">
	<tr><td>ユーザーID</td><td><asp:TextBox id="mUserID" runat="server" /></td></tr>
	<tr><td>パスワード</td><td><asp:TextBox id="mPassword" runat="server" TextMode="Password" /></td></tr>
	<tr><td colspan="2"><asp:Button id="Button1" runat="server" Text="ログイン" OnClick="OnLoginClick" /></td></tr>
</table>
