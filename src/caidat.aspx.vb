Namespace RPMS

    Partial Public Class caidat
        Inherits System.Web.UI.Page

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            RequireUser(Me, Nothing, Labeluseridan)
        End Sub

        Protected Sub LinkButton5_Click(sender As Object, e As EventArgs)
        End Sub

    End Class
End Namespace
