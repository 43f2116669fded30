' Control fields of the page, one for each control that ASP.them_aspx (src/ASP) assigns.
Namespace RPMS

    Partial Public Class Them

        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
        Protected WithEvents LinkButton2 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents LinkButton3 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
        Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
        Protected WithEvents GridView1 As Global.System.Web.UI.WebControls.GridView
        Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents Button1 As Global.System.Web.UI.WebControls.Button
        Protected WithEvents TextBox4 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Labeluseran As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Labeluseridan As Global.System.Web.UI.WebControls.Label
    End Class
End Namespace
