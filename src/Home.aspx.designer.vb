' Control fields of the page, one for each control that ASP.home_aspx (src/ASP) assigns.
Namespace RPMS

    Partial Public Class Home

        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
        Protected WithEvents Labeluseran As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Button1 As Global.System.Web.UI.WebControls.Button
        Protected WithEvents Chart1 As Global.System.Web.UI.DataVisualization.Charting.Chart
        Protected WithEvents ImageButton1 As Global.System.Web.UI.WebControls.ImageButton
        Protected WithEvents ImageButton2 As Global.System.Web.UI.WebControls.ImageButton
        Protected WithEvents ImageButton3 As Global.System.Web.UI.WebControls.ImageButton
        Protected WithEvents ImageButton4 As Global.System.Web.UI.WebControls.ImageButton
        Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents LinkButton2 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents LinkButton3 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents LinkButton4 As Global.System.Web.UI.WebControls.LinkButton
    End Class
End Namespace
