<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="VideosPlayComments.aspx.vb" Inherits="DalmeTia.VideosPlayComments" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Watch a video</title></head>
<body>
<form id="form1" runat="server">
<asp:FormView ID="FormView1" runat="server" DataSourceID="SqlDataSource1">
  <ItemTemplate>
    <iframe width="560" height="315" src='https://www.youtube.com/embed/<%# Eval("VideoLink") %>' allowfullscreen></iframe>
  </ItemTemplate>
</asp:FormView>
<asp:FormView ID="FormView3" runat="server" DataSourceID="SqlDataSource1">
  <ItemTemplate><h1><%# Eval("VideoTitle") %></h1><p><%# Eval("VideoDescription") %></p></ItemTemplate>
</asp:FormView>
<asp:FormView ID="FormView2" runat="server" DataSourceID="SqlDataSource1">
  <ItemTemplate><p>Added on <%# Eval("DateUploaded") %> at <%# Eval("TimeUploaded") %> by <%# Eval("UsernameID") %></p></ItemTemplate>
</asp:FormView>
<p>Views: <asp:Label ID="lblTotalViews" runat="server" Text="0" />, likes: <asp:Label ID="lblTotalCounts" runat="server" Text="0" /></p>
<asp:ImageButton ID="ImageButton1" runat="server" ImageUrl="~/images/like.png" AlternateText="Like" />
<asp:Image ID="imgLike" runat="server" ImageUrl="~/images/liked.png" AlternateText="Liked" />
<p><label for="txtAddVideoComment">Comment</label> <asp:TextBox ID="txtAddVideoComment" runat="server" TextMode="MultiLine" /></p>
<asp:Button ID="btnAddComment" runat="server" Text="Add comment" />
<asp:ListView ID="ListView1" runat="server" DataSourceID="SqlDataSource2">
  <LayoutTemplate>
    <table>
      <tr><th>Comment</th><th>Date</th><th>Time</th><th>Member</th></tr>
      <tr id="itemPlaceholder" runat="server" />
    </table>
  </LayoutTemplate>
  <ItemTemplate>
    <tr><td><%# Eval("CommentBody") %></td><td><%# Eval("DateUploaded") %></td><td><%# Eval("TimeUploaded") %></td><td><%# Eval("UserID") %></td></tr>
  </ItemTemplate>
</asp:ListView>
<asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:PhonesConn %>"
  ProviderName="<%$ ConnectionStrings:PhonesConn.ProviderName %>" />
<asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:PhonesConn %>"
  ProviderName="<%$ ConnectionStrings:PhonesConn.ProviderName %>" SelectCommand="SELECT * FROM Video_Comments WHERE VideoID = @id">
  <SelectParameters><asp:QueryStringParameter Name="id" QueryStringField="id" /></SelectParameters>
</asp:SqlDataSource>
<asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:PhonesConn %>"
  ProviderName="<%$ ConnectionStrings:PhonesConn.ProviderName %>" SelectCommand="SELECT * FROM Videos WHERE ID = @id">
  <SelectParameters><asp:QueryStringParameter Name="id" QueryStringField="id" /></SelectParameters>
</asp:SqlDataSource>
</form>
</body>
</html>
