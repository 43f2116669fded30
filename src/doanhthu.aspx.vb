Namespace RPMS

    Partial Public Class _Default
        Inherits System.Web.UI.Page

        Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
            RequireUser(Me, Labeluseran)
        End Sub

        Protected Sub lnkAdd_Click(sender As Object, e As EventArgs)
        End Sub

        Protected Sub lnkDelete_Click(sender As Object, e As EventArgs)
        End Sub

        Protected Sub lnkPrint_Click(sender As Object, e As EventArgs)
        End Sub

        Protected Sub lnkPayment_Click(sender As Object, e As EventArgs)
        End Sub

    End Class
End Namespace
