Namespace RPMS

    Partial Public Class caidat
        Inherits System.Web.UI.Page

        Protected Sub LinkButton5_Click(sender As Object, e As EventArgs)
        End Sub

    End Class
End Namespace
