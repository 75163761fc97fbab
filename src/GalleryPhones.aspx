<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="GalleryPhones.aspx.vb" Inherits="DalmeTia.GalleryPhones" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Phone gallery</title></head>
<body>
<form id="form1" runat="server">
<h1>Phone gallery</h1>
<asp:ListView ID="ListView2" runat="server" DataSourceID="SqlDataSource2">
  <LayoutTemplate><div><asp:PlaceHolder ID="itemPlaceholder" runat="server" /></div></LayoutTemplate>
  <ItemTemplate>
    <div class="phone">
      <h2><%# Eval("Brand") %> <%# Eval("Model_Number") %></h2>
      <asp:Image ID="Picture" runat="server" ImageUrl='<%# Eval("Picture") %>' />
      <p>Year: <%# Eval("Year_Make") %>, price: <%# Eval("Price") %>, post code: <%# Eval("PostCode") %></p>
      <p><%# Eval("Description") %></p>
      <p><a href='<%# Eval("GSM_URL") %>'>GSM details</a>, added by <%# Eval("Adding_User") %></p>
    </div>
  </ItemTemplate>
  <EmptyDataTemplate>No phones yet.</EmptyDataTemplate>
</asp:ListView>
<asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:PhonesConn %>"
  ProviderName="<%$ ConnectionStrings:PhonesConn.ProviderName %>" SelectCommand="SELECT * FROM Phones" />
<asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:PhonesConn %>"
  ProviderName="<%$ ConnectionStrings:PhonesConn.ProviderName %>" />
</form>
</body>
</html>
