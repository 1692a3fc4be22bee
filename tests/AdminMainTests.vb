''' <summary>
''' Checks that the admin main page has a link to each of the four admin pages, matched by exact
''' href.
''' </summary>
Public Class AdminMainTests
    <Fact>
    Public Sub LinksToTheFourPages()
        Dim page = New Site().Open("adminmain.aspx")
        For Each name In {"insertdate.aspx", "delitem.aspx", "updatedate.aspx", "upadmin.aspx"}
            Assert.Contains("<a href=""" & name & """>", page)
        Next
    End Sub
End Class
