' Control fields of the page, one for each control that ASP.login_aspx (src/ASP) assigns.
Namespace RPMS

    Partial Public Class Login

        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
        Protected WithEvents TextBox3 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents TextBox2 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents Button1 As Global.System.Web.UI.WebControls.Button
        Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents LinkButton2 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents LinkButton3 As Global.System.Web.UI.WebControls.LinkButton
    End Class
End Namespace
