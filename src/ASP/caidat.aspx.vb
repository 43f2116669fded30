' Builds the control tree of the caidat settings page on top of the RPMS.caidat base page. The
' page has a Bootstrap head and a form with two breadcrumb link buttons, three read-only text
' boxes, three editable boxes, a file upload with a QR image, and hidden labels; the Bootstrap
' script follows the form. Each builder creates one control, stores it in the inherited member of
' the same name, applies the stylesheet skin and then sets its properties. __BuildControlform1
' calls the builders in markup order between literal HTML. The constructor caches the string
' resource and dependency list once, and FrameworkInitialize uses them; only LinkButton5 gets a
' click handler here.
Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class caidat_aspx
        Inherits RPMS.caidat
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' These fields are shared across all instances and requests; the first constructor fills
        ''' them and every later page object reuses them.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/caidat.aspx"
            ' Only the first instance reads the resource and builds the dependency array; the
            ' guard keeps later requests from repeating that work.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(0) As String
                dependencies(0) = "~/caidat.aspx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' This is set on every instance, not just inside the one-time block; HttpServerUtility
            ' takes the value in seconds.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' False disables name-based event wiring, which is why LinkButton5's Click is attached by
        ''' hand in its builder instead of by method name.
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
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Cài đặt"))
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As System.Web.UI.HtmlControls.HtmlLink
            Dim link As New System.Web.UI.HtmlControls.HtmlLink()
            link.Href = "https://cdn.jsdelivr.net/npm/bootstrap@5.3.2/dist/css/bootstrap.min.css"
            ' HtmlLink has no Rel property, so rel is set as a plain attribute through
            ' IAttributeAccessor.
            CType(link, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlHead
            ' Render order inside the head is the title, a comment literal, the Bootstrap
            ' stylesheet link, and then a literal read from the string resource.
            Dim head As New System.Web.UI.HtmlControls.HtmlHead("head")
            Dim title As System.Web.UI.HtmlControls.HtmlTitle = Me.__BuildControl__control3()
            Dim cssLink As System.Web.UI.HtmlControls.HtmlLink
            Dim parser As System.Web.UI.IParserAccessor = head
            parser.AddParsedSubObject(title)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "    <!-- Bootstrap CSS -->" & vbLf & "    "))
            cssLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(cssLink)
            ' This literal reads from the resource set by SetStringResourcePointer in
            ' FrameworkInitialize, so it cannot be built before that call.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20356, 293, False))
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton2() As System.Web.UI.WebControls.LinkButton
            Dim button As New System.Web.UI.WebControls.LinkButton()
            ' The button is assigned to the inherited LinkButton2 member first, so base page code
            ' works with the control that is actually in the tree.
            LinkButton2 = button
            ' The skin is applied before the properties below, so the ID, CssClass and text set
            ' here win over any skin values.
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton2"
            button.CssClass = "text-decoration-none"
            Dim parser As System.Web.UI.IParserAccessor = button
            ' No Click handler is attached in this class, so any response to this breadcrumb link
            ' has to come from the base page.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Trang chủ"))
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton3() As System.Web.UI.WebControls.LinkButton
            Dim button As New System.Web.UI.WebControls.LinkButton()
            LinkButton3 = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton3"
            button.CssClass = "text-decoration-none"
            Dim parser As System.Web.UI.IParserAccessor = button
            ' Same pattern as LinkButton2: link text only, with no handler attached here.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Cài đặt"))
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTextBox4() As System.Web.UI.WebControls.TextBox
            Dim textBox As New System.Web.UI.WebControls.TextBox()
            TextBox4 = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox4"
            textBox.CssClass = "form-control"
            ' Because the box is ReadOnly, text the user changes in the browser is not loaded back
            ' into Text on postback, so the box only shows what server code puts in it.
            textBox.ReadOnly = True
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTextBox5() As System.Web.UI.WebControls.TextBox
            Dim textBox As New System.Web.UI.WebControls.TextBox()
            TextBox5 = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox5"
            ' The markup labels this box Email; like TextBox4 it is read-only.
            textBox.CssClass = "form-control"
            textBox.ReadOnly = True
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTextBox6() As System.Web.UI.WebControls.TextBox
            Dim textBox As New System.Web.UI.WebControls.TextBox()
            TextBox6 = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox6"
            ' The markup labels this box as the phone number; it is the last of the three
            ' read-only boxes.
            textBox.CssClass = "form-control"
            textBox.ReadOnly = True
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton4() As System.Web.UI.WebControls.LinkButton
            Dim button As New System.Web.UI.WebControls.LinkButton()
            LinkButton4 = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton4"
            button.CssClass = "btn btn-warning"
            Dim parser As System.Web.UI.IParserAccessor = button
            ' The button is styled as a warning button but gets no Click handler here, so the base
            ' page decides what it does.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Đổi mật khẩu"))
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTextBox1() As System.Web.UI.WebControls.TextBox
            Dim textBox As New System.Web.UI.WebControls.TextBox()
            TextBox1 = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox1"
            textBox.CssClass = "form-control"
            ' MaxLength 50 renders as the input's maxlength attribute, a limit the browser
            ' enforces while typing; server code still receives whatever is posted.
            textBox.MaxLength = 50
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTextBox2() As System.Web.UI.WebControls.TextBox
            Dim textBox As New System.Web.UI.WebControls.TextBox()
            TextBox2 = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox2"
            textBox.CssClass = "form-control"
            ' The markup labels this box as the bank; it has the same 50-character browser limit
            ' as TextBox1.
            textBox.MaxLength = 50
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTextBox3() As System.Web.UI.WebControls.TextBox
            Dim textBox As New System.Web.UI.WebControls.TextBox()
            TextBox3 = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox3"
            textBox.CssClass = "form-control"
            ' The markup labels this box as the account holder name; it is the third editable box
            ' with the same limit.
            textBox.MaxLength = 50
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As System.Web.UI.WebControls.Label
            Dim label As New System.Web.UI.WebControls.Label()
            Label1 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label1"
            ' The label starts with the text "linkanh" and Visible False, so it is not rendered.
            ' It still stays in the control tree, and server code can read or change its Text and
            ' Visible.
            label.Text = "linkanh"
            label.Visible = False
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlFileUpload1() As System.Web.UI.WebControls.FileUpload
            Dim upload As New System.Web.UI.WebControls.FileUpload()
            FileUpload1 = upload
            upload.ApplyStyleSheetSkin(Me)
            upload.ID = "FileUpload1"
            ' A posted file is only available during the postback that carries it; the control
            ' keeps nothing between requests.
            upload.CssClass = "form-control"
            Return upload
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As System.Web.UI.WebControls.Image
            Dim image As New System.Web.UI.WebControls.Image()
            Image1 = image
            image.ApplyStyleSheetSkin(Me)
            image.ID = "Image1"
            image.CssClass = "img-fluid rounded"
            ' Height and Width become an inline 200-pixel size on the rendered img element, in
            ' addition to the Bootstrap classes.
            image.Height = New System.Web.UI.WebControls.Unit(200.0R, System.Web.UI.WebControls.UnitType.Pixel)
            image.Width = New System.Web.UI.WebControls.Unit(200.0R, System.Web.UI.WebControls.UnitType.Pixel)
            Return image
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton5() As System.Web.UI.WebControls.LinkButton
            Dim button As New System.Web.UI.WebControls.LinkButton()
            LinkButton5 = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton5"
            button.CssClass = "btn btn-warning"
            Dim parser As System.Web.UI.IParserAccessor = button
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Cập nhật mới"))
            ' On this freshly created button the removal finds nothing; the pair makes sure
            ' LinkButton5_Click is subscribed exactly once.
            RemoveHandler button.Click, AddressOf Me.LinkButton5_Click
            ' LinkButton5_Click is a member of the page, not of this file, and it runs when this
            ' button's postback event is raised.
            AddHandler button.Click, AddressOf Me.LinkButton5_Click
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlButtonSave() As System.Web.UI.WebControls.Button
            Dim button As New System.Web.UI.WebControls.Button()
            ButtonSave = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "ButtonSave"
            button.Text = "Lưu thay đổi"
            button.CssClass = "btn btn-primary"
            ' The button is hidden and has no Click handler attached here, so it renders only if
            ' server code sets Visible to True.
            button.Visible = False
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabeluseridan() As System.Web.UI.WebControls.Label
            Dim label As New System.Web.UI.WebControls.Label()
            Labeluseridan = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Labeluseridan"
            label.Text = "Label"
            ' The label is hidden from the start and holds the placeholder text "Label"; server
            ' code can use it as per-page storage that is never sent as visible markup.
            label.Visible = False
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim form As New System.Web.UI.HtmlControls.HtmlForm()
            ' The form is stored in the inherited form1 member before its children are added,
            ' matching the pattern the other builders use.
            form1 = form
            form.ID = "form1"
            Dim parser As System.Web.UI.IParserAccessor = form
            ' Children are appended in markup order: breadcrumb, read-only details block,
            ' LinkButton4, editable block with upload and image, LinkButton5, ButtonSave, and
            ' finally the hidden user label. Literals carry the HTML between the controls.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "        <div class=""container py-4"">" & vbLf & "            <!-- Breadcrumb -->" & vbLf & "            <nav aria-label=""breadcrumb"">" & vbLf & "                <ol class=""breadcrumb bg-light p-2 rounded"">" & vbLf & "                    <li class=""breadcrumb-item"">" & vbLf & "                        "))
            parser.AddParsedSubObject(Me.__BuildControlLinkButton2())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                    </li>" & vbLf & "                    <li class=""breadcrumb-item active fw-bold"" aria-current=""page"">" & vbLf & "                        "))
            parser.AddParsedSubObject(Me.__BuildControlLinkButton3())
            ' A large fixed HTML block comes from the string resource, not an inline literal; it
            ' sits between the breadcrumb and TextBox4.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20649, 1140, False))
            parser.AddParsedSubObject(Me.__BuildControlTextBox4())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                            </div>" & vbLf & "                            <div class=""mb-3"">" & vbLf & "                                <label for=""TextBox5"" class=""form-label"">Email</label>" & vbLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlTextBox5())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                            </div>" & vbLf & "                            <div class=""mb-3"">" & vbLf & "                                <label for=""TextBox6"" class=""form-label"">Số điện thoại</label>" & vbLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlTextBox6())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                            </div>" & vbLf & "                            "))
            parser.AddParsedSubObject(Me.__BuildControlLinkButton4())
            ' Another resource-backed block separates the read-only section from the editable
            ' TextBox1 section.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21789, 904, False))
            parser.AddParsedSubObject(Me.__BuildControlTextBox1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                            </div>" & vbLf & "                            <div class=""mb-3"">" & vbLf & "                                <label for=""TextBox2"" class=""form-label"">Ngân hàng</label>" & vbLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlTextBox2())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                            </div>" & vbLf & "                            <div class=""mb-3"">" & vbLf & "                                <label for=""TextBox3"" class=""form-label"">Tên chủ tài khoản</label>" & vbLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlTextBox3())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "                            </div>" & vbLf & "                            <div class=""mb-3"">" & vbLf & "                               <label for=""Image1"" class=""form-label"">Hình ảnh QR</label>" & vbLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlLabel1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlFileUpload1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                "))
            parser.AddParsedSubObject(Me.__BuildControlImage1())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                " & vbCrLf & "                            </div>" & vbCrLf & "                            "))
            parser.AddParsedSubObject(Me.__BuildControlLinkButton5())
            ' The last resource-backed block sits between LinkButton5 and the hidden ButtonSave.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22693, 1107, False))
            parser.AddParsedSubObject(Me.__BuildControlButtonSave())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "            </div>" & vbLf & "       " & vbLf & "        </div>" & vbLf & "        <div>" & vbCrLf & "             "))
            parser.AddParsedSubObject(Me.__BuildControlLabeluseridan())
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbLf & "    "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As caidat_aspx)
            ' Culture is initialized before the head or form is created.
            Me.InitializeCulture()
            Dim head As System.Web.UI.HtmlControls.HtmlHead
            Dim form As System.Web.UI.HtmlControls.HtmlForm
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' The document prologue, head, body opening, form and closing script are appended in
            ' this order, and the page renders them the same way.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbLf & "<!DOCTYPE html>" & vbLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbLf))
            head = Me.__BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & "<body>" & vbLf & "    "))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            ' The Bootstrap script bundle is emitted after the form, just before the closing body
            ' tag.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbLf & vbLf & "    <!-- Bootstrap JS -->" & vbLf & "    <script src=""https://cdn.jsdelivr.net/npm/bootstrap@5.3.2/dist/js/bootstrap.bundle.min.js""></script>" & vbLf & "</body>" & vbLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The pointer must be set before the tree is built, because the form and head builders
            ' create literals that read from this resource.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for this request, so posted form values are checked when
            ' first read, including the text box values.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a fixed value for this page type, independent of any request or instance
            ' state.
            Return 1458699361
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
