<%@ Page AutoEventWireup="false" CodeBehind="upadmin.aspx.vb" Inherits="admin_upadmin" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>修改管理员密码</title>
</head>
<body>
    <form id="form1" runat="server">
        <h1>修改管理员密码</h1>
        <table>
            <tr><td>用户名</td><td><asp:TextBox ID="TextBox1" runat="server" /></td></tr>
            <tr><td>新密码</td><td><asp:TextBox ID="TextBox2" runat="server" TextMode="Password" /></td></tr>
            <tr><td>确认新密码</td><td><asp:TextBox ID="TextBox3" runat="server" TextMode="Password" /></td></tr>
        </table>
        <asp:Button ID="Button2" runat="server" Text="修改" />
        <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
            ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" />
        <a href="adminmain.aspx">返回</a>
    </form>
</body>
</html>
