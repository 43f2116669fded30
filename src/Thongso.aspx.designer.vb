' Control fields of the page, one for each control that ASP.thongso_aspx (src/ASP) assigns.
Namespace RPMS

    Partial Public Class Thongso

        Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
        Protected WithEvents LinkButton1 As Global.System.Web.UI.WebControls.LinkButton
        Protected WithEvents ListView1 As Global.System.Web.UI.WebControls.ListView
        Protected WithEvents Labeluseran As Global.System.Web.UI.WebControls.Label
        Protected WithEvents Labeluseridan As Global.System.Web.UI.WebControls.Label
        Protected WithEvents newLabelid As Global.System.Web.UI.WebControls.Label
        Protected WithEvents NewPhongTextBox As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents rfvPhong As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Protected WithEvents NewToanhaTextBox As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents rfvToanha As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Protected WithEvents NewGiathueTextBox As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents rfvGiathue As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Protected WithEvents NewDgiadienTextBox As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents rfvDgiadien As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Protected WithEvents NewDgianuocTextBox As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents NewDgianuocUnitDropDown As Global.System.Web.UI.WebControls.DropDownList
        Protected WithEvents rfvDgianuoc As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Protected WithEvents NewSoluongTextBox As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents rfvSoluong As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Protected WithEvents NewNgayTTTextBox As Global.System.Web.UI.WebControls.TextBox
        Protected WithEvents rfvNgayTT As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Protected WithEvents SaveNewButton As Global.System.Web.UI.WebControls.Button
    End Class
End Namespace
