' Control fields of the page, one for each control that ASP.caidat_aspx (src/ASP) assigns.
Namespace RPMS

    Partial Public Class caidat

        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
        Protected WithEvents LinkButton2 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents LinkButton3 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents TextBox4 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents TextBox5 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents TextBox6 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents LinkButton4 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents TextBox1 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents TextBox2 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents TextBox3 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents FileUpload1 As Global.System.Web.UI.WebControls.FileUpload
        Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image
        Protected WithEvents LinkButton5 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents ButtonSave As Global.System.Web.UI.WebControls.Button
        Protected WithEvents Labeluseridan As Global.System.Web.UI.WebControls.Label
    End Class
End Namespace
