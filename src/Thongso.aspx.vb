Namespace RPMS

    Partial Public Class Thongso
        Inherits System.Web.UI.Page

    End Class
End Namespace
