Option Strict On
Option Explicit On


Namespace ASP
''' <summary>
''' Page class served for "~/dangky.aspx". It is not declared Partial, so the control fields it
''' assigns (LinkButton1, TextBox1…4, Button1, form1) and the handlers it wires (LinkButton1_Click,
''' Button1_Click) come from RPMS.dangky. Implementing IRequiresSessionState gives each request
''' read/write session access.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class dangky_aspx
    Inherits RPMS.dangky
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance. The first constructed page loads the string resource and the
    ''' dependency list, and later instances reuse those cached values instead of reading them
    ''' again.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' String resource for the page. FrameworkInitialize points the page at it so that
    ''' CreateResourceBasedLiteralControl can cut literal markup out of it by offset and length.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped dependency list containing only "~/dangky.aspx". It is built once and attached to
    ''' every instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The page reports this virtual path, and the same path is listed below as its only file
        ' dependency.
        Me.AppRelativeVirtualPath = "~/dangky.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(0) As String
            dependencies(0) = "~/dangky.aspx"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds. This value is set on every construction, not only
        ' inside the one-time block above.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            ' CType throws InvalidCastException if the configured profile object is not a
            ' DefaultProfile.
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As Global.System.Web.HttpApplication
        Get
            Return Me.Context.ApplicationInstance
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlTitle
        ' The title text is added as a parsed literal child, so it renders inside the <title>
        ' element.
        Dim title As New System.Web.UI.HtmlControls.HtmlTitle()
        Dim parser As System.Web.UI.IParserAccessor = title
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Đăng ký tài khoản - RPMS"))
        Return title
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As System.Web.UI.HtmlControls.HtmlMeta
        Dim meta As New System.Web.UI.HtmlControls.HtmlMeta()
        meta.Name = "viewport"
        meta.Content = "width=device-width, initial-scale=1"
        Return meta
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As System.Web.UI.HtmlControls.HtmlLink
        Dim link As New System.Web.UI.HtmlControls.HtmlLink()
        ' Pulls the Bootstrap stylesheet from the jsDelivr CDN. HtmlLink has no typed property for
        ' rel, so rel is written as a raw attribute through IAttributeAccessor.
        link.Href = "https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/css/bootstrap.min.css"
        CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlHead
        ' The order of the AddParsedSubObject calls below is the render order inside <head>:
        ' title, viewport meta, a comment literal, the Bootstrap link, then an inline style that
        ' caps .card.custom-card at 400px wide and centres it.
        Dim head As New System.Web.UI.HtmlControls.HtmlHead("head")
        Dim title As System.Web.UI.HtmlControls.HtmlTitle = Me.__BuildControl__control3()
        Dim meta As System.Web.UI.HtmlControls.HtmlMeta
        Dim link As System.Web.UI.HtmlControls.HtmlLink
        Dim parser As System.Web.UI.IParserAccessor = head
        parser.AddParsedSubObject(title)
        meta = Me.__BuildControl__control4()
        parser.AddParsedSubObject(meta)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "    <!-- Bootstrap CSS -->" & vbLf & "    "))
        link = Me.__BuildControl__control5()
        parser.AddParsedSubObject(link)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "    <style>" & vbLf & "        .card.custom-card {" & vbLf & "            max-width: 400px;       /* chiều rộng tối đa */" & vbLf & "            margin: 0 auto;         /* căn giữa */" & vbLf & "            box-shadow: 0 2px 6px rgba(0,0,0,0.1); /* bóng nhẹ */" & vbLf & "        }" & vbLf & "    </style>" & vbLf))
        Return head
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLinkButton1() As System.Web.UI.WebControls.LinkButton
        Dim button As New System.Web.UI.WebControls.LinkButton()
        ' The inherited field is assigned first so that code in RPMS.dangky can reach the control.
        ' ApplyStyleSheetSkin runs before ID and the style properties are set, so the explicit
        ' values below override any StyleSheetTheme skin.
        LinkButton1 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "LinkButton1"
        button.CssClass = "btn btn-link"
        button.Font.Underline = False
        Dim parser As System.Web.UI.IParserAccessor = button
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("RPMS"))
        ' Removing the handler before adding it leaves exactly one subscription, even if this
        ' builder ran twice on the same instance. Clicking the "RPMS" link posts back to
        ' LinkButton1_Click.
        RemoveHandler button.Click, AddressOf Me.LinkButton1_Click
        AddHandler button.Click, AddressOf Me.LinkButton1_Click
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLinkButton2() As System.Web.UI.WebControls.LinkButton
        ' Bold "Tạo tài khoản" link that appears after the "/" separator. No Click handler is
        ' attached to it here.
        Dim button As New System.Web.UI.WebControls.LinkButton()
        LinkButton2 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "LinkButton2"
        button.CssClass = "btn btn-link"
        button.Font.Underline = False
        button.Font.Bold = True
        Dim parser As System.Web.UI.IParserAccessor = button
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Tạo tài khoản"))
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTextBox1() As System.Web.UI.WebControls.TextBox
        Dim box As New System.Web.UI.WebControls.TextBox()
        TextBox1 = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "TextBox1"
        box.CssClass = "form-control"
        ' MaxLength renders as the browser's maxlength attribute, capping this box at 10 typed
        ' characters.
        box.MaxLength = 10
        Return box
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTextBox2() As System.Web.UI.WebControls.TextBox
        Dim box As New System.Web.UI.WebControls.TextBox()
        TextBox2 = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "TextBox2"
        ' In Password mode the box renders as type="password", and ASP.NET does not write Text
        ' back into it on render. The password box is therefore empty after any postback, while
        ' the other boxes keep their values.
        box.TextMode = System.Web.UI.WebControls.TextBoxMode.Password
        box.CssClass = "form-control"
        box.MaxLength = 10
        Return box
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTextBox3() As System.Web.UI.WebControls.TextBox
        Dim box As New System.Web.UI.WebControls.TextBox()
        TextBox3 = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "TextBox3"
        box.CssClass = "form-control"
        ' Email box; the browser caps input at 50 characters.
        box.MaxLength = 50
        Return box
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTextBox4() As System.Web.UI.WebControls.TextBox
        Dim box As New System.Web.UI.WebControls.TextBox()
        TextBox4 = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "TextBox4"
        box.CssClass = "form-control"
        ' Phone number box; the browser caps input at 15 characters.
        box.MaxLength = 15
        Return box
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlButton1() As System.Web.UI.WebControls.Button
        Dim button As New System.Web.UI.WebControls.Button()
        Button1 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "Button1"
        button.Text = "Tạo tài khoản"
        button.CssClass = "btn btn-primary"
        RemoveHandler button.Click, AddressOf Me.Button1_Click
        ' The same remove-then-add pattern keeps one subscription. Pressing "Tạo tài khoản" posts
        ' back to Button1_Click.
        AddHandler button.Click, AddressOf Me.Button1_Click
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
        Dim form As New System.Web.UI.HtmlControls.HtmlForm()
        ' Children are added in document order: container markup, home link, "/" separator, create
        ' link, a resource slice, then each label and box pair, and finally the submit button
        ' inside a d-grid wrapper.
        form1 = form
        form.ID = "form1"
        Dim homeLink, createLink As System.Web.UI.WebControls.LinkButton
        Dim userBox, passwordBox, emailBox, phoneBox As System.Web.UI.WebControls.TextBox
        Dim createButton As System.Web.UI.WebControls.Button
        Dim parser As System.Web.UI.IParserAccessor = form
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "        <div class=""container py-5"">" & vbLf & vbLf & "            <!-- Thanh điều hướng nhỏ -->" & vbLf & "            <div class=""mb-3 text-start"">" & vbLf & "    "))
        homeLink = Me.__BuildControlLinkButton1()
        parser.AddParsedSubObject(homeLink)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "    /" & vbLf & "    "))
        createLink = Me.__BuildControlLinkButton2()
        parser.AddParsedSubObject(createLink)
        ' The markup between the breadcrumb and TextBox1 is taken from the page string resource
        ' rather than an inline string. The offset and length must fall inside the resource that
        ' the constructor read.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9243, 363, False))
        userBox = Me.__BuildControlTextBox1()
        parser.AddParsedSubObject(userBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                    </div>" & vbLf & vbLf & "                    <div class=""mb-3"">" & vbLf & "                        <label for=""TextBox2"" class=""form-label"">Mật khẩu</label>" & vbLf & "                        "))
        passwordBox = Me.__BuildControlTextBox2()
        parser.AddParsedSubObject(passwordBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                    </div>" & vbLf & vbLf & "                    <div class=""mb-3"">" & vbLf & "                        <label for=""TextBox3"" class=""form-label"">Email</label>" & vbLf & "                        "))
        emailBox = Me.__BuildControlTextBox3()
        parser.AddParsedSubObject(emailBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                    </div>" & vbLf & vbLf & "                    <div class=""mb-3"">" & vbLf & "                        <label for=""TextBox4"" class=""form-label"">Số điện thoại</label>" & vbLf & "                        "))
        phoneBox = Me.__BuildControlTextBox4()
        parser.AddParsedSubObject(phoneBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                    </div>" & vbLf & vbLf & "                    <div class=""d-grid"">" & vbLf & "                        "))
        createButton = Me.__BuildControlButton1()
        parser.AddParsedSubObject(createButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                    </div>" & vbLf & "                </div>" & vbLf & "            </div>" & vbLf & "        </div>" & vbLf & "        " & vbLf & "    "))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(__ctrl As dangky_aspx)
        ' Culture is initialised before any control is built, so anything culture-dependent
        ' created afterwards sees the page culture.
        Me.InitializeCulture()
        Dim head As System.Web.UI.HtmlControls.HtmlHead
        Dim form As System.Web.UI.HtmlControls.HtmlForm
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        ' The page itself receives, in order: the doctype and <html> opening, the head, the <body>
        ' opening, the form, and the closing markup that loads Bootstrap's JS bundle from the CDN.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbLf & "<!DOCTYPE html>" & vbLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbLf))
        head = Me.__BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "<body style=""background-color:#f8f9fa;"">" & vbLf & "    "))
        form = Me.__BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & vbLf & "    <!-- Bootstrap JS -->" & vbLf & "    <script src=""https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/js/bootstrap.bundle.min.js""></script>" & vbLf & "</body>" & vbLf & "</html>" & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' This must run before __BuildControlTree, because CreateResourceBasedLiteralControl reads
        ' from this pointer.
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, so later reads of Form, QueryString or Cookies throw
        ' HttpRequestValidationException on input that looks like markup.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Fixed value that identifies this page type. Every instance returns the same number.
        Return 1665601316
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
        ' Hands the request straight to the base Page pipeline without any extra work.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
