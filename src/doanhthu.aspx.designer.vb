' Control fields of the page, one for each control that ASP.doanhthu_aspx (src/ASP) assigns.
Namespace RPMS

    Partial Public Class _Default

        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
        Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
        Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents LinkButton2 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
        Protected WithEvents lnkAdd As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents lnkDelete As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents lnkPrint As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents lnkPayment As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents GridView1 As Global.System.Web.UI.WebControls.GridView
        Protected WithEvents TextBox2 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents TextBox1 As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents Labeluseran As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Labelurlqr As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Labelphuongthuc As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Image1 As Global.System.Web.UI.WebControls.Image
        Protected WithEvents HiddenShowModal As Global.System.Web.UI.WebControls.HiddenField
    End Class
End Namespace
