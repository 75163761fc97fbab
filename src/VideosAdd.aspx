<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="VideosAdd.aspx.vb" Inherits="DalmeTia.VideosAdd" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Videos</title></head>
<body>
<form id="form1" runat="server">
<h1>Videos</h1>
<asp:Image ID="Image2" runat="server" ImageUrl="~/images/videos.png" AlternateText="Videos" />
<p><label for="txtvideid">Video code</label> <asp:TextBox ID="txtvideid" runat="server" /></p>
<p><label for="txtvideotitle">Title</label> <asp:TextBox ID="txtvideotitle" runat="server" /></p>
<p><label for="txtvideodescription">Description</label> <asp:TextBox ID="txtvideodescription" runat="server" TextMode="MultiLine" /></p>
<asp:Button ID="btnAddVideo" runat="server" Text="Add video" />
<asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource1">
  <LayoutTemplate>
    <table>
      <tr><th>Title</th><th>Description</th><th>Date</th><th>Time</th><th>Member</th></tr>
      <tr id="itemPlaceholder" runat="server" />
    </table>
  </LayoutTemplate>
  <ItemTemplate>
    <tr><td><a href='VideosPlayComments.aspx?id=<%# Eval("ID") %>'><%# Eval("VideoTitle") %></a></td>
      <td><%# Eval("VideoDescription") %></td><td><%# Eval("DateUploaded") %></td><td><%# Eval("TimeUploaded") %></td>
      <td><%# Eval("UsernameID") %></td></tr>
  </ItemTemplate>
</asp:ListView>
<asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:PhonesConn %>"
  ProviderName="<%$ ConnectionStrings:PhonesConn.ProviderName %>" SelectCommand="SELECT * FROM Videos" />
</form>
</body>
</html>
