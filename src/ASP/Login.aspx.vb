' Builds the login page's control tree: a head with a title and markup read from a string
' resource, then a form with username and password boxes, a login button, a hidden message label
' and two link buttons, each appended in render order through IParserAccessor. The constructor
' loads the string resource and file dependencies once per type and keeps them in shared fields.
' FrameworkInitialize points the page at that resource before building the tree, because the
' resource-based literals read from it.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Profile
Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class login_aspx
    Inherits RPMS.Login
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by all instances. The first constructor fills the resource and dependency fields and
    ''' then sets this flag, so later pages reuse them instead of reading them again.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' The path is set before the shared setup, which lists this same path as the page's only
        ' file dependency.
        Me.AppRelativeVirtualPath = "~/Login.aspx"
        If Not login_aspx.__initialized Then
            login_aspx.__stringResource = Me.ReadStringResource()
            Dim dependencies(0) As String
            dependencies(0) = "~/Login.aspx"
            login_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            login_aspx.__initialized = True
        End If
        ' ScriptTimeout is measured in seconds and applies to the current request.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returns Nothing when the context has no profile, and throws if the profile is of another
    ''' type.
    ''' </summary>
    Protected ReadOnly Property Profile() As DefaultProfile
        Get
            Return CType(Me.Context.Profile, DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returning False turns off automatic wiring of Page_ methods by name, so event handlers must
    ''' be attached explicitly, as LinkButton3's Click handler is below.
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

    ''' <summary>
    ''' The title text reads "RPMS - Login" in Vietnamese and becomes the head's first child.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim title As New HtmlTitle()
        Dim parser As IParserAccessor = title
        parser.AddParsedSubObject(New LiteralControl("RPMS - Đăng nhập"))
        Return title
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        Dim head As New HtmlHead("head")
        Dim title As HtmlTitle = Me.__BuildControl__control3()
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(title)
        ' Adds a block of head markup read from the page's string resource. This works only after
        ' SetStringResourcePointer has run in FrameworkInitialize.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23800, 2298, True))
        Return head
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTextBox3() As TextBox
        Dim textBox As New TextBox()
        Me.TextBox3 = textBox
        ' The skin is applied before the properties below, so the values set here override any
        ' stylesheet skin values.
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "TextBox3"
        textBox.CssClass = "asp-textbox"
        CType(textBox, IAttributeAccessor).SetAttribute("placeholder", "Tên đăng nhập")
        ' This only renders a maxlength attribute of 12, the same limit the password box uses.
        textBox.MaxLength = 12
        Return textBox
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTextBox2() As TextBox
        Dim textBox As New TextBox()
        Me.TextBox2 = textBox
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "TextBox2"
        textBox.CssClass = "asp-textbox"
        ' Password mode stops the typed value from being written back into the page after a
        ' postback.
        textBox.TextMode = TextBoxMode.Password
        CType(textBox, IAttributeAccessor).SetAttribute("placeholder", "Mật khẩu")
        textBox.MaxLength = 12
        Return textBox
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlButton1() As Button
        Dim button As New Button()
        Me.Button1 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "Button1"
        button.CssClass = "asp-button"
        button.Text = "Đăng nhập"
        Return button
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As Label
        Dim label As New Label()
        Me.Label1 = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "Label1"
        label.ForeColor = System.Drawing.Color.Red
        label.Font.Size = FontUnit.Small
        ' The label starts hidden, so it renders nothing until Visible is set to True.
        label.Visible = False
        Return label
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLinkButton2() As LinkButton
        Dim linkButton As New LinkButton()
        Me.LinkButton2 = linkButton
        linkButton.ApplyStyleSheetSkin(Me)
        linkButton.ID = "LinkButton2"
        Dim parser As IParserAccessor = linkButton
        parser.AddParsedSubObject(New LiteralControl("Quên mật khẩu"))
        Return linkButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLinkButton3() As LinkButton
        Dim linkButton As New LinkButton()
        Me.LinkButton3 = linkButton
        linkButton.ApplyStyleSheetSkin(Me)
        linkButton.ID = "LinkButton3"
        Dim parser As IParserAccessor = linkButton
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           Tạo tài khoản" & vbCrLf & "        "))
        ' Removing the handler before adding it keeps exactly one subscription, even if this
        ' method runs twice for the same link button.
        RemoveHandler linkButton.Click, AddressOf Me.LinkButton3_Click
        AddHandler linkButton.Click, AddressOf Me.LinkButton3_Click
        Return linkButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim form As New HtmlForm()
        Me.form1 = form
        form.ID = "form1"
        Dim userNameBox, passwordBox As TextBox
        Dim loginButton As Button
        Dim messageLabel As Label
        Dim forgotLink, registerLink As LinkButton
        Dim parser As IParserAccessor = form
        ' Children are appended in render order: resource markup, username box, password box,
        ' button, the label inside a div, then the two links inside the links div.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26098, 999, False))
        userNameBox = Me.__BuildControlTextBox3()
        parser.AddParsedSubObject(userNameBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        passwordBox = Me.__BuildControlTextBox2()
        parser.AddParsedSubObject(passwordBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        loginButton = Me.__BuildControlButton1()
        parser.AddParsedSubObject(loginButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div>" & vbCrLf & "                    "))
        messageLabel = Me.__BuildControlLabel1()
        parser.AddParsedSubObject(messageLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div class=""links"" style=""color: #FF0000; font-weight: bold;"">" & vbCrLf & "                    "))
        forgotLink = Me.__BuildControlLinkButton2()
        parser.AddParsedSubObject(forgotLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <!-- Nút LinkButton để mở form đăng ký -->" & vbCrLf & "        "))
        registerLink = Me.__BuildControlLinkButton3()
        parser.AddParsedSubObject(registerLink)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    "))
        Return form
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As login_aspx)
        ' Culture is set before any control is created, so values in the tree that depend on
        ' culture use it.
        Me.InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = Me.__BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        form = Me.__BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>"))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' This call must come before __BuildControlTree, because every resource-based literal
        ' reads through this pointer, counting offsets from zero.
        Me.SetStringResourcePointer(login_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(login_aspx.__fileDependencies)
        ' Marks the request so that its form, query string and cookie values are checked for
        ' dangerous input when they are first read.
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns a fixed value, so the base page sees the same value for every instance of this
        ' type.
        Return 1706641502
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Only delegates to the base class, which runs the page life cycle, including
        ' FrameworkInitialize.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
