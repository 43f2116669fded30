Namespace RPMS

    Partial Public Class test
        Inherits System.Web.UI.Page

    End Class
End Namespace
