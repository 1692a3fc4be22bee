''' <summary>
''' Saves items through insertdate.aspx and checks the info row: typed fields, dropdown choices, the
''' calendar date, line breaks stored as &lt;br&gt;, the default or uploaded picture, and refusal of
''' a repeated id or a non-picture file.
''' </summary>
Public Class InsertdateTests
    ' Opens insertdate.aspx, picks the day-th day link of Calendar1 when day > 0 (its date in picked), enables
    ' FileUpload1 when a file is given, and saves item id with option choice of every dropdown; returns the values posted.
    Private Shared Function Save(browser As Site, id As Integer, choice As Integer, Optional day As Integer = 0,
                                 Optional file As String = Nothing, Optional ByRef picked As Date = Nothing) As Dictionary(Of String, String)
        browser.Open("insertdate.aspx")
        If day > 0 Then
            ' Posts LinkButton1 first, because the Calendar1 links are read from the page this
            ' post returns.
            browser.Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", "LinkButton1"}})
            ' Each day link posts Calendar1 with a number, and day is 1-based, so day 10 takes the
            ' tenth such link on the page.
            Dim link = Regex.Matches(browser.Page, "__doPostBack\('Calendar1','(\d+)'\)")(day - 1).Groups(1).Value
            ' ASP.NET's Calendar counts days from 2000-01-01, so argument 3 means 2000-01-04;
            ' picked is the date the page should store.
            picked = New Date(2000, 1, 1).AddDays(CInt(link))
            browser.Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", "Calendar1"}, {"__EVENTARGUMENT", link}})
        End If
        ' LinkButton2 is posted before any upload, and the final post then goes to the page it
        ' returns.
        If file IsNot Nothing Then browser.Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", "LinkButton2"}})
        ' TextBox5 holds two lines joined by CRLF, which the content column is expected to hold
        ' joined by <br>.
        Dim fields As New Dictionary(Of String, String) From {
            {"TextBox1", CStr(id)}, {"TextBox2", "物品" & id}, {"TextBox6", "实验楼" & id}, {"TextBox7", "赵老师"},
            {"TextBox5", "第一行" & vbCrLf & "第二行"}, {"Button1", "提交"}}
        For Each list In {"DropDownList1", "DropDownList2", "DropDownList3", "DropDownList4", "DropDownList5"}
            Dim options = Regex.Match(browser.Page, "<select name=""" & list & """.*?</select>", RegexOptions.Singleline).Value
            ' choice is a 0-based index into each list's option values, the same for all five
            ' lists.
            fields(list) = Regex.Matches(options, "value=""([^""]*)""")(choice).Groups(1).Value
        Next
        browser.Post(fields, If(file Is Nothing, Nothing, "FileUpload1"), file)
        Return fields
    End Function

    <Fact>
    Public Sub SavesTwoItemsWithTheirChoicesDateAndContent()
        For Each choice In {0, 2}
            Dim browser As New Site(), id = 10 + choice, picked As Date
            ' Choices 0 and 2 save ids 10 and 12 with the tenth and twelfth day links.
            Dim f = Save(browser, id, choice, 10 + choice, picked:=picked)
            Assert.Contains("数据录入成功.", browser.Page)
            ' With no upload, imgurl is images\noimg.gif, and the final 1 means regdate is within
            ' a minute of NOW().
            Assert.Equal(String.Join("|", f("TextBox2"), f("DropDownList1"), f("DropDownList2"), f("DropDownList3"), f("DropDownList4"),
                                     f("TextBox6"), picked.ToString("yyyy-MM-dd"), f("DropDownList5"), "images\noimg.gif", "赵老师", "第一行<br>第二行", "1"),
                         Site.Sql("SELECT CONCAT_WS('|', name, class, branch, grade, state, place, DATE_FORMAT(buydate, '%Y-%m-%d'), " &
                                  "master, imgurl, teacher, content, TIMESTAMPDIFF(SECOND, regdate, NOW()) < 60) FROM info WHERE id = ?", id))
        Next
    End Sub

    <Fact>
    Public Sub SavesAnUploadedPictureAndRefusesOtherFiles()
        Dim dir = IO.Directory.CreateTempSubdirectory().FullName, browser As New Site()
        ' The upper-case extension is still accepted, and the page names the saved file with
        ' digits and .png, as the match below expects.
        IO.File.WriteAllBytes(IO.Path.Combine(dir, "photo.PNG"), {137, 80, 78, 71})
        Save(browser, 20, 0, file:=IO.Path.Combine(dir, "photo.PNG"))
        Assert.Contains("数据录入成功.", browser.Page)
        Dim name = Regex.Match(browser.Page, "图片:(\d+\.png)更新成功").Groups(1).Value
        Assert.Equal("images\upimg\" & name, Site.Sql("SELECT imgurl FROM info WHERE id = ?", 20))
        Dim saved = IO.Path.Combine(Site.Src, "images", "upimg", name)
        Assert.Equal({137, 80, 78, 71}, IO.File.ReadAllBytes(saved))
        IO.File.Delete(saved)

        IO.File.WriteAllText(IO.Path.Combine(dir, "notes.txt"), "text")
        Save(browser, 21, 0, file:=IO.Path.Combine(dir, "notes.txt"))
        Assert.Contains("图片类型不支持.", browser.Page)
    End Sub

    <Fact>
    Public Sub RefusesAnIdThatIsThere()
        Dim browser As New Site(), row = "SELECT CONCAT_WS('|', name, class, regdate) FROM info WHERE id = ?"
        Save(browser, 30, 0)
        Dim before = Site.Sql(row, 30)
        ' The second save reuses id 30 with another choice, so the row, regdate included, must
        ' stay as the first save left it.
        Save(browser, 30, 1)
        Assert.Contains("数据录入有问题.", browser.Page)
        Assert.Equal(before, Site.Sql(row, 30))
    End Sub
End Class
