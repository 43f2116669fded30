Namespace RPMS

    Partial Public Class HDSD
        Inherits System.Web.UI.Page

    End Class
End Namespace
