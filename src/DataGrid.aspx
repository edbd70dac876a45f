<%@ Page Language="vb" AutoEventWireup="false" Codebehind="DataGrid.aspx.vb" Inherits="vbTableListSnippet.DataGrid" %>
<html>
<body>
<form id="Form1" method="post" runat="server">
<asp:DataGrid id="DataGrid2" runat="server" DataSource="<%# arrData %>"></asp:DataGrid>
</form>
</body>
</html>
