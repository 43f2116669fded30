' Builds the control tree of the HDSD page on top of the RPMS.HDSD base page. The tree is a head
' with a title and two external stylesheet links, then a form whose whole body is one literal
' block taken from a shared string resource. The constructor loads that resource and the file
' dependency list once into shared fields. FrameworkInitialize then points the page at the
' resource, builds the tree, registers the dependencies and turns on request validation, in that
' order. The form holds no server controls, so no event handlers are wired here.
Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class hdsd_aspx
        Inherits RPMS.HDSD
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' These three fields are shared by every instance and every request of this page; the
        ''' first constructor to run fills them, and later ones reuse them.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/HDSD.aspx"
            ' Only the first construction reads the string resource and builds the dependency
            ' list; each later instance skips straight to the timeout setting.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(0) As String
                dependencies(0) = "~/HDSD.aspx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' This line sits outside the one-time block, so every instance sets ScriptTimeout,
            ' which HttpServerUtility measures in seconds.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Returning False turns off name-based wiring of page events such as Page_Load, so any
        ''' handler has to be attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlTitle
            Dim title As New System.Web.UI.HtmlControls.HtmlTitle()
            Dim parser As System.Web.UI.IParserAccessor = title
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Quản lý hệ thống cho thuê"))
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As System.Web.UI.HtmlControls.HtmlLink
            Dim link As New System.Web.UI.HtmlControls.HtmlLink()
            ' HtmlLink exposes only Href, so rel is written as a raw attribute through
            ' IAttributeAccessor.
            link.Href = "https://fonts.googleapis.com/css2?family=Roboto&display=swap"
            CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As System.Web.UI.HtmlControls.HtmlLink
            Dim link As New System.Web.UI.HtmlControls.HtmlLink()
            link.Href = "https://fonts.googleapis.com/icon?family=Material+Icons"
            CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlHead
            ' Children are added in render order: the title, a comment literal, the font link, the
            ' icon link, and then a literal read from the string resource.
            Dim head As New System.Web.UI.HtmlControls.HtmlHead("head")
            Dim title As System.Web.UI.HtmlControls.HtmlTitle = Me.__BuildControl__control3()
            Dim fontLink As System.Web.UI.HtmlControls.HtmlLink
            Dim iconLink As System.Web.UI.HtmlControls.HtmlLink
            Dim parser As System.Web.UI.IParserAccessor = head
            parser.AddParsedSubObject(title)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <!-- Google Fonts & Material Icons -->" & vbCrLf & "    "))
            fontLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(fontLink)
            iconLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(iconLink)
            ' The text is read through the resource pointer that FrameworkInitialize sets, so this
            ' only works after SetStringResourcePointer has run.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16644, 1232, False))
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim form As New System.Web.UI.HtmlControls.HtmlForm()
            ' The form is stored in the inherited form1 member before it is filled, so base page
            ' code reaches the same instance that is in the tree.
            form1 = form
            form.ID = "form1"
            Dim parser As System.Web.UI.IParserAccessor = form
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17876, 2480, False))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As hdsd_aspx)
            ' InitializeCulture runs before any control is created here.
            Me.InitializeCulture()
            Dim head As System.Web.UI.HtmlControls.HtmlHead
            Dim form As System.Web.UI.HtmlControls.HtmlForm
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' Each AddParsedSubObject appends a child, and children render in the order they were
            ' added, so this sequence fixes the page's HTML order.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf))
            head = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>"))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' This must come before __BuildControlTree, because that method's resource-based
            ' literals read from this pointer.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Enables request validation, so form, query string and cookie values are checked when
            ' they are first read.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a fixed value for this page type; it does not depend on any instance state.
            Return 1054935902
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
