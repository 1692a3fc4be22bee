Imports System.IO

Public Partial Class admin_insertdate
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Image path for the new row. A new page instance is made for each request, so this starts as
    ''' Nothing. It stays Nothing unless uploadimg sets it, and Button1_Click uses that to skip the
    ''' insert.
    ''' </summary>
    Dim fullpath As String
    Public Sub uploadimg()
        Dim savadir As String
        Dim allowtp() As String
        Dim filetp As String
        ' Uploaded files are saved into the images/upimg folder under the site root.
        savadir = Server.MapPath("~/images/upimg/")
        Dim islegal As Boolean = False
        Dim stamp As Date = Now
        ' The file name is the current time as digits: a four-digit year, then two-digit month,
        ' day, hour, minute and second, then three-digit milliseconds. That makes 17 digits, and a
        ' month of 3 is written as "03".
        Dim filename As String = CStr(DateAndTime.Year(stamp))
        filename = filename & DateAndTime.Month(stamp).ToString("00")
        filename = filename & DateAndTime.Day(stamp).ToString("00")
        filename = filename & DateAndTime.Hour(stamp).ToString("00")
        filename = filename & DateAndTime.Minute(stamp).ToString("00")
        filename = filename & DateAndTime.Second(stamp).ToString("00")
        filename = filename & stamp.Millisecond.ToString("000")
        ' Only a postback sets fullpath. On first load it stays Nothing.
        If Page.IsPostBack Then
            If Not FileUpload1.HasFile Then
                ' With no file chosen, a placeholder image path is used and the insert still goes
                ' ahead.
                fullpath = "images\noimg.gif"
            Else
                ' The extension is lowercased so ".JPG" matches ".jpg". A name with no extension
                ' gives an empty string, which matches nothing in the list.
                filetp = Path.GetExtension(FileUpload1.FileName).ToLower()
                allowtp = New String() {".jpg", ".jpeg", ".png", ".gif"}
                Dim i As Integer
                ' The flag is set if any entry in the list matches. Extra matches change nothing.
                For i = 0 To allowtp.Length - 1
                    If filetp = allowtp(i) Then
                        islegal = True
                    End If
                Next i
                If islegal Then
                    Try
                        ' The file is saved with the timestamp name and the original lowercased
                        ' extension.
                        FileUpload1.PostedFile.SaveAs(savadir & filename & filetp)
                        ' This relative path with backslashes is what gets stored in the imgurl
                        ' column.
                        fullpath = "images\upimg\" & filename & filetp
                        Response.Write("图片:")
                        Response.Write(filename)
                        Response.Write(filetp)
                        Response.Write("更新成功")
                    Catch ex As Exception
                        ' If the save fails, fullpath stays Nothing, so the caller stops before
                        ' inserting.
                        Response.Write("图片上传有问题.")
                    End Try
                Else
                    ' A file type not in the list also leaves fullpath as Nothing.
                    Response.Write("图片类型不支持.")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends a string parameter. Appending "" turns Nothing into an empty string, and disabling
    ''' the conversion keeps empty values as "" instead of DBNull. The parameters are bound to "?"
    ''' by position, so the order of calls matters.
    ''' </summary>
    Private Shared Sub AddTextParameter(ByVal params As System.Web.UI.WebControls.ParameterCollection, ByVal name As String, ByVal value As String)
        Dim p As New System.Web.UI.WebControls.Parameter(name, TypeCode.String, value & "")
        p.ConvertEmptyStringToNull = False
        params.Add(p)
    End Sub

    Protected Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Windows line breaks are stored as HTML line breaks.
        Dim content As String = Replace(TextBox5.Text, vbCrLf, "<br>")
        Try
            uploadimg()
            ' Stops when the upload was rejected or failed; uploadimg has already written the
            ' message.
            If fullpath Is Nothing Then Exit Sub
            ' There are twelve "?" markers, matched in order by the twelve calls below. regdate
            ' takes now() inside the SQL and has no parameter.
            SqlDataSource1.InsertCommand = "INSERT INTO [info] ([id], [name], [class], [grade], [branch], [state], [place], [buydate], [regdate], [master], [imgurl], [teacher], [content]) " & _
              "  VALUES(?,?,?,?,?,?,?,?,now(),?,?,?,?)"
            ' Clearing first stops any parameters declared in the markup from shifting the
            ' positional binding.
            SqlDataSource1.InsertParameters.Clear()
            AddTextParameter(SqlDataSource1.InsertParameters, "id", TextBox1.Text)
            AddTextParameter(SqlDataSource1.InsertParameters, "name", TextBox2.Text)
            AddTextParameter(SqlDataSource1.InsertParameters, "class", DropDownList1.SelectedValue)
            AddTextParameter(SqlDataSource1.InsertParameters, "grade", DropDownList3.SelectedValue)
            AddTextParameter(SqlDataSource1.InsertParameters, "branch", DropDownList2.SelectedValue)
            AddTextParameter(SqlDataSource1.InsertParameters, "state", DropDownList4.SelectedValue)
            AddTextParameter(SqlDataSource1.InsertParameters, "place", TextBox6.Text)
            AddTextParameter(SqlDataSource1.InsertParameters, "buydate", TextBox4.Text)
            AddTextParameter(SqlDataSource1.InsertParameters, "master", DropDownList5.SelectedValue)
            AddTextParameter(SqlDataSource1.InsertParameters, "imgurl", fullpath)
            AddTextParameter(SqlDataSource1.InsertParameters, "teacher", TextBox7.Text)
            AddTextParameter(SqlDataSource1.InsertParameters, "content", content)
            SqlDataSource1.Insert()
            Response.Write("数据录入成功.")
        Catch ex As Exception
            ' Any failure here, from the upload call through the insert, ends up with this single
            ' generic message.
            Response.Write("数据录入有问题.")
        End Try
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before the click handlers, so the calendar shows only in the response to a
        ' LinkButton1 click.
        Calendar1.Visible = False
    End Sub

    Protected Sub LinkButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkButton2.Click
        FileUpload1.Enabled = True
    End Sub

    Protected Sub LinkButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkButton1.Click
        Calendar1.Visible = True
    End Sub

    Protected Sub Calendar1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calendar1.SelectionChanged

        ' The selected date is converted implicitly to text in the current culture's format, and
        ' that text is stored as buydate.
        TextBox4.Text = Calendar1.SelectedDate
    End Sub
End Class
