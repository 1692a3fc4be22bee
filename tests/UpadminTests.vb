''' <summary>
''' Changes the admin password through upadmin.aspx's user, password and confirmation fields. A
''' matching pair stores the password's SHA-1 as hex, while an unknown user, an empty confirmation
''' or a mismatch leaves the stored value as it was.
''' </summary>
Public Class UpadminTests
    Private Shared Function Change(password As String, again As String, Optional user As String = "admin") As String
        Dim browser As New Site()
        browser.Open("upadmin.aspx")
        Return browser.Post(New Dictionary(Of String, String) From {{"TextBox1", user}, {"TextBox2", password}, {"TextBox3", again}, {"Button2", "修改"}})
    End Function

    <Fact>
    Public Sub ChangesThePasswordToItsSha1()
        For Each round In {1, 2} ' the second time, the password is the one stored already
            Assert.Contains("密码修改成功，请保存好", Change("新密码1", "新密码1"))
        Next
        ' Convert.ToHexString gives upper-case hex, so passwd must hold the hash in that form.
        Dim sha1 = Convert.ToHexString(Security.Cryptography.SHA1.HashData(Text.Encoding.UTF8.GetBytes("新密码1")))
        Assert.Equal(sha1, Site.Sql("SELECT passwd FROM adminlogin WHERE user = ?", "admin"))
    End Sub

    <Fact>
    Public Sub RefusesAnEmptyOrDifferentPasswordOrAnUnknownUser()
        Dim before = Site.Sql("SELECT passwd FROM adminlogin WHERE user = ?", "admin")
        Assert.Contains("你的输入有错误，请自行查询！", Change("abc", "abc", "nobody"))
        ' Each pair is password then confirmation; the empty confirmation and the one-letter
        ' mismatch must both be refused.
        For Each pair In {({"abc", ""}), ({"abc", "abd"})}
            Assert.Contains("你的输入有错误，请自行查询！", Change(pair(0), pair(1)))
            Assert.Equal(before, Site.Sql("SELECT passwd FROM adminlogin WHERE user = ?", "admin"))
        Next
    End Sub
End Class
