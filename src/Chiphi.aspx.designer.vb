' Control fields of the page, one for each control that ASP.chiphi_aspx (src/ASP) assigns.
Namespace RPMS

    Partial Public Class Chiphi

        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
        Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
        Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents LinkButton2 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
        Protected WithEvents ImageButton1 As Global.System.Web.UI.WebControls.ImageButton
        Protected WithEvents ImageButton4 As Global.System.Web.UI.WebControls.ImageButton
        Protected WithEvents ImageButton2 As Global.System.Web.UI.WebControls.ImageButton
        Protected WithEvents GridView1 As Global.System.Web.UI.WebControls.GridView
        Protected WithEvents TextBoxan1 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents Labeluseran As Global.System.Web.UI.WebControls.Label
    End Class
End Namespace
