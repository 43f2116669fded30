' Control fields of the page, one for each control that ASP.dangky_aspx (src/ASP) assigns.
Namespace RPMS

    Partial Public Class dangky

        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
        Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents LinkButton2 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents TextBox1 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents TextBox2 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents TextBox3 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents TextBox4 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents Button1 As Global.System.Web.UI.WebControls.Button
    End Class
End Namespace
