<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="AddPhone.aspx.vb" Inherits="DalmeTia.AddPhone" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Add a phone</title></head>
<body>
<form id="form1" runat="server">
<h1>Add a phone</h1>
<p><label for="tb_Brand">Brand</label> <asp:TextBox ID="tb_Brand" runat="server" /></p>
<p><label for="tb_ModelName">Model</label> <asp:TextBox ID="tb_ModelName" runat="server" /></p>
<p><label for="tb_Year">Year</label> <asp:TextBox ID="tb_Year" runat="server" /></p>
<p><label for="tb_Price">Price</label> <asp:TextBox ID="tb_Price" runat="server" /></p>
<p><label for="fup_pic">Picture</label> <asp:FileUpload ID="fup_pic" runat="server" /></p>
<p><label for="tb_URL">GSM URL</label> <asp:TextBox ID="tb_URL" runat="server" /></p>
<p><label for="tb_PostCode">Post code</label> <asp:TextBox ID="tb_PostCode" runat="server" /></p>
<p><label for="tb_Description">Description</label> <asp:TextBox ID="tb_Description" runat="server" /></p>
<asp:Button ID="btn_save" runat="server" Text="Save" />
</form>
</body>
</html>
