<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="ContactUs.aspx.vb" Inherits="DalmeTia.ContactUs" ValidateRequest="false" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Contact us</title></head>
<body>
<form id="form1" runat="server">
<h1>Contact us</h1>
<p><label for="tb_Email">Your e-mail</label> <asp:TextBox ID="tb_Email" runat="server" /></p>
<p><label for="tb_Subject">Subject</label> <asp:TextBox ID="tb_Subject" runat="server" /></p>
<p><label for="tb_Message">Message</label> <asp:TextBox ID="tb_Message" runat="server" TextMode="MultiLine" Rows="6" /></p>
<asp:Button ID="btn_Send" runat="server" Text="Send" />
</form>
</body>
</html>
