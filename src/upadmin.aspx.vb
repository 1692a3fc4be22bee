Imports System.Web.Security

Public Partial Class admin_upadmin
    Inherits System.Web.UI.Page

    Private Shared Sub AddTextParameter(ByVal params As System.Web.UI.WebControls.ParameterCollection, ByVal name As String, ByVal value As String)
        Dim p As New System.Web.UI.WebControls.Parameter(name, TypeCode.String, value & "")
        p.ConvertEmptyStringToNull = False
        params.Add(p)
    End Sub

    Protected Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Rejects the change when either box is empty or the two entries differ. Or evaluates
        ' every condition, which is harmless here.
        If TextBox2.Text = "" Or TextBox3.Text = "" Or Not (TextBox2.Text = TextBox3.Text) Then
            Response.Write("你的输入有错误，请自行查询！")
        Else
            SqlDataSource1.UpdateCommand = " update adminlogin set passwd=? where user=?"
            SqlDataSource1.UpdateParameters.Clear()
            ' Stores the SHA-1 hash of the new password, not the password itself. passwd is added
            ' before user to match the order of the "?" markers.
            AddTextParameter(SqlDataSource1.UpdateParameters, "passwd", FormsAuthentication.HashPasswordForStoringInConfigFile(TextBox2.Text, "sha1"))
            AddTextParameter(SqlDataSource1.UpdateParameters, "user", TextBox1.Text)
            ' Update returns the number of rows changed. Zero means no row has the user name in
            ' TextBox1.
            If SqlDataSource1.Update() > 0 Then
                Response.Write("密码修改成功，请保存好")
            Else
                Response.Write("你的输入有错误，请自行查询！")
            End If
        End If
    End Sub

End Class
