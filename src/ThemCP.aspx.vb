Namespace RPMS

    Partial Public Class ThemCP
        Inherits System.Web.UI.Page

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            RequireUser(Me, Labeluseran, Labeluseridan)
        End Sub

        Protected Sub LinkButton1_Click(sender As Object, e As EventArgs)
        End Sub

    End Class
End Namespace
