Namespace RPMS

    Partial Public Class Chiphi
        Inherits System.Web.UI.Page

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            RequireUser(Me, Labeluseran)
        End Sub

    End Class
End Namespace
