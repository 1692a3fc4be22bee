''' <summary>
''' Looks up an item by id on updatedate.aspx, edits it in DetailsView1, and checks that only the
''' two edited columns change in the info table.
''' </summary>
Public Class UpdatedateTests
    Private Shared Function LookUp(id As Integer) As Site
        Dim browser As New Site()
        browser.Open("updatedate.aspx")
        browser.Post(New Dictionary(Of String, String) From {{"TextBox1", CStr(id)}, {"Button1", "查询"}})
        Return browser
    End Function

    <Fact>
    Public Sub SavesTheTwoFieldsEditedAndNoOther()
        ' The row is inserted with fixed dates and values, so the whole row can be compared as one
        ' joined string before and after.
        Site.Sql("INSERT INTO info VALUES (50, ?, ?, ?, ?, ?, ?, '2026-03-04', '2026-05-06 07:08:09', ?, ?, ?, ?)",
                 "旧名称", "仪器", "一级", "化学系", "在用", "旧地点", "张老师", "images\noimg.gif", "赵老师", "第一行<br>第二行")
        Dim row = "SELECT CONCAT_WS('|', name, class, grade, branch, state, place, buydate, regdate, master, imgurl, teacher, content) FROM info WHERE id = ?"
        Dim before = Site.Sql(row, 50)
        Dim browser = LookUp(50)
        Assert.Contains("<td>旧名称</td>", browser.Page)
        ' Edit$0 puts the details view into edit mode, and the update link's postback target is
        ' then read from its rendered anchor.
        browser.Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", "DetailsView1"}, {"__EVENTARGUMENT", "Edit$0"}})
        Dim update = Regex.Match(browser.Page, "__doPostBack\(&#39;([^&]+)&#39;,&#39;&#39;\)"">更新").Groups(1).Value
        ' The edit boxes are found by their current values, so the test does not depend on their
        ' generated names.
        browser.Post(New Dictionary(Of String, String) From {{browser.FieldWith("旧名称"), "新名称"}, {browser.FieldWith("旧地点"), "新地点"}, {"__EVENTTARGET", update}})
        Assert.Equal(before.Replace("旧名称", "新名称").Replace("旧地点", "新地点"), Site.Sql(row, 50))
    End Sub

    <Fact>
    Public Sub ShowsNoItemForAnIdThatIsNotThere()
        ' No row with id 59 is inserted, so the page must not render the id field's cell.
        Assert.DoesNotContain("<td>id</td>", LookUp(59).Page)
    End Sub
End Class
