Imports System.Collections.Specialized
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Runnable page class for ~/Thongso.aspx. It builds the whole control tree in code on top of
    ''' RPMS.Thongso, which supplies the named members assigned below, such as ListView1 and the
    ''' New* text boxes. FrameworkInitialize builds a head, then a form holding a ListView of room
    ''' cards plus a create form whose footer markup targets a Bootstrap modal. The render delegate
    ''' then writes the surrounding HTML and the client scripts. Implementing IRequiresSessionState
    ''' gives every request read-write session state.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope>
    Public Class thongso_aspx
        Inherits RPMS.Thongso
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance in the application domain: false until the first constructor
        ''' has loaded the string resource and file dependencies, after which later instances reuse
        ''' both.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource once read. FrameworkInitialize points each instance at
        ''' it, and every CreateResourceBasedLiteralControl and WriteUTF8ResourceString call below
        ''' slices its markup out of it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped dependency list containing only ~/Thongso.aspx. AddWrappedFileDependencies
        ''' attaches it to each instance so the page is tied to that file.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode>
        Public Sub New()
            ' Set on every instance, before the shared one-time setup, so resource and dependency
            ' lookups can resolve app-relative paths.
            Me.AppRelativeVirtualPath = "~/Thongso.aspx"
            ' Only the first constructed instance does this setup; later instances skip straight
            ' to the script timeout because the three shared fields are already filled.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies As String() = New String(0) {}
                dependencies(0) = "~/Thongso.aspx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' The timeout is in seconds, and the runtime applies it only when the application is
            ' not running in debug mode.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                ' The cast needs the configured profile type to be DefaultProfile or derive from
                ' it; any other profile type makes this getter throw InvalidCastException.
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                ' Returning False turns off automatic wiring of Page_Load-style methods by name,
                ' so any page event handler has to be attached explicitly.
                Return False
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As System.Web.HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            ' The title text is a fixed literal, so the browser tab shows the same caption on
            ' every request, regardless of data.
            parser.AddParsedSubObject(New LiteralControl("Thông số phòng"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/css/bootstrap.min.css"
            ' The rel attribute goes through IAttributeAccessor because HtmlLink has no typed
            ' property for it. Without rel="stylesheet" the Bootstrap CSS that every class name on
            ' this page depends on would not be applied.
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control2() As HtmlHead
            ' Passing "head" as the tag name makes the control render a head element. The order of
            ' children below fixes the order inside it: title, then stylesheet link, then a markup
            ' block taken from the string resource.
            Dim ctrl As New HtmlHead("head")
            Dim titleControl As HtmlTitle = __BuildControl__control3()
            Dim linkControl As HtmlLink
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(titleControl)
            linkControl = __BuildControl__control4()
            parser.AddParsedSubObject(linkControl)
            ' Appends a block of head markup copied from the page's string resource by offset and
            ' length. This only works after SetStringResourcePointer has run in
            ' FrameworkInitialize.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11360, 742, False))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLinkButton1() As LinkButton
            Dim ctrl As New LinkButton()
            ' Stores the control in the inherited LinkButton1 member so page code can reach it
            ' directly instead of searching for it by ID.
            LinkButton1 = ctrl
            ' Applies the StyleSheetTheme skin first, so the explicit settings that follow
            ' override any skin value. Every builder below keeps this same order.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton1"
            ctrl.Font.Underline = False
            Dim parser As IParserAccessor = ctrl
            ' The link text is a child literal. A LinkButton posts back when clicked, so any click
            ' handling happens on the server.
            parser.AddParsedSubObject(New LiteralControl("Trang chủ"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control6() As PlaceHolder
            Dim ctrl As New PlaceHolder()
            ' Setting TemplateControl ties the placeholder to this page so the ListView can find
            ' it by ID when it instantiates the layout template.
            ctrl.TemplateControl = Me
            ' The ListView looks for a control with exactly this ID in its layout and replaces it
            ' with the rendered groups. Renaming it breaks rendering unless the ListView's
            ' GroupPlaceholderID is changed to match.
            ctrl.ID = "groupPlaceholder"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control5(__ctrl As Control)
            Dim placeHolderControl As PlaceHolder
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""row row-cols-1 row-cols-md-3 g-4"">" & vbCrLf & "                        "))
            placeHolderControl = __BuildControl__control6()
            parser.AddParsedSubObject(placeHolderControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control8() As PlaceHolder
            Dim ctrl As New PlaceHolder()
            ctrl.TemplateControl = Me
            ' Each group template must contain a control with this ID; the ListView swaps it for
            ' the items of that group.
            ctrl.ID = "itemPlaceholder"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control7(__ctrl As Control)
            Dim placeHolderControl As PlaceHolder
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            placeHolderControl = __BuildControl__control8()
            parser.AddParsedSubObject(placeHolderControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control10() As DataBoundLiteralControl
            ' Two static strings and one bound slot render interleaved as static 0, bound 0,
            ' static 1. That produces the card header opening, the room name, and the start of the
            ' corner area where the delete button goes.
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                   <div class=""col"">" & vbCrLf & "        <div class=""card h-100 border-primary"">" & vbCrLf & "           <div class=""card-header bg-primary text-white fw-bold d-flex justify-content-between align-items-center position-relative"" style=""font-size: x-large;"">" & vbLf & "    <div class=""w-100 text-center"">Phòng ")
            ctrl.SetStaticString(1, "</div>" & vbLf & "    <div class=""position-absolute end-0 top-50 translate-middle-y me-2"">" & vbLf & "        ")
            ' The handler runs each time the item is data-bound. That happens on the initial bind
            ' and after any later DataBind, not on postbacks that restore the item from view
            ' state.
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control10
            Return ctrl
        End Function

        Public Sub __DataBind__control10(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, ListViewDataItem)
            ' Eval reads the Phong field of the current data item, and a null or DBNull value
            ' becomes an empty string through Convert.ToString. HTML-encoding makes a room name
            ' containing markup characters display as text instead of being parsed.
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Phong"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control11() As ImageButton
            Dim ctrl As New ImageButton()
            ' TemplateControl makes the "~/Icon/clear.png" ImageUrl resolve against this page's
            ' directory.
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DeleteButton"
            ctrl.ImageUrl = "~/Icon/clear.png"
            ctrl.CssClass = "btn btn-sm"
            ' "xoa" is not one of the ListView's built-in command names, so no automatic delete
            ' happens. The click reaches the server only as an ItemCommand carrying this name and
            ' the item's data key.
            ctrl.CommandName = "xoa"
            ctrl.ToolTip = "Xóa phòng"
            Dim size As Unit = New Unit(30.0, UnitType.Pixel)
            ctrl.Height = size
            size = New Unit(40.0, UnitType.Pixel)
            ctrl.Width = size
            ' The browser's confirm dialog returns false when the user cancels. Returning that
            ' value stops the image button's postback, so nothing reaches the server.
            ctrl.OnClientClick = "return confirm('Bạn có chắc chắn muốn xóa không?');"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control12() As DataBoundLiteralControl
            ' Nine static strings and eight bound slots render as static 0, bound 0, static 1,
            ' bound 1 … static 8. Each bound field therefore falls between its label markup and
            ' the closing tags. Static 6 is the single space between the water price and its unit.
            Dim ctrl As New DataBoundLiteralControl(9, 8)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbLf & "    </div>" & vbLf & "</div>" & vbCrLf & "            <div class=""card-body p-2"">" & vbCrLf & "                 <div class=""row mb-2"">" & vbCrLf & "                    <div class=""col-5 fw-semibold"">ID:</div>" & vbCrLf & "                    <div class=""col-6"">")
            ctrl.SetStaticString(1, "</div>" & vbCrLf & "                </div>" & vbCrLf & "                <div class=""row mb-2"">" & vbCrLf & "                    <div class=""col-5 fw-semibold"">Toà nhà:</div>" & vbCrLf & "                    <div class=""col-7"">")
            ctrl.SetStaticString(2, "</div>" & vbCrLf & "                </div>" & vbCrLf & "                <div class=""row mb-2"">" & vbCrLf & "                    <div class=""col-5 fw-semibold"">Giá thuê:</div>" & vbCrLf & "                    <div class=""col-7"">")
            ctrl.SetStaticString(3, " đồng</div>" & vbCrLf & "                </div>" & vbCrLf & "                <div class=""row mb-2"">" & vbCrLf & "                    <div class=""col-5 fw-semibold"">Đơn giá điện:</div>" & vbCrLf & "                    <div class=""col-7"">")
            ctrl.SetStaticString(4, " đồng</div>" & vbCrLf & "                </div>" & vbCrLf & "                <div class=""row mb-2"">" & vbCrLf & "                    <div class=""col-5 fw-semibold"">Số lượng:</div>" & vbCrLf & "                    <div class=""col-7"">")
            ctrl.SetStaticString(5, "</div>" & vbCrLf & "                </div>" & vbCrLf & "                <div class=""row mb-2"">" & vbCrLf & "                    <div class=""col-5 fw-semibold"">Đơn giá nước:</div>" & vbCrLf & "                    <div class=""col-7"">")
            ctrl.SetStaticString(6, " ")
            ctrl.SetStaticString(7, " </div>" & vbCrLf & "                </div>" & vbCrLf & "                <div class=""row mb-3"">" & vbCrLf & "                    <div class=""col-5 fw-semibold"">Ngày Thanh toán:</div>" & vbCrLf & "                    <div class=""col-7"">")
            ctrl.SetStaticString(8, "</div>" & vbCrLf & "                </div>" & vbCrLf & "                <div class=""text-end"">" & vbCrLf & "                    ")
            AddHandler ctrl.DataBinding, AddressOf __DataBind__control12
            Return ctrl
        End Function

        Public Sub __DataBind__control12(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, ListViewDataItem)
            ' The slots are filled in field order: ID, Toanha, Giathue, Dgiadien, Soluong,
            ' Dgianuoc, unit text and NgayTT. Each fills the slot that follows the static string
            ' with the same index.
            target.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("ID"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Toanha"), CultureInfo.CurrentCulture)))
            ' The three-argument Eval formats with {0:N0}: thousands separators and no decimals in
            ' the current culture. 3500000 becomes "3,500,000" under en-US and "3.500.000" under
            ' vi-VN. A null or DBNull price yields an empty string.
            target.SetDataBoundString(2, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Giathue", "{0:N0}"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Dgiadien", "{0:N0}"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Soluong"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(5, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("Dgianuoc", "{0:N0}"), CultureInfo.CurrentCulture)))
            ' A phuongthuc of "1" shows the per-person unit. Any other value, including "2" or a
            ' DBNull that converts to an empty string, shows the per-cubic-metre unit. Both
            ' outcomes are fixed literals, which is why this slot skips HtmlEncode.
            target.SetDataBoundString(6, Convert.ToString(IIf(Me.Eval("phuongthuc").ToString() = "1", "đồng/người", "đồng/m3"), CultureInfo.CurrentCulture))
            ' NgayTT is converted with the current culture and encoded like the other fields.
            target.SetDataBoundString(7, System.Web.HttpUtility.HtmlEncode(Convert.ToString(Me.Eval("NgayTT"), CultureInfo.CurrentCulture)))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control13() As Button
            Dim ctrl As New Button()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "EditButton"
            ' "Edit" is a built-in ListView command. Clicking it raises ItemEditing and, unless
            ' that is cancelled, switches this item to EditItemTemplate on the next bind.
            ctrl.CommandName = "Edit"
            ctrl.Text = "Sửa"
            ctrl.CssClass = "btn btn-warning btn-sm"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control9(__ctrl As Control)
            Dim headerLiteral As DataBoundLiteralControl = __BuildControl__control10()
            Dim deleteButton As ImageButton
            Dim bodyLiteral As DataBoundLiteralControl
            Dim editButton As Button
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(headerLiteral)
            deleteButton = __BuildControl__control11()
            parser.AddParsedSubObject(deleteButton)
            bodyLiteral = __BuildControl__control12()
            parser.AddParsedSubObject(bodyLiteral)
            editButton = __BuildControl__control13()
            parser.AddParsedSubObject(editButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control15() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' AssociatedControlID makes the Label render as an HTML label whose for attribute
            ' points at the control found by this ID in the same naming container.
            ctrl.AssociatedControlID = "IDLabel1"
            ctrl.CssClass = "form-label"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("ID:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control16() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "IDLabel1"
            ctrl.CssClass = "form-control form-control-sm"
            ' This Label only displays the ID; it is not read back by the extract method. The
            ' item's key comes from DataKeyNames instead.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control16
            Return ctrl
        End Function

        Public Sub __DataBinding__control16(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As Label = CType(sender, Label)
            container = CType(target.BindingContainer, ListViewDataItem)
            ' A null or DBNull ID shows as an empty label.
            target.Text = Convert.ToString(Me.Eval("ID"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control17() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AssociatedControlID = "PhongTextBox"
            ctrl.CssClass = "form-label"
            ctrl.Enabled = True
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Phòng:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control18() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PhongTextBox"
            ctrl.CssClass = "form-control form-control-sm"
            Dim size As Unit = New Unit(180.0, UnitType.Pixel)
            ctrl.Width = size
            ' A read-only TextBox ignores posted values and keeps the text from binding and view
            ' state. The room name extracted on update is therefore the value originally bound,
            ' whatever the browser sends.
            ctrl.ReadOnly = True
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control18
            Return ctrl
        End Function

        Public Sub __DataBinding__control18(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As TextBox = CType(sender, TextBox)
            container = CType(target.BindingContainer, ListViewDataItem)
            ' The guard skips assignment when there is no current data item, so the text box keeps
            ' whatever value it already holds rather than being cleared.
            If Me.Page.GetDataItem() IsNot Nothing Then target.Text = Convert.ToString(Me.Eval("Phong"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control19() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AssociatedControlID = "ToanhaTextBox"
            ctrl.CssClass = "form-label"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Tòa nhà:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control20() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ToanhaTextBox"
            ctrl.CssClass = "form-control form-control-sm"
            Dim size As Unit = New Unit(180.0, UnitType.Pixel)
            ctrl.Width = size
            ' Read-only like the room box, so the building name passes through update unchanged.
            ctrl.ReadOnly = True
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control20
            Return ctrl
        End Function

        Public Sub __DataBinding__control20(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As TextBox = CType(sender, TextBox)
            container = CType(target.BindingContainer, ListViewDataItem)
            If Me.Page.GetDataItem() IsNot Nothing Then target.Text = Convert.ToString(Me.Eval("Toanha"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control21() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AssociatedControlID = "GiathueTextBox"
            ctrl.CssClass = "form-label"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Giá thuê:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control22() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "GiathueTextBox"
            ctrl.CssClass = "form-control form-control-sm"
            Dim size As Unit = New Unit(180.0, UnitType.Pixel)
            ctrl.Width = size
            ' Editable, unlike the two boxes above: the user's text is read back as Giathue on
            ' update. It is not formatted on binding, so 3500000 appears without separators, and
            ' it has no validator in this template.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control22
            Return ctrl
        End Function

        Public Sub __DataBinding__control22(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As TextBox = CType(sender, TextBox)
            container = CType(target.BindingContainer, ListViewDataItem)
            If Me.Page.GetDataItem() IsNot Nothing Then target.Text = Convert.ToString(Me.Eval("Giathue"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control23() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AssociatedControlID = "DgiadienTextBox"
            ctrl.CssClass = "form-label"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Đơn giá điện:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control24() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DgiadienTextBox"
            ctrl.CssClass = "form-control form-control-sm"
            Dim size As Unit = New Unit(180.0, UnitType.Pixel)
            ctrl.Width = size
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control24
            Return ctrl
        End Function

        Public Sub __DataBinding__control24(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As TextBox = CType(sender, TextBox)
            container = CType(target.BindingContainer, ListViewDataItem)
            ' Binds the raw value without the N0 format used in display mode, so the edited text
            ' holds plain digits rather than culture-specific separators.
            If Me.Page.GetDataItem() IsNot Nothing Then target.Text = Convert.ToString(Me.Eval("Dgiadien"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control25() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AssociatedControlID = "SoluongTextBox"
            ctrl.CssClass = "form-label"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Số lượng:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control26() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SoluongTextBox"
            ctrl.CssClass = "form-control form-control-sm"
            Dim size As Unit = New Unit(180.0, UnitType.Pixel)
            ctrl.Width = size
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control26
            Return ctrl
        End Function

        Public Sub __DataBinding__control26(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As TextBox = CType(sender, TextBox)
            container = CType(target.BindingContainer, ListViewDataItem)
            If Me.Page.GetDataItem() IsNot Nothing Then target.Text = Convert.ToString(Me.Eval("Soluong"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control27() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AssociatedControlID = "DgianuocTextBox"
            ctrl.CssClass = "form-label"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Đơn giá nước:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control28() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DgianuocTextBox"
            ' The me-2 margin and the 80-pixel width leave room for the unit drop-down placed
            ' beside it in the same flex row.
            ctrl.CssClass = "form-control form-control-sm me-2"
            Dim size As Unit = New Unit(80.0, UnitType.Pixel)
            ctrl.Width = size
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As TextBox = CType(sender, TextBox)
            container = CType(target.BindingContainer, ListViewDataItem)
            If Me.Page.GetDataItem() IsNot Nothing Then target.Text = Convert.ToString(Me.Eval("Dgianuoc"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control31() As ListItem
            Dim item As New ListItem()
            item.Text = "đồng/người"
            ' Value "1" matches the check the display template uses to choose the per-person unit
            ' text.
            item.Value = "1"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control32() As ListItem
            Dim item As New ListItem()
            item.Text = "đồng/m3"
            ' Value "2" is the second unit choice. The display template treats every value other
            ' than "1" as this unit.
            item.Value = "2"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control30(__ctrl As ListItemCollection)
            Dim firstItem As ListItem = __BuildControl__control31()
            __ctrl.Add(firstItem)
            Dim secondItem As ListItem = __BuildControl__control32()
            __ctrl.Add(secondItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control29() As DropDownList
            Dim ctrl As New DropDownList()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DgianuocUnitDropDown"
            ctrl.CssClass = "form-select form-select-sm"
            Dim size As Unit = New Unit(120.0, UnitType.Pixel)
            ctrl.Width = size
            ' Items are added at build time, before data binding, so SelectedValue can be matched
            ' against them in the handler below.
            __BuildControl__control30(ctrl.Items)
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As DropDownList = CType(sender, DropDownList)
            container = CType(target.BindingContainer, ListViewDataItem)
            ' SelectedValue must equal one of the two item values. A phuongthuc value other than
            ' "1" or "2", including an empty one from DBNull, makes the setter throw
            ' ArgumentOutOfRangeException during binding.
            If Me.Page.GetDataItem() IsNot Nothing Then target.SelectedValue = Convert.ToString(Me.Eval("phuongthuc"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control33() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.AssociatedControlID = "NgayTTTextBox"
            ctrl.CssClass = "form-label"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Ngày thanh toán"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control34() As TextBox
            Dim ctrl As New TextBox()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NgayTTTextBox"
            ctrl.CssClass = "form-control form-control-sm"
            Dim size As Unit = New Unit(180.0, UnitType.Pixel)
            ctrl.Width = size
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control34
            Return ctrl
        End Function

        Public Sub __DataBinding__control34(sender As Object, e As EventArgs)
            Dim container As ListViewDataItem
            Dim target As TextBox = CType(sender, TextBox)
            container = CType(target.BindingContainer, ListViewDataItem)
            If Me.Page.GetDataItem() IsNot Nothing Then target.Text = Convert.ToString(Me.Eval("NgayTT"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control35() As Button
            Dim ctrl As New Button()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UpdateButton"
            ' "Update" is a built-in command: the ListView calls __ExtractValues__control14 for
            ' the new values, combines them with the item's ID key and raises ItemUpdating before
            ' handing them to the update.
            ctrl.CommandName = "Update"
            ctrl.Text = "Cập nhật"
            ctrl.CssClass = "btn btn-success btn-sm"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control36() As Button
            Dim ctrl As New Button()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CancelButton"
            ' "Cancel" is built in: it leaves edit mode without extracting or saving values.
            ctrl.CommandName = "Cancel"
            ctrl.Text = "Hủy"
            ctrl.CssClass = "btn btn-secondary btn-sm"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control14(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Opening markup for the edit card, copied from the string resource by offset and
            ' length.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12102, 381, False))
            Dim idCaption As Label = __BuildControl__control15()
            parser.AddParsedSubObject(idCaption)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "    <div class=""col-md-4"">" & vbLf & "        "))
            Dim idValueLabel As Label = __BuildControl__control16()
            parser.AddParsedSubObject(idValueLabel)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "</div>" & vbCrLf & "                            <div class=""row mb-2"">" & vbLf & "    <div class=""col-md-5"">" & vbLf & "        "))
            Dim phongCaption As Label = __BuildControl__control17()
            parser.AddParsedSubObject(phongCaption)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "    <div class=""col-md-4"">" & vbLf & "        "))
            Dim phongBox As TextBox = __BuildControl__control18()
            parser.AddParsedSubObject(phongBox)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "</div>" & vbLf & "<div class=""row mb-2"">" & vbLf & "    <div class=""col-md-5"">" & vbLf & "        "))
            Dim toanhaCaption As Label = __BuildControl__control19()
            parser.AddParsedSubObject(toanhaCaption)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "    <div class=""col-md-4"">" & vbLf & "        "))
            Dim toanhaBox As TextBox = __BuildControl__control20()
            parser.AddParsedSubObject(toanhaBox)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "</div>" & vbCrLf & "                              " & vbCrLf & "                               <div class=""row mb-2"">" & vbLf & "    <div class=""col-md-5"">" & vbLf & "        "))
            Dim giathueCaption As Label = __BuildControl__control21()
            parser.AddParsedSubObject(giathueCaption)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "    <div class=""col-md-4"">" & vbLf & "        "))
            Dim giathueBox As TextBox = __BuildControl__control22()
            parser.AddParsedSubObject(giathueBox)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "</div>" & vbLf & vbLf & "<div class=""row mb-2"">" & vbLf & "    <div class=""col-md-5"">" & vbLf & "        "))
            Dim dgiadienCaption As Label = __BuildControl__control23()
            parser.AddParsedSubObject(dgiadienCaption)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "    <div class=""col-md-4"">" & vbLf & "        "))
            Dim dgiadienBox As TextBox = __BuildControl__control24()
            parser.AddParsedSubObject(dgiadienBox)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "</div>" & vbLf & vbLf & "<div class=""row mb-2"">" & vbLf & "    <div class=""col-md-5"">" & vbLf & "        "))
            Dim soluongCaption As Label = __BuildControl__control25()
            parser.AddParsedSubObject(soluongCaption)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "    <div class=""col-md-4"">" & vbLf & "        "))
            Dim soluongBox As TextBox = __BuildControl__control26()
            parser.AddParsedSubObject(soluongBox)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "</div>" & vbLf & vbLf & "<div class=""row mb-2"">" & vbLf & "    <div class=""col-md-5"">" & vbLf & "        "))
            Dim dgianuocCaption As Label = __BuildControl__control27()
            parser.AddParsedSubObject(dgianuocCaption)
            ' This column is a flex container so the water-price box and the unit drop-down sit on
            ' one line.
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "    <div class=""col-md-4 d-flex"">" & vbLf & "        "))
            Dim dgianuocBox As TextBox = __BuildControl__control28()
            parser.AddParsedSubObject(dgianuocBox)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "        "))
            Dim unitDropDown As DropDownList = __BuildControl__control29()
            parser.AddParsedSubObject(unitDropDown)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "</div>" & vbLf & vbLf & "<div class=""row mb-2"">" & vbLf & "    <div class=""col-md-5"">" & vbLf & "        "))
            Dim ngayTTCaption As Label = __BuildControl__control33()
            parser.AddParsedSubObject(ngayTTCaption)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "    <div class=""col-md-4"">" & vbLf & "        "))
            Dim ngayTTBox As TextBox = __BuildControl__control34()
            parser.AddParsedSubObject(ngayTTBox)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    </div>" & vbLf & "</div>" & vbCrLf & "                                <div class=""d-flex justify-content-between"">" & vbCrLf & "                                    "))
            Dim updateButton As Button = __BuildControl__control35()
            parser.AddParsedSubObject(updateButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim cancelButton As Button = __BuildControl__control36()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            </div>" & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Public Function __ExtractValues__control14(__container As Control) As IOrderedDictionary
            Dim values As OrderedDictionary
            Dim phongBox As TextBox = CType(__container.FindControl("PhongTextBox"), TextBox)
            Dim toanhaBox As TextBox = CType(__container.FindControl("ToanhaTextBox"), TextBox)
            Dim giathueBox As TextBox = CType(__container.FindControl("GiathueTextBox"), TextBox)
            Dim dgiadienBox As TextBox = CType(__container.FindControl("DgiadienTextBox"), TextBox)
            Dim soluongBox As TextBox = CType(__container.FindControl("SoluongTextBox"), TextBox)
            Dim dgianuocBox As TextBox = CType(__container.FindControl("DgianuocTextBox"), TextBox)
            Dim unitDropDown As DropDownList = CType(__container.FindControl("DgianuocUnitDropDown"), DropDownList)
            Dim ngayTTBox As TextBox = CType(__container.FindControl("NgayTTTextBox"), TextBox)
            ' An OrderedDictionary keeps keys in insertion order; the names must match what the
            ' update expects, with phuongthuc in lower case as it is bound.
            values = New OrderedDictionary()
            If phongBox IsNot Nothing Then values("Phong") = phongBox.Text
            If toanhaBox IsNot Nothing Then values("Toanha") = toanhaBox.Text
            If giathueBox IsNot Nothing Then values("Giathue") = giathueBox.Text
            If dgiadienBox IsNot Nothing Then values("Dgiadien") = dgiadienBox.Text
            If soluongBox IsNot Nothing Then values("Soluong") = soluongBox.Text
            If dgianuocBox IsNot Nothing Then values("Dgianuoc") = dgianuocBox.Text
            ' The unit is read from SelectedValue, so it is always "1" or "2" unless the posted
            ' list was changed.
            If unitDropDown IsNot Nothing Then values("phuongthuc") = unitDropDown.SelectedValue
            If ngayTTBox IsNot Nothing Then values("NgayTT") = ngayTTBox.Text
            Return values
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlListView1() As ListView
            Dim ctrl As New ListView()
            ListView1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ' Layout and group templates are plain builders because they hold no bound fields.
            ctrl.LayoutTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control5))
            ctrl.GroupTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
            ' The display template has no extractor (Nothing), so its values are never read back;
            ' only the edit template supports two-way binding.
            ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9), Nothing)
            ctrl.EditItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14), New ExtractTemplateValuesMethod(AddressOf __ExtractValues__control14))
            ctrl.ID = "ListView1"
            ' Three items per group: the ListView fills one group template with up to three items
            ' before starting the next, and the last group can hold fewer.
            ctrl.GroupItemCount = 3
            Dim keyNames As String() = New String(0) {}
            keyNames(0) = "ID"
            ' ID is stored per item in view state and supplied as the key for updates and as
            ' DataKeys for item commands such as "xoa".
            ctrl.DataKeyNames = keyNames
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLabeluseran() As Label
            Dim ctrl As New Label()
            Labeluseran = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Labeluseran"
            ' Rendered inside a d-none div, so it reaches the HTML and view state but is hidden by
            ' CSS. Its initial text is "1" until page code changes it.
            ctrl.Text = "1"
            ctrl.Visible = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLabeluseridan() As Label
            Dim ctrl As New Label()
            Labeluseridan = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Labeluseridan"
            ctrl.Text = "Label"
            ctrl.Visible = True
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlnewLabelid() As Label
            Dim ctrl As New Label()
            newLabelid = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "newLabelid"
            ctrl.Text = "ID"
            ' Visible False means it renders no markup at all, though its Text stays available to
            ' server code and is kept in view state.
            ctrl.Visible = False
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlNewPhongTextBox() As TextBox
            Dim ctrl As New TextBox()
            NewPhongTextBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NewPhongTextBox"
            ctrl.CssClass = "form-control mb-2"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Tên phòng")
            ' MaxLength renders a maxlength attribute, so only the browser limits input to ten
            ' characters; the server still receives whatever is posted.
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlrfvPhong() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            rfvPhong = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rfvPhong"
            ' The validator finds its target by this ID, so renaming the text box needs the same
            ' change here.
            ctrl.ControlToValidate = "NewPhongTextBox"
            ctrl.ErrorMessage = "Vui lòng nhập tên phòng!"
            ctrl.CssClass = "text-danger"
            ' Dynamic display reserves no space for the message until validation fails, which
            ' keeps the stacked inputs in the modal from showing gaps.
            ctrl.Display = ValidatorDisplay.Dynamic
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlNewToanhaTextBox() As TextBox
            Dim ctrl As New TextBox()
            NewToanhaTextBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NewToanhaTextBox"
            ctrl.CssClass = "form-control mb-2"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Tòa nhà")
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlrfvToanha() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            rfvToanha = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rfvToanha"
            ctrl.ControlToValidate = "NewToanhaTextBox"
            ctrl.ErrorMessage = "Vui lòng nhập tên tòa nhà!"
            ctrl.CssClass = "text-danger"
            ctrl.Display = ValidatorDisplay.Dynamic
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlNewGiathueTextBox() As TextBox
            Dim ctrl As New TextBox()
            NewGiathueTextBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NewGiathueTextBox"
            ctrl.CssClass = "form-control mb-2"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Giá thuê")
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlrfvGiathue() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            rfvGiathue = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rfvGiathue"
            ctrl.ControlToValidate = "NewGiathueTextBox"
            ctrl.ErrorMessage = "Vui lòng nhập giá thuê!"
            ctrl.CssClass = "text-danger"
            ctrl.Display = ValidatorDisplay.Dynamic
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlNewDgiadienTextBox() As TextBox
            Dim ctrl As New TextBox()
            NewDgiadienTextBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NewDgiadienTextBox"
            ctrl.CssClass = "form-control mb-2"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Đơn giá điện")
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlrfvDgiadien() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            rfvDgiadien = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rfvDgiadien"
            ctrl.ControlToValidate = "NewDgiadienTextBox"
            ctrl.ErrorMessage = "Vui lòng nhập đơn giá điện!"
            ctrl.CssClass = "text-danger"
            ctrl.Display = ValidatorDisplay.Dynamic
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlNewDgianuocTextBox() As TextBox
            Dim ctrl As New TextBox()
            NewDgianuocTextBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NewDgianuocTextBox"
            ' flex-grow-1 lets this box share the d-flex row with the unit drop-down. The fixed
            ' 200-pixel width sets its starting size.
            ctrl.CssClass = "form-control flex-grow-1 me-2"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Đơn giá nước")
            Dim size As Unit = New Unit(200.0, UnitType.Pixel)
            ctrl.Width = size
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control38() As ListItem
            Dim item As New ListItem()
            item.Text = "đồng/người"
            item.Value = "1"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control39() As ListItem
            Dim item As New ListItem()
            item.Text = "đồng/m3"
            item.Value = "2"
            Return item
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control37(__ctrl As ListItemCollection)
            Dim firstItem As ListItem = __BuildControl__control38()
            __ctrl.Add(firstItem)
            Dim secondItem As ListItem = __BuildControl__control39()
            __ctrl.Add(secondItem)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlNewDgianuocUnitDropDown() As DropDownList
            Dim ctrl As New DropDownList()
            ' Same two items as the edit template's list. The first, value "1", is selected unless
            ' the user changes it, so this field needs no validator.
            NewDgianuocUnitDropDown = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NewDgianuocUnitDropDown"
            ctrl.CssClass = "form-control"
            Dim size As Unit = New Unit(150.0, UnitType.Pixel)
            ctrl.Width = size
            __BuildControl__control37(ctrl.Items)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlrfvDgianuoc() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            rfvDgianuoc = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rfvDgianuoc"
            ctrl.ControlToValidate = "NewDgianuocTextBox"
            ctrl.ErrorMessage = "Vui lòng nhập đơn giá nước!"
            ctrl.CssClass = "text-danger"
            ctrl.Display = ValidatorDisplay.Dynamic
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlNewSoluongTextBox() As TextBox
            Dim ctrl As New TextBox()
            NewSoluongTextBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NewSoluongTextBox"
            ctrl.CssClass = "form-control mb-2"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Số lượng")
            ctrl.MaxLength = 10
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlrfvSoluong() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            rfvSoluong = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rfvSoluong"
            ctrl.ControlToValidate = "NewSoluongTextBox"
            ctrl.ErrorMessage = "Vui lòng nhập số lượng!"
            ctrl.CssClass = "text-danger"
            ctrl.Display = ValidatorDisplay.Dynamic
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlNewNgayTTTextBox() As TextBox
            Dim ctrl As New TextBox()
            NewNgayTTTextBox = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "NewNgayTTTextBox"
            ctrl.CssClass = "form-control mb-2"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Ngày thanh toán")
            ' Allows two characters, such as "15". As with the other limits, this is enforced only
            ' in the browser.
            ctrl.MaxLength = 2
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlrfvNgayTT() As RequiredFieldValidator
            Dim ctrl As New RequiredFieldValidator()
            rfvNgayTT = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rfvNgayTT"
            ctrl.ControlToValidate = "NewNgayTTTextBox"
            ctrl.ErrorMessage = "Vui lòng nhập ngày thanh toán!"
            ctrl.CssClass = "text-danger"
            ctrl.Display = ValidatorDisplay.Dynamic
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlSaveNewButton() As Button
            Dim ctrl As New Button()
            SaveNewButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SaveNewButton"
            ctrl.Text = "Lưu"
            ctrl.CssClass = "btn btn-success"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            ' Opens the main container and breadcrumb; the home LinkButton is inserted into the
            ' first breadcrumb item.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""container mt-4"">" & vbCrLf & "            <nav aria-label=""breadcrumb"">" & vbCrLf & "                <ol class=""breadcrumb"">" & vbCrLf & "                    <li class=""breadcrumb-item"">"))
            Dim homeLink As LinkButton = __BuildControlLinkButton1()
            parser.AddParsedSubObject(homeLink)
            ' Markup from the string resource that closes the breadcrumb and precedes the room
            ' list.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12483, 598, False))
            Dim roomList As ListView = __BuildControlListView1()
            parser.AddParsedSubObject(roomList)
            ' Closes the main container and opens a d-none block for the hidden user labels.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "   </div>" & vbCrLf & "        <div class=""d-none"">" & vbCrLf & "                "))
            Dim userLabel As Label = __BuildControlLabeluseran()
            parser.AddParsedSubObject(userLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim userIdLabel As Label = __BuildControlLabeluseridan()
            parser.AddParsedSubObject(userIdLabel)
            ' Resource markup placed between the hidden labels and the create-form inputs.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13081, 522, False))
            Dim newIdLabel As Label = __BuildControlnewLabelid()
            parser.AddParsedSubObject(newIdLabel)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "        "))
            Dim phongBox As TextBox = __BuildControlNewPhongTextBox()
            parser.AddParsedSubObject(phongBox)
            Dim phongValidator As RequiredFieldValidator = __BuildControlrfvPhong()
            parser.AddParsedSubObject(phongValidator)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "        "))
            Dim toanhaBox As TextBox = __BuildControlNewToanhaTextBox()
            parser.AddParsedSubObject(toanhaBox)
            Dim toanhaValidator As RequiredFieldValidator = __BuildControlrfvToanha()
            parser.AddParsedSubObject(toanhaValidator)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "        "))
            Dim giathueBox As TextBox = __BuildControlNewGiathueTextBox()
            parser.AddParsedSubObject(giathueBox)
            Dim giathueValidator As RequiredFieldValidator = __BuildControlrfvGiathue()
            parser.AddParsedSubObject(giathueValidator)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "        "))
            Dim dgiadienBox As TextBox = __BuildControlNewDgiadienTextBox()
            parser.AddParsedSubObject(dgiadienBox)
            parser.AddParsedSubObject(New LiteralControl(" "))
            Dim dgiadienValidator As RequiredFieldValidator = __BuildControlrfvDgiadien()
            parser.AddParsedSubObject(dgiadienValidator)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "        <div class=""d-flex mb-2"">" & vbLf & "    "))
            Dim dgianuocBox As TextBox = __BuildControlNewDgianuocTextBox()
            parser.AddParsedSubObject(dgianuocBox)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "    "))
            Dim unitDropDown As DropDownList = __BuildControlNewDgianuocUnitDropDown()
            parser.AddParsedSubObject(unitDropDown)
            parser.AddParsedSubObject(New LiteralControl(" " & vbLf & "</div>"))
            Dim dgianuocValidator As RequiredFieldValidator = __BuildControlrfvDgianuoc()
            parser.AddParsedSubObject(dgianuocValidator)
            parser.AddParsedSubObject(New LiteralControl(vbLf & vbLf & "        "))
            Dim soluongBox As TextBox = __BuildControlNewSoluongTextBox()
            parser.AddParsedSubObject(soluongBox)
            parser.AddParsedSubObject(New LiteralControl(" "))
            Dim soluongValidator As RequiredFieldValidator = __BuildControlrfvSoluong()
            parser.AddParsedSubObject(soluongValidator)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "        "))
            Dim ngayTTBox As TextBox = __BuildControlNewNgayTTTextBox()
            parser.AddParsedSubObject(ngayTTBox)
            Dim ngayTTValidator As RequiredFieldValidator = __BuildControlrfvNgayTT()
            parser.AddParsedSubObject(ngayTTValidator)
            ' Closes the inputs section and opens the modal footer that holds the save and cancel
            ' buttons.
            parser.AddParsedSubObject(New LiteralControl(vbLf & "      </div>" & vbLf & "      <div class=""modal-footer"">" & vbLf & "        "))
            Dim saveButton As Button = __BuildControlSaveNewButton()
            parser.AddParsedSubObject(saveButton)
            ' The cancel button is plain HTML with no postback: data-bs-dismiss closes the
            ' Bootstrap modal, and clearCreateForm, written by the render delegate, blanks the
            ' inputs.
            parser.AddParsedSubObject(New LiteralControl(vbLf & "        <button type=""button"" class=""btn btn-secondary"" data-bs-dismiss=""modal"" onclick=""clearCreateForm()"">Hủy</button>" & vbLf & "      </div>" & vbLf & "    </div>" & vbLf & "  </div>" & vbLf & "</div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControlTree(__ctrl As thongso_aspx)
            ' Runs before any control is created, so a culture chosen in an InitializeCulture
            ' override is already in effect for CurrentCulture-based formatting during binding.
            Me.InitializeCulture()
            Dim headControl As HtmlHead = __BuildControl__control2()
            Dim formControl As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' Head is added first and the form second. The render delegate depends on exactly
            ' these positions, Controls(0) and Controls(1).
            parser.AddParsedSubObject(headControl)
            formControl = __BuildControlform1()
            parser.AddParsedSubObject(formControl)
            ' Replaces normal child rendering with __Render__control1, which writes the doctype,
            ' html and body tags and the scripts around these two controls.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
        End Sub

        Private Sub __Render__control1(__w As HtmlTextWriter, parameterContainer As Control)
            __w.Write(vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            ' Renders the head built earlier; it must be child 0.
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "<body>" & vbCrLf & "    ")
            ' Renders the form, which is child 1, inside the body tag.
            parameterContainer.Controls(1).RenderControl(__w)
            ' Loads the Bootstrap JavaScript bundle that the modal and its dismiss button rely on,
            ' then starts writing the clearCreateForm script.
            __w.Write(vbCrLf & "    <script src=""https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/js/bootstrap.bundle.min.js""></script>" & vbCrLf & "    <script>" & vbLf & "        function clearCreateForm() {" & vbCrLf & "            document.getElementById('")
            ' ClientID is written in because naming containers can make the rendered id differ
            ' from the server ID. The script then addresses the real element. clearCreateForm
            ' blanks the seven create-form text boxes but leaves the unit drop-down unchanged.
            __w.Write(NewPhongTextBox.ClientID)
            __w.Write("').value = '';" & vbLf & "      document.getElementById('")
            __w.Write(NewToanhaTextBox.ClientID)
            __w.Write("').value = '';" & vbLf & "      document.getElementById('")
            __w.Write(NewGiathueTextBox.ClientID)
            __w.Write("').value = '';" & vbLf & "      document.getElementById('")
            __w.Write(NewDgiadienTextBox.ClientID)
            __w.Write("').value = '';" & vbLf & "      document.getElementById('")
            __w.Write(NewDgianuocTextBox.ClientID)
            __w.Write("').value = '';" & vbLf & "      document.getElementById('")
            __w.Write(NewSoluongTextBox.ClientID)
            __w.Write("').value = '';" & vbLf & "      document.getElementById('")
            __w.Write(NewNgayTTTextBox.ClientID)
            ' Begins a second script that runs on DOMContentLoaded. Its body is built by
            ' alternating client IDs with blocks taken from the string resource.
            __w.Write("').value = '';" & vbCrLf & "  }" & vbLf & "</script>" & vbCrLf & "    <script>" & vbLf & "        document.addEventListener(""DOMContentLoaded"", function () {" & vbCrLf & "            var box = document.getElementById(""")
            __w.Write(NewGiathueTextBox.ClientID)
            ' Each resource block is copied by offset and length and continues the script around
            ' the next client ID. The ID order here — Giathue twice, then NgayTT, Dgiadien,
            ' Dgianuoc and Soluong — has to line up with those blocks.
            Me.WriteUTF8ResourceString(__w, 13603, 458, False)
            __w.Write(NewGiathueTextBox.ClientID)
            Me.WriteUTF8ResourceString(__w, 14061, 521, False)
            __w.Write(NewNgayTTTextBox.ClientID)
            Me.WriteUTF8ResourceString(__w, 14582, 520, False)
            __w.Write(NewDgiadienTextBox.ClientID)
            Me.WriteUTF8ResourceString(__w, 15102, 553, False)
            __w.Write(NewDgianuocTextBox.ClientID)
            Me.WriteUTF8ResourceString(__w, 15655, 582, False)
            __w.Write(NewSoluongTextBox.ClientID)
            Me.WriteUTF8ResourceString(__w, 16237, 407, False)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must run before the tree is built, because CreateResourceBasedLiteralControl reads
            ' from this pointer.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Attaches the shared dependency list created once in the constructor.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so reading Form, QueryString or Cookies values that
            ' contain markup-like input such as "<script" throws HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 726524558
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
