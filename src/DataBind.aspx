<%@ Page Language="vb" AutoEventWireup="false" Codebehind="DataBind.aspx.vb" Inherits="vbTableListSnippet.DataBind" %>
<html>
<body>
<form id="Form1" method="post" runat="server">
<asp:DropDownList id="DropDownList1" runat="server" DataSource="<%# arrData %>"></asp:DropDownList>
</form>
</body>
</html>
