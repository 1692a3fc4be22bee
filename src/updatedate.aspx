<%@ Page AutoEventWireup="false" CodeBehind="updatedate.aspx.vb" Inherits="admin_updatedate" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <meta charset="utf-8" />
    <title>修改物品</title>
</head>
<body>
    <form id="form1" runat="server">
        <h1>修改物品</h1>
        编号 <asp:TextBox ID="TextBox1" runat="server" />
        <asp:Button ID="Button1" runat="server" Text="查询" />
        <asp:DetailsView ID="DetailsView1" runat="server" DataSourceID="SqlDataSource1" DataKeyNames="id">
            <Fields>
                <asp:CommandField ShowEditButton="True" EditText="编辑" UpdateText="更新" CancelText="取消" />
            </Fields>
        </asp:DetailsView>
        <asp:SqlDataSource ID="SqlDataSource1" runat="server" ConnectionString="<%$ ConnectionStrings:ConnectionString %>"
            ProviderName="<%$ ConnectionStrings:ConnectionString.ProviderName %>"
            SelectCommand="SELECT * FROM [info] WHERE [id] = ?"
            UpdateCommand="UPDATE [info] SET [name] = ?, [class] = ?, [grade] = ?, [branch] = ?, [state] = ?, [place] = ?, [buydate] = ?, [regdate] = ?, [master] = ?, [imgurl] = ?, [teacher] = ?, [content] = ? WHERE [id] = ?">
            <SelectParameters>
                <asp:ControlParameter Name="id" ControlID="TextBox1" PropertyName="Text" />
            </SelectParameters>
            <UpdateParameters>
                <asp:Parameter Name="name" />
                <asp:Parameter Name="class" />
                <asp:Parameter Name="grade" />
                <asp:Parameter Name="branch" />
                <asp:Parameter Name="state" />
                <asp:Parameter Name="place" />
                <asp:Parameter Name="buydate" />
                <asp:Parameter Name="regdate" />
                <asp:Parameter Name="master" />
                <asp:Parameter Name="imgurl" />
                <asp:Parameter Name="teacher" />
                <asp:Parameter Name="content" />
                <asp:Parameter Name="id" />
            </UpdateParameters>
        </asp:SqlDataSource>
        <a href="adminmain.aspx">返回</a>
    </form>
</body>
</html>
