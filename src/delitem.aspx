<%@ Page AutoEventWireup="false" Inherits="admin_delitem" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>删除物品</title>
</head>
<body>
    <form id="form1" runat="server">
        <h1>删除物品</h1>
        <asp:GridView ID="GridView1" runat="server" DataSourceID="SqlDataSource1" DataKeyNames="id">
            <Columns>
                <asp:CommandField ShowDeleteButton="True" DeleteText="删除" />
            </Columns>
        </asp:GridView>
        <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
            ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
            SelectCommand="SELECT * FROM [info]" DeleteCommand="DELETE FROM [info] WHERE [id] = ?">
            <DeleteParameters>
                <asp:Parameter Name="id" />
            </DeleteParameters>
        </asp:SqlDataSource>
        <a href="adminmain.aspx">返回</a>
    </form>
</body>
</html>
