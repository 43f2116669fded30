' Control fields of the page, one for each control that ASP.hdsd_aspx (src/ASP) assigns.
Namespace RPMS

    Partial Public Class HDSD

        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    End Class
End Namespace
