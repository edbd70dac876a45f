<%@ Page Language="vb" AutoEventWireup="false" Codebehind="WebForm1.aspx.vb" Inherits="vbTableListSnippet.WebForm1" %>
<html>
<body>
<form id="Form1" method="post" runat="server">
<asp:TextBox id="txtSource" runat="server"></asp:TextBox>
<asp:Button id="butAdd" runat="server" Text="Add"></asp:Button>
<asp:ListBox id="ListBox1" runat="server"></asp:ListBox>
<asp:DropDownList id="DropDownList1" runat="server"></asp:DropDownList>
<asp:Label id="Label1" runat="server"></asp:Label>
<asp:Table id="Table1" runat="server"></asp:Table>
</form>
</body>
</html>
