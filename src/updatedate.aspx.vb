Public Partial Class admin_updatedate
    Inherits System.Web.UI.Page

End Class
