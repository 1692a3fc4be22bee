<%@ Page AutoEventWireup="false" CodeBehind="insertdate.aspx.vb" Inherits="admin_insertdate" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>添加物品</title>
</head>
<body>
    <form id="form1" runat="server">
        <h1>添加物品</h1>
        <table>
            <tr><td>编号</td><td><asp:TextBox ID="TextBox1" runat="server" /></td></tr>
            <tr><td>名称</td><td><asp:TextBox ID="TextBox2" runat="server" /></td></tr>
            <tr><td>类别</td><td><asp:DropDownList ID="DropDownList1" runat="server" DataSourceID="SqlDataSource2" DataTextField="name" DataValueField="name" /></td></tr>
            <tr><td>系别</td><td><asp:DropDownList ID="DropDownList2" runat="server" DataSourceID="SqlDataSource3" DataTextField="name" DataValueField="name" /></td></tr>
            <tr><td>等级</td><td><asp:DropDownList ID="DropDownList3" runat="server" DataSourceID="SqlDataSource4" DataTextField="name" DataValueField="name" /></td></tr>
            <tr><td>状态</td><td>
                <asp:DropDownList ID="DropDownList4" runat="server">
                    <asp:ListItem>在用</asp:ListItem>
                    <asp:ListItem>闲置</asp:ListItem>
                    <asp:ListItem>维修</asp:ListItem>
                    <asp:ListItem>报废</asp:ListItem>
                </asp:DropDownList></td></tr>
            <tr><td>存放地点</td><td><asp:TextBox ID="TextBox6" runat="server" /></td></tr>
            <tr><td>购买日期</td><td>
                <asp:TextBox ID="TextBox4" runat="server" />
                <asp:LinkButton ID="LinkButton1" runat="server">选择日期</asp:LinkButton>
                <asp:Calendar ID="Calendar1" runat="server" /></td></tr>
            <tr><td>负责人</td><td><asp:DropDownList ID="DropDownList5" runat="server" DataSourceID="SqlDataSource5" DataTextField="name" DataValueField="name" /></td></tr>
            <tr><td>图片</td><td>
                <asp:FileUpload ID="FileUpload1" runat="server" Enabled="False" />
                <asp:LinkButton ID="LinkButton2" runat="server">上传图片</asp:LinkButton></td></tr>
            <tr><td>使用教师</td><td><asp:TextBox ID="TextBox7" runat="server" /></td></tr>
            <tr><td>说明</td><td><asp:TextBox ID="TextBox5" runat="server" TextMode="MultiLine" Rows="5" Columns="40" /></td></tr>
        </table>
        <asp:Button ID="Button1" runat="server" Text="提交" />
        <asp:Button ID="Button2" runat="server" Text="返回" PostBackUrl="adminmain.aspx" />
        <asp:SqlDataSource ID="SqlDataSource2" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
            ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" SelectCommand="SELECT [name] FROM [class]" />
        <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
            ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" />
        <asp:SqlDataSource ID="SqlDataSource3" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
            ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" SelectCommand="SELECT [name] FROM [branch]" />
        <asp:SqlDataSource ID="SqlDataSource4" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
            ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" SelectCommand="SELECT [name] FROM [grade]" />
        <asp:SqlDataSource ID="SqlDataSource5" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
            ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>" SelectCommand="SELECT [name] FROM [master]" />
    </form>
</body>
</html>
