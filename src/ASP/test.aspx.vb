Option Strict On
Option Explicit On


Namespace ASP
''' <summary>
''' Page class for "~/test.aspx" over RPMS.test. It uses the same one-time shared setup as the
''' registration page, but turns off automatic event wiring and serves almost all of its markup from
''' the string resource.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class test_aspx
    Inherits RPMS.test
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Once set, later instances skip reading the resource and building the dependency list, and
    ''' reuse the shared values below.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/test.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(0) As String
            dependencies(0) = "~/test.aspx"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' Timeout in seconds, applied on every construction.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            ' Throws InvalidCastException if the configured profile is not a DefaultProfile.
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            ' Returning False means Page_Load-style methods in RPMS.test are not hooked up
            ' automatically by name; any such handlers must be attached explicitly.
            Return False
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.System.Web.HttpApplication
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
        ' Roboto stylesheet from Google Fonts, with rel set as a raw attribute through
        ' IAttributeAccessor.
        link.Href = "https://fonts.googleapis.com/css2?family=Roboto&display=swap"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As New System.Web.UI.HtmlControls.HtmlLink()
        ' Material Icons stylesheet, with rel set the same way.
        link.Href = "https://fonts.googleapis.com/icon?family=Material+Icons"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlHead
        ' Head render order: title, a comment literal, the Roboto link, the Material Icons link,
        ' then a resource slice for the rest of the head.
        Dim head As New System.Web.UI.HtmlControls.HtmlHead("head")
        Dim title As System.Web.UI.HtmlControls.HtmlTitle = Me.__BuildControl__control3()
        Dim fontLink, iconLink As System.Web.UI.HtmlControls.HtmlLink
        Dim parser As System.Web.UI.IParserAccessor = head
        parser.AddParsedSubObject(title)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "    <!-- Google Fonts & Material Icons -->" & vbLf & "    "))
        fontLink = Me.__BuildControl__control4()
        parser.AddParsedSubObject(fontLink)
        iconLink = Me.__BuildControl__control5()
        parser.AddParsedSubObject(iconLink)
        ' The third argument marks this resource slice as ASCII-only, unlike the form slice below.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9606, 923, True))
        Return head
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
        Dim form As New System.Web.UI.HtmlControls.HtmlForm()
        form1 = form
        form.ID = "form1"
        Dim parser As System.Web.UI.IParserAccessor = form
        ' The form holds no server controls; its entire content is one resource slice, so form1
        ' has no child controls to read on postback.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10529, 831, False))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(__ctrl As test_aspx)
        ' Culture is initialised before any child control is created.
        Me.InitializeCulture()
        Dim head As System.Web.UI.HtmlControls.HtmlHead
        Dim form As System.Web.UI.HtmlControls.HtmlForm
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        ' Opens the document with a plain <html> tag, followed by the head, body, form and closing
        ' tags.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbLf & "<html>" & vbLf))
        head = Me.__BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "<body>" & vbLf & "    "))
        form = Me.__BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "</body>" & vbLf & "</html>"))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Must precede __BuildControlTree, whose head and form builders read resource slices
        ' through this pointer.
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Enables request validation for later reads of Form, QueryString and Cookies.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Fixed identifier for this page type, the same for every instance.
        Return 1054935902
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
