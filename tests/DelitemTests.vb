''' <summary>
''' Inserts items 40 and 41, deletes 40 through GridView1's Delete postback, and checks that only 41
''' is left on the page and in the table.
''' </summary>
Public Class DelitemTests
    <Fact>
    Public Sub DeletesTheItemOfItsRowAndKeepsTheOther()
        For Each id In {40, 41}
            Site.Sql("INSERT INTO info (id, name) VALUES (?, ?)", id, "物品" & id)
        Next
        Dim browser As New Site()
        browser.Open("delitem.aspx")
        ' Maps each shown id to the row index its delete link posts, so id 40 is deleted wherever
        ' the grid lists it.
        Dim rows = Regex.Matches(browser.Page, "Delete\$(\d+)&#39;\)"">删除</a></td><td>(\d+)</td>").ToDictionary(Function(m) m.Groups(2).Value, Function(m) m.Groups(1).Value)
        Assert.True(rows.ContainsKey("41"))
        browser.Post(New Dictionary(Of String, String) From {{"__EVENTTARGET", "GridView1"}, {"__EVENTARGUMENT", "Delete$" & rows("40")}})
        Assert.DoesNotContain("<td>40</td>", browser.Page)
        Assert.Contains("<td>41</td>", browser.Page)
        Assert.Equal("0|1", Site.Sql("SELECT CONCAT(SUM(id = 40), '|', SUM(id = 41)) FROM info"))
    End Sub
End Class
