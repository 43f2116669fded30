Namespace RPMS

    Partial Public Class Chiphi
        Inherits System.Web.UI.Page

    End Class
End Namespace
