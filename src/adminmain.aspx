<%@ Page AutoEventWireup="false" CodeBehind="adminmain.aspx.vb" Inherits="admin_adminmain" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>后台管理</title>
</head>
<body>
    <form id="form1" runat="server">
        <h1>后台管理</h1>
        <ul>
            <li><a href="insertdate.aspx">添加物品</a></li>
            <li><a href="delitem.aspx">删除物品</a></li>
            <li><a href="updatedate.aspx">修改物品</a></li>
            <li><a href="upadmin.aspx">修改管理员密码</a></li>
        </ul>
    </form>
</body>
</html>
