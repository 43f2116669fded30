' Builds the page's control tree in code: a head holding a title, a viewport tag and two
' stylesheet links, then a form with a script manager, a breadcrumb, an update panel that wraps
' three image buttons and a paged, selectable grid, and a hidden block with a text box and a
' label. FrameworkInitialize drives the build: it points the page at its string resource, builds
' the tree top-down through the __BuildControl helpers, then registers file dependencies and turns
' on request validation. Each helper that makes a named control also stores it in the matching
' field of the base class, so event code there can reach it. The head's custom render method
' writes a client script that embeds the grid's client ID.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class chiphi_aspx
        Inherits RPMS.Chiphi
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across all instances: set once by the first constructed page, then reused by
        ''' every later request.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Set before the first-time check so ReadStringResource and the dependency wrapping
            ' below resolve against this page's path.
            Me.AppRelativeVirtualPath = "~/Chiphi.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(0) As String
                dependencies(0) = "~/Chiphi.aspx"
                ' The page itself is its only dependency, so a change to that one file is what
                ' invalidates the page.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so this allows a request to run for a very
            ' long time before the server stops it.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' False means handlers are not found and attached by method name; events fire only for
        ''' handlers the code attaches itself.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As System.Web.HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlTitle() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            ' The title text goes in as a parsed literal child, so it renders as written inside
            ' the title element.
            parser.AddParsedSubObject(New LiteralControl("Doanh Thu"))
            Return title
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlViewportMeta() As HtmlMeta
            Dim meta As New HtmlMeta()
            meta.Name = "viewport"
            meta.Content = "width=device-width, initial-scale=1"
            Return meta
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlBootstrapLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/css/bootstrap.min.css"
            ' "rel" goes through the attribute accessor as a raw attribute on the rendered link
            ' tag.
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlFontAwesomeLink() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "https://cdnjs.cloudflare.com/ajax/libs/font-awesome/6.4.0/css/all.min.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead() As HtmlHead
            Dim headControl As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControlTitle()
            Dim meta As HtmlMeta
            Dim bootstrapLink, fontAwesomeLink As HtmlLink
            Dim parser As IParserAccessor = headControl
            parser.AddParsedSubObject(title)
            meta = __BuildControlViewportMeta()
            parser.AddParsedSubObject(meta)
            bootstrapLink = __BuildControlBootstrapLink()
            parser.AddParsedSubObject(bootstrapLink)
            fontAwesomeLink = __BuildControlFontAwesomeLink()
            parser.AddParsedSubObject(fontAwesomeLink)
            ' Rendering is handed to __RenderHead, so the head's output is that method's output
            ' and not the default child-by-child render.
            headControl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderHead))
            Return headControl
        End Function

        Private Sub __RenderHead(ByVal writer As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Indexes 0 to 3 rely on the add order in __BuildControlHead (title, viewport meta,
            ' then the two links); reordering those adds without changing these lines would render
            ' the head out of order.
            parameterContainer.Controls(0).RenderControl(writer)
            parameterContainer.Controls(1).RenderControl(writer)
            parameterContainer.Controls(2).RenderControl(writer)
            parameterContainer.Controls(3).RenderControl(writer)
            writer.Write(vbLf & "    <script type=""text/javascript"">" & vbLf &
                "        function SelectRow(row) {" & vbCrLf &
                "            var grid = document.getElementById('")
            ' The grid's ClientID is written into the script so getElementById finds the grid
            ' after naming containers change its ID; GridView1 must already be assigned by the
            ' update panel's template when the head renders.
            writer.Write(GridView1.ClientID)
            ' The rest of the script is copied from the page's string resource at this offset and
            ' length, which is why FrameworkInitialize must set the resource pointer before
            ' rendering.
            Me.WriteUTF8ResourceString(writer, 27097, 651, False)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ' Stored in the field before any other setup so the base class can reach the manager
            ' by name.
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton1() As LinkButton
            Dim button As New LinkButton()
            LinkButton1 = button
            ' The stylesheet theme is applied before the properties below, so the values set here
            ' win over any theme value.
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton1"
            button.CssClass = "text-decoration-none"
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(New LiteralControl("Trang chủ"))
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton2() As LinkButton
            Dim button As New LinkButton()
            LinkButton2 = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton2"
            button.CssClass = "fw-bold text-decoration-none"
            ' The inline color together with fw-bold marks this breadcrumb entry as the current
            ' page.
            button.ForeColor = System.Drawing.Color.FromArgb(0, 102, 255)
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(New LiteralControl("Chi phí"))
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImageButton1() As ImageButton
            Dim button As New ImageButton()
            ImageButton1 = button
            ' Linking the button to this page lets "~/" in ImageUrl resolve from the page's
            ' location.
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "ImageButton1"
            button.ImageUrl = "~/add-button.png"
            button.AlternateText = "Thêm"
            button.CssClass = "btn btn-outline-primary"
            button.Height = New Unit(50.0R, UnitType.Pixel)
            button.Width = New Unit(60.0R, UnitType.Pixel)
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImageButton4() As ImageButton
            Dim button As New ImageButton()
            ImageButton4 = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "ImageButton4"
            button.ImageUrl = "~/Icon/printer.png"
            button.AlternateText = "Chỉnh sửa"
            button.CssClass = "btn btn-outline-secondary"
            button.Height = New Unit(50.0R, UnitType.Pixel)
            button.Width = New Unit(60.0R, UnitType.Pixel)
            button.OnClientClick = ""
            ' These attributes render as-is, so on the client Bootstrap opens the element with id
            ' createModal; while Visible is False the button is not rendered at all.
            CType(button, IAttributeAccessor).SetAttribute("data-bs-toggle", "modal")
            CType(button, IAttributeAccessor).SetAttribute("data-bs-target", "#createModal")
            button.Visible = False
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImageButton2() As ImageButton
            Dim button As New ImageButton()
            ImageButton2 = button
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "ImageButton2"
            button.ImageUrl = "~/Icon/delete.png"
            button.AlternateText = "xóa"
            button.CssClass = "btn btn-outline-success"
            button.Height = New Unit(50.0R, UnitType.Pixel)
            button.Width = New Unit(60.0R, UnitType.Pixel)
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildHeaderStyle(ByVal style As TableItemStyle)
            style.CssClass = "table-primary"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildRowStyle(ByVal style As TableItemStyle)
            style.CssClass = "table-light"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildAlternatingRowStyle(ByVal style As TableItemStyle)
            style.CssClass = "table-white"
        End Sub

        ''' <summary>
        ''' Sets explicit colors and bold text rather than a CSS class, so a selected row keeps this
        ''' look whatever row or alternating class it also has.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildSelectedRowStyle(ByVal style As TableItemStyle)
            style.BackColor = System.Drawing.Color.FromArgb(208, 235, 255)
            style.ForeColor = System.Drawing.Color.FromArgb(33, 37, 41)
            style.Font.Bold = True
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlGridView1() As GridView
            Dim grid As New GridView()
            GridView1 = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "GridView1"
            ' 100 percent of its container, with Bootstrap table classes handling borders and
            ' hover.
            grid.Width = New Unit(100.0R, UnitType.Percentage)
            grid.CssClass = "table table-bordered table-hover m-0"
            grid.AllowPaging = True
            grid.PagerSettings.Mode = PagerButtons.Numeric
            grid.PagerStyle.HorizontalAlign = HorizontalAlign.Center
            grid.EnableViewState = True
            ' With "ID" as the only key, each row's ID value is kept in DataKeys, so the selected
            ' row's key can be read on postback without reading cell text.
            Dim keyNames(0) As String
            keyNames(0) = "ID"
            grid.DataKeyNames = keyNames
            ' Adds a Select link column; clicking it posts back and the row then takes the
            ' SelectedRowStyle set below.
            grid.AutoGenerateSelectButton = True
            __BuildHeaderStyle(grid.HeaderStyle)
            __BuildRowStyle(grid.RowStyle)
            __BuildAlternatingRowStyle(grid.AlternatingRowStyle)
            __BuildSelectedRowStyle(grid.SelectedRowStyle)
            Return grid
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildUpdatePanelContent(ByVal container As Control)
            Dim addButton, printButton, deleteButton As ImageButton
            Dim grid As GridView
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbLf &
                "            <!-- Nút hành động -->" & vbLf &
                "            <div class=""d-flex justify-content-start gap-2 mb-2"" style=""text-align: left;  margin-left: 5%;"">" & vbLf &
                "               " & vbLf &
                "    "))
            addButton = __BuildControlImageButton1()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    "))
            printButton = __BuildControlImageButton4()
            parser.AddParsedSubObject(printButton)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    "))
            deleteButton = __BuildControlImageButton2()
            parser.AddParsedSubObject(deleteButton)
            ' Markup between the buttons and the grid is taken from the page's string resource;
            ' the closing div tags after the grid close what that markup opens.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27748, 318, True))
            grid = __BuildControlGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbLf &
                "                       </div>" & vbLf &
                "                </div>" & vbLf &
                "            </div>" & vbLf &
                "        </div>" & vbCrLf &
                "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            ' The content is built through a template delegate rather than added now, so the
            ' buttons and the grid exist only after the panel instantiates its template.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildUpdatePanelContent))
            panel.ID = "UpdatePanel1"
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTextBoxan1() As TextBox
            Dim box As New TextBox()
            TextBoxan1 = box
            box.ApplyStyleSheetSkin(Me)
            box.ID = "TextBoxan1"
            box.CssClass = "form-control"
            Return box
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabeluseran() As Label
            Dim userLabel As New Label()
            Labeluseran = userLabel
            userLabel.ApplyStyleSheetSkin(Me)
            userLabel.ID = "Labeluseran"
            userLabel.Text = "Label"
            ' Visible False keeps the label out of the HTML entirely, while the text box next to
            ' it is sent to the browser and only hidden by the d-none wrapper.
            userLabel.Visible = False
            Return userLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim manager As ScriptManager
            Dim homeLink, costLink As LinkButton
            Dim panel As UpdatePanel
            Dim box As TextBox
            Dim userLabel As Label
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbLf & "        "))
            ' The script manager is added ahead of the update panel because the panel needs a
            ' manager placed before it on the page.
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbLf &
                "       " & vbLf &
                "        <div class=""container py-4"">" & vbLf &
                "            <!-- Breadcrumb -->" & vbLf &
                "            <nav aria-label=""breadcrumb"">" & vbLf &
                "                <ol class=""breadcrumb bg-light p-2 rounded"">" & vbLf &
                "                    <li class=""breadcrumb-item"">" & vbLf &
                "                        "))
            homeLink = __BuildControlLinkButton1()
            parser.AddParsedSubObject(homeLink)
            parser.AddParsedSubObject(New LiteralControl(vbLf &
                "                    </li>" & vbLf &
                "                    <li class=""breadcrumb-item active"" aria-current=""page"">" & vbLf &
                "                        "))
            costLink = __BuildControlLinkButton2()
            parser.AddParsedSubObject(costLink)
            parser.AddParsedSubObject(New LiteralControl(vbLf &
                "                    </li>" & vbLf &
                "                </ol>" & vbLf &
                "            </nav>" & vbLf &
                "            </div>" & vbLf &
                "            <!-- Tiêu đề -->" & vbLf &
                "            <div class=""text-center mb-4"">" & vbLf &
                "                <h1 class=""display-5 fw-bold text-dark"">Chi phí</h1>" & vbLf &
                "            </div>" & vbLf &
                "    "))
            ' The panel lies outside the breadcrumb container, so partial updates touch only the
            ' buttons and the grid, not the breadcrumb or heading.
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf &
                "        " & vbCrLf &
                "             <!-- Thông tin người dùng (ẩn) -->" & vbLf &
                "            <div class=""d-none"">" & vbLf &
                "                "))
            box = __BuildControlTextBoxan1()
            parser.AddParsedSubObject(box)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "                "))
            userLabel = __BuildControlLabeluseran()
            parser.AddParsedSubObject(userLabel)
            ' Closes the hidden d-none block opened in the literal above.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbLf & "            </div>" & vbCrLf & "    "))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal page As chiphi_aspx)
            ' Culture is set before any controls exist, so everything built below sees the
            ' request's culture.
            Me.InitializeCulture()
            Dim headControl As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = page
            ' The leading line breaks are written as-is, so the response begins with blank lines
            ' before the doctype.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf &
                "<!DOCTYPE html>" & vbLf &
                "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbLf))
            headControl = __BuildControlHead()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbLf &
                "<body style=""background-color: #f8f9fa;"">" & vbLf &
                "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on validation of request input, so later reads of form, query or cookie values
            ' are checked by the framework.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1397068224
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
