<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Maintenance.aspx.vb" Inherits="DalmeTia.Maintenance" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Maintenance</title></head>
<body>
<form id="form1" runat="server">
<h1>Maintenance</h1>
<label for="tb_Maintenance">Note</label>
<asp:TextBox ID="tb_Maintenance" runat="server" />
<asp:Button ID="btn_Submit" runat="server" Text="Submit" />
<asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource1">
  <LayoutTemplate>
    <table>
      <tr><th>Title</th><th>Date</th><th>Member</th></tr>
      <tr id="itemPlaceholder" runat="server" />
    </table>
  </LayoutTemplate>
  <ItemTemplate>
    <tr><td><%# Eval("Title") %></td><td><%# Eval("DateCreated") %></td><td><%# Eval("UserFkID") %></td></tr>
  </ItemTemplate>
</asp:ListView>
<asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:PhonesConn %>"
  ProviderName="<%$ ConnectionStrings:PhonesConn.ProviderName %>" SelectCommand="SELECT * FROM Maintenance" />
</form>
</body>
</html>
