Imports System.Collections.Specialized
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Page class that ASP.NET creates for ThemCP.aspx. It extends RPMS.ThemCP and, while building
    ''' the control tree, assigns control fields inherited from that base class, such as GridView1,
    ''' UpdatePanel1 and Button1, so base-class code works with the live controls. Implementing
    ''' IRequiresSessionState gives requests for this page read and write access to session state.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope>
    Public Class themcp_aspx
        Inherits RPMS.ThemCP
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' These shared fields are filled by the first instance built and reused by every later
        ''' request for this page in the application domain.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Opaque handle returned by ReadStringResource. FrameworkInitialize passes it to
        ''' SetStringResourcePointer on every instance, so CreateResourceBasedLiteralControl can cut
        ''' static markup out of it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the one-entry dependency list built in the constructor.
        ''' FrameworkInitialize hands it to AddWrappedFileDependencies on each request.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' ASP.NET creates a new page instance for each request, so this runs every time. Only the
        ''' shared-field setup is skipped after the first run; the path and the timeout are set on
        ''' every instance.
        ''' </summary>
        <DebuggerNonUserCode>
        Public Sub New()
            ' Set before the shared setup. The framework takes the page's template directory from
            ' this path, and app-relative URLs such as the delete icon's ~/Icon/clear.png resolve
            ' against that directory.
            Me.AppRelativeVirtualPath = "~/ThemCP.aspx"
            ' The string resource and file dependencies are loaded once. Later constructions skip
            ' straight to setting the timeout.
            If Not __initialized Then
                ' Read before the flag is set. If this throws, __initialized stays False and the
                ' next construction tries the load again.
                __stringResource = Me.ReadStringResource()
                ' The page's only file dependency is its own markup file, so edits to ThemCP.aspx
                ' are tracked through this list.
                Dim dependencies As String() = New String(0) {}
                dependencies(0) = "~/ThemCP.aspx"
                ' GetWrappedFileDependencies turns the app-relative path list into the object that
                ' AddWrappedFileDependencies takes later in FrameworkInitialize.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set only after both shared fields hold values, so any later instance that sees
                ' True can use them directly.
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds: 30,000,000 s / 86,400 ≈ 347 days. It only
            ' takes effect when the application is not compiled in debug mode.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Typed view of the current request's profile. It is read again from Context.Profile on
        ''' every access, with no caching.
        ''' </summary>
        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                ' DirectCast throws InvalidCastException if the configured profile is not a
                ' DefaultProfile.
                Return DirectCast(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Returning False turns off automatic wiring of Page_Load and similarly named methods.
        ''' Page events in the base class take effect only if attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns the HttpApplication object serving the current request, typed as the base class.
        ''' A custom application class has to be reached by casting this value.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance As HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        ''' <summary>
        ''' Builds the page title element. The text is added as a LiteralControl child, so it
        ''' renders between the title tags exactly as written.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Thêm Chi Phí"))
            Return title
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control4() As HtmlMeta
            ' Makes mobile browsers lay the page out at device width with no initial zoom.
            ' Bootstrap's responsive classes, such as table-responsive around the grid, depend on
            ' this.
            Dim meta As New HtmlMeta()
            meta.Name = "viewport"
            meta.Content = "width=device-width, initial-scale=1"
            Return meta
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            ' form-control, form-select, btn and table classes used throughout the page come from
            ' this stylesheet, so layout depends on it loading.
            link.Href = "https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/css/bootstrap.min.css"
            ' HtmlLink offers only Href as a typed property, so rel is written as a raw attribute
            ' through IAttributeAccessor. Without rel=stylesheet, browsers do not apply the linked
            ' file.
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            ' Icon stylesheet. The fa-plus-circle icon inside the footer add button depends on it.
            link.Href = "https://cdnjs.cloudflare.com/ajax/libs/font-awesome/6.4.0/css/all.min.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        ''' <summary>
        ''' Assembles the head element. Children render in the order they are added: title, viewport
        ''' meta, the two stylesheets, then the static block from the string resource. Anything in
        ''' that block therefore renders after the linked stylesheets.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control2() As HtmlHead
            ' The constructor argument is the tag name. Once initialised, the head is reachable
            ' from page code through Page.Header.
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim meta As HtmlMeta
            Dim bootstrapLink, iconLink As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            meta = __BuildControl__control4()
            parser.AddParsedSubObject(meta)
            bootstrapLink = __BuildControl__control5()
            parser.AddParsedSubObject(bootstrapLink)
            iconLink = __BuildControl__control6()
            parser.AddParsedSubObject(iconLink)
            ' Writes static head markup from the page's string resource: 403 characters starting
            ' at offset 5881, so characters 5881 through 6283. The pointer set in
            ' FrameworkInitialize must already be in place when this runs.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5881, 403, False))
            Return head
        End Function

        ''' <summary>
        ''' Home breadcrumb link. The base-class field LinkButton2 is assigned before any property
        ''' is set, and this method attaches no click handler.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlLinkButton2() As LinkButton
            Dim button As New LinkButton()
            LinkButton2 = button
            ' The style-sheet skin is applied first, so the explicit settings that follow override
            ' skin values for the same properties.
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton2"
            ' Setting these font flags explicitly to False makes the link render inline font
            ' styles. Those inline styles override italic, bold or underline coming from CSS
            ' classes.
            button.Font.Italic = False
            button.Font.Bold = False
            button.Font.Underline = False
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(New LiteralControl("Trang chủ"))
            Return button
        End Function

        ''' <summary>
        ''' Second breadcrumb entry. Only underline and bold are forced off here, so italic is left
        ''' to the skin or CSS.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlLinkButton3() As LinkButton
            Dim button As New LinkButton()
            LinkButton3 = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton3"
            button.Font.Underline = False
            button.Font.Bold = False
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(New LiteralControl("Chi Phí"))
            Return button
        End Function

        ''' <summary>
        ''' Script manager that UpdatePanel1 needs. Apart from its ID it keeps default settings, so
        ''' partial-page rendering stays enabled.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        ''' <summary>
        ''' Read-only ID box that the ID column template creates in every data row. TemplateControl
        ''' is set to the page because the box is created inside a template, not directly in the
        ''' page's own tree.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control11() As TextBox
            Dim textBox As New TextBox()
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox1"
            textBox.CssClass = "form-control"
            ' A read-only TextBox keeps its view-state text on postback and ignores whatever the
            ' browser sends. The ID shown here therefore cannot be changed from the client.
            textBox.ReadOnly = True
            textBox.Width = New Unit(70.0R, UnitType.Pixel)
            ' The text is filled only by this DataBinding handler. The ID therefore appears only
            ' when the grid or page is data-bound; on a postback without rebinding, the value
            ' comes from view state.
            AddHandler textBox.DataBinding, AddressOf __DataBinding__control11
            Return textBox
        End Function

        ''' <summary>
        ''' Runs once per row while the grid binds. Eval resolves against the data item on the
        ''' page's binding stack, so it works only during binding. Eval throws if the item has no
        ''' field or property named ID. A null or DBNull value becomes an empty string through
        ''' Convert.ToString.
        ''' </summary>
        Public Sub __DataBinding__control11(sender As Object, e As EventArgs)
            Dim container As IDataItemContainer
            Dim target As TextBox = DirectCast(sender, TextBox)
            container = DirectCast(target.BindingContainer, IDataItemContainer)
            ' Fills the ID box only while a data item is being bound. Footer rows and rows added
            ' without a data item keep an empty ID. Formatting uses the current culture, which
            ' InitializeCulture sets before the tree is built.
            If Me.Page.GetDataItem() IsNot Nothing Then target.Text = Convert.ToString(Me.Eval("ID"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Template body for the ID cell. The grid calls it once per row, so each row gets its own
        ''' TextBox1. Code must look it up with that row's FindControl, not the page's.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub __BuildControl__control10(__ctrl As Control)
            Dim textBox As TextBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            textBox = __BuildControl__control11()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        ''' <summary>
        ''' Value extractor paired with the ID template. The grid calls it when it gathers bound
        ''' values from a row. The key name ID matches the field read by Eval in the binding
        ''' handler, which makes this column two-way.
        ''' </summary>
        <DebuggerNonUserCode>
        Public Function __ExtractValues__control10(__container As Control) As IOrderedDictionary
            Dim values As OrderedDictionary
            ' FindControl searches the container's naming scope, meaning the row, not the whole
            ' page. A missing box yields Nothing rather than an exception.
            Dim textBox As TextBox = DirectCast(__container.FindControl("TextBox1"), TextBox)
            values = New OrderedDictionary()
            ' Returns an empty dictionary when TextBox1 is not found in the container. When it is
            ' found, the value is the raw text, not a number.
            If textBox IsNot Nothing Then values("ID") = textBox.Text
            Return values
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control9() As TemplateField
            Dim field As New TemplateField()
            ' Only the ID column gets a value extractor, so extracting values from a row yields
            ' just the "ID" key. Month, year and amount inputs pass Nothing, so they can only be
            ' read by finding their controls by ID in each row.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10), New ExtractTemplateValuesMethod(AddressOf __ExtractValues__control10))
            field.HeaderText = "ID"
            Return field
        End Function

        ''' <summary>
        ''' Month items set only Text. A ListItem with no Value reports its Text as the value, so
        ''' choosing the third item gives SelectedValue "3".
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control16() As ListItem
            Dim item As New ListItem()
            item.Text = "1"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control17() As ListItem
            Dim item As New ListItem()
            item.Text = "2"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control18() As ListItem
            Dim item As New ListItem()
            item.Text = "3"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control19() As ListItem
            Dim item As New ListItem()
            item.Text = "4"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control20() As ListItem
            Dim item As New ListItem()
            item.Text = "5"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control21() As ListItem
            Dim item As New ListItem()
            item.Text = "6"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control22() As ListItem
            Dim item As New ListItem()
            item.Text = "7"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control23() As ListItem
            Dim item As New ListItem()
            item.Text = "8"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control24() As ListItem
            Dim item As New ListItem()
            item.Text = "9"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control25() As ListItem
            Dim item As New ListItem()
            item.Text = "10"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control26() As ListItem
            Dim item As New ListItem()
            item.Text = "11"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control27() As ListItem
            Dim item As New ListItem()
            item.Text = "12"
            Return item
        End Function

        ''' <summary>
        ''' Adds the twelve months in ascending order, so each item's index equals the month minus
        ''' one: index 0 holds 1 and index 11 holds 12.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub __BuildControl__control15(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control16()
            __ctrl.Add(item1)
            Dim item10, item11, item12 As ListItem
            Dim item2 As ListItem = __BuildControl__control17()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control18()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control19()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control20()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control21()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control22()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control23()
            __ctrl.Add(item8)
            Dim item9 As ListItem = __BuildControl__control24()
            __ctrl.Add(item9)
            item10 = __BuildControl__control25()
            __ctrl.Add(item10)
            item11 = __BuildControl__control26()
            __ctrl.Add(item11)
            item12 = __BuildControl__control27()
            __ctrl.Add(item12)
        End Sub

        ''' <summary>
        ''' Month picker placed in each row. When items exist and none has been chosen, a
        ''' DropDownList reports index 0, so a row left untouched reads as month 1.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control14() As DropDownList
            Dim dropDown As New DropDownList()
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "DropDownList1"
            dropDown.CssClass = "form-select"
            dropDown.Width = New Unit(80.0R, UnitType.Pixel)
            ' Items are added while the list is built, so every row's list starts with the same
            ' twelve entries in the same order.
            __BuildControl__control15(dropDown.Items)
            Return dropDown
        End Function

        ''' <summary>
        ''' Template body for the month cell. Each row gets its own DropDownList1; the surrounding
        ''' whitespace literals only reproduce the markup's indentation.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub __BuildControl__control13(__ctrl As Control)
            Dim dropDown As DropDownList
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            dropDown = __BuildControl__control14()
            parser.AddParsedSubObject(dropDown)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control12() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13), Nothing)
            field.HeaderText = "Tháng"
            Return field
        End Function

        ''' <summary>
        ''' Year picker placed in each row. It shares the month picker's class and 80 px width but
        ''' is given no items here.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control30() As DropDownList
            Dim dropDown As New DropDownList()
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "DropDownList2"
            dropDown.CssClass = "form-select"
            dropDown.Width = New Unit(80.0R, UnitType.Pixel)
            ' Built with no items. Any years it offers must be added at run time; while it is
            ' empty, SelectedValue is an empty string.
            Return dropDown
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control29(__ctrl As Control)
            Dim dropDown As DropDownList
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            dropDown = __BuildControl__control30()
            parser.AddParsedSubObject(dropDown)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control28() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control29), Nothing)
            field.HeaderText = "Năm"
            Return field
        End Function

        ''' <summary>
        ''' Electricity amount box for each row. At 100 px it is narrower than the 150 px used by
        ''' the other four amount boxes.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control33() As TextBox
            Dim textBox As New TextBox()
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tiendientxt"
            textBox.CssClass = "form-control"
            textBox.Width = New Unit(100.0R, UnitType.Pixel)
            ' Starts at "0" so an untouched amount posts "0" rather than empty text. Nothing in
            ' the template restricts input, though, so the text can still be empty or non-numeric
            ' when read back.
            textBox.Text = "0"
            Return textBox
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control32(__ctrl As Control)
            Dim textBox As TextBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            textBox = __BuildControl__control33()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control31() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32), Nothing)
            field.HeaderText = "Tiền điện"
            Return field
        End Function

        ''' <summary>
        ''' Water amount box, built like the electricity box: starting text "0", no validator
        ''' attached. It differs in width, 150 px instead of 100 px.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control36() As TextBox
            Dim textBox As New TextBox()
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tiennuoctxt"
            textBox.CssClass = "form-control"
            textBox.Width = New Unit(150.0R, UnitType.Pixel)
            textBox.Text = "0"
            Return textBox
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control35(__ctrl As Control)
            Dim textBox As TextBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            textBox = __BuildControl__control36()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control34() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control35), Nothing)
            field.HeaderText = "Tiền nước"
            Return field
        End Function

        ''' <summary>
        ''' Rubbish amount box. Per-row lookups must use the exact ID string tienractxt, since the
        ''' amount boxes are told apart only by ID.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control39() As TextBox
            Dim textBox As New TextBox()
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tienractxt"
            textBox.CssClass = "form-control"
            textBox.Width = New Unit(150.0R, UnitType.Pixel)
            textBox.Text = "0"
            Return textBox
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control38(__ctrl As Control)
            Dim textBox As TextBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            textBox = __BuildControl__control39()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control37() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control38), Nothing)
            field.HeaderText = "Tiền rác"
            Return field
        End Function

        ''' <summary>
        ''' Internet amount box, set up the same way as the water and rubbish boxes apart from its
        ''' ID.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control42() As TextBox
            Dim textBox As New TextBox()
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "tienmangtxt"
            textBox.CssClass = "form-control"
            textBox.Width = New Unit(150.0R, UnitType.Pixel)
            textBox.Text = "0"
            Return textBox
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control41(__ctrl As Control)
            Dim textBox As TextBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            textBox = __BuildControl__control42()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control40() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control41), Nothing)
            field.HeaderText = "Tiền mạng"
            Return field
        End Function

        ''' <summary>
        ''' Amount box for the last cost column, built like the other 150 px boxes with a starting
        ''' text of "0".
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control45() As TextBox
            Dim textBox As New TextBox()
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "khactxt"
            textBox.CssClass = "form-control"
            textBox.Width = New Unit(150.0R, UnitType.Pixel)
            textBox.Text = "0"
            Return textBox
        End Function

        ''' <summary>
        ''' Item template for the last cost column. The footer of the same column uses a separate
        ''' builder for the add button.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub __BuildControl__control44(__ctrl As Control)
            Dim textBox As TextBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            textBox = __BuildControl__control45()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        ''' <summary>
        ''' Add button in the grid's footer row. A LinkButton posts back through script, and because
        ''' it sits inside UpdatePanel1 that postback is asynchronous.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control47() As LinkButton
            Dim button As New LinkButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "LinkButton1"
            button.CssClass = "btn btn-primary"
            Dim parser As IParserAccessor = button
            ' The button's content is raw markup: an icon element styled by the icon stylesheet,
            ' then the label text, all rendered inside the link.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                <i class=""fas fa-plus-circle""></i> Thêm" & vbCrLf & "                                            "))
            ' Removing before adding guarantees exactly one LinkButton1_Click subscription on this
            ' button, so a single click never runs the handler twice.
            RemoveHandler button.Click, AddressOf Me.LinkButton1_Click
            AddHandler button.Click, AddressOf Me.LinkButton1_Click
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control46(__ctrl As Control)
            Dim button As LinkButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            button = __BuildControl__control47()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control43() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control44), Nothing)
            ' Only the "Khác" column has a footer template. The add button that raises
            ' LinkButton1_Click therefore exists only in the footer row of this column, and only
            ' when the footer is rendered.
            field.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control46))
            field.HeaderText = "Khác"
            Return field
        End Function

        ''' <summary>
        ''' Per-row delete button. The grid routes its command by CommandName, not by ID, so every
        ''' row's button can share the ID ImageButton1 within its own row.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control50() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            button.ID = "ImageButton1"
            ' "Delete" is a command the GridView recognises itself, so clicking this raises
            ' RowDeleting for its row. The grid has no data source control, so a RowDeleting
            ' handler must be attached or the grid throws.
            button.CommandName = "Delete"
            ' App-relative path, resolved against this page's directory when rendered. If no image
            ' exists at that path, the button shows a broken image.
            button.ImageUrl = "~/Icon/clear.png"
            button.CssClass = "btn btn-outline-danger"
            ' The fixed 30 by 40 px size keeps the button inside the 60 px delete column.
            button.Height = New Unit(30.0R, UnitType.Pixel)
            button.Width = New Unit(40.0R, UnitType.Pixel)
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control49(__ctrl As Control)
            Dim button As ImageButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            button = __BuildControl__control50()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control51(__ctrl As TableItemStyle)
            ' Applies the sticky-column class to every item cell of the delete column.
            __ctrl.CssClass = "sticky-column"
        End Sub

        ''' <summary>
        ''' Delete column. HeaderText is never set, so its header cell renders empty.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control48() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control49), Nothing)
            ' The delete column is fixed at 60 px to hold the 40 px wide button plus its padding.
            field.ItemStyle.Width = New Unit(60.0R, UnitType.Pixel)
            ' The helper receives the column's ItemStyle object, so the class applies only to item
            ' cells and not to header or footer cells.
            __BuildControl__control51(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control8(__ctrl As DataControlFieldCollection)
            ' Column order fixes the cell index of each field: ID 0, month 1, year 2, electricity
            ' 3, water 4, rubbish 5, internet 6, other 7, delete 8. Any code reading cells by
            ' index breaks if this order changes.
            Dim idField As TemplateField = __BuildControl__control9()
            __ctrl.Add(idField)
            Dim monthField As TemplateField = __BuildControl__control12()
            __ctrl.Add(monthField)
            Dim yearField As TemplateField = __BuildControl__control28()
            __ctrl.Add(yearField)
            Dim electricityField As TemplateField = __BuildControl__control31()
            __ctrl.Add(electricityField)
            Dim waterField As TemplateField = __BuildControl__control34()
            __ctrl.Add(waterField)
            Dim rubbishField As TemplateField = __BuildControl__control37()
            __ctrl.Add(rubbishField)
            Dim internetField As TemplateField = __BuildControl__control40()
            __ctrl.Add(internetField)
            Dim otherField As TemplateField = __BuildControl__control43()
            __ctrl.Add(otherField)
            Dim deleteField As TemplateField = __BuildControl__control48()
            __ctrl.Add(deleteField)
        End Sub

        ''' <summary>
        ''' Builds the cost grid and stores it in the base-class field GridView1. No data source is
        ''' set here, so rows appear only after code assigns DataSource and calls DataBind.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlGridView1() As GridView
            Dim grid As New GridView()
            Me.GridView1 = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "GridView1"
            grid.CssClass = "table table-bordered table-hover m-0"
            ' Autogeneration is off, so only the nine template columns below appear, whatever
            ' fields the bound data has.
            grid.AutoGenerateColumns = False
            ' The footer must be shown because it is the only place the add button exists. Turning
            ' it off removes that button from the page.
            grid.ShowFooter = True
            ' Bold is set on the grid as a whole, so cell text renders bold unless a cell sets its
            ' own weight.
            grid.Font.Bold = True
            grid.Width = New Unit(100.0R, UnitType.Percentage)
            ' Columns are added after the grid's own settings, in the order fixed by the helper.
            __BuildControl__control8(grid.Columns)
            Return grid
        End Function

        ''' <summary>
        ''' Fills the update panel's content template. The first literal opens three nested div
        ''' wrappers before the grid and the second closes all three after it, so edits must keep
        ''' them balanced.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub __BuildControl__control7(__ctrl As Control)
            Dim grid As GridView
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""card shadow-sm"">" & vbCrLf & "                        <div class=""card-body"">" & vbCrLf & "                            <div class=""table-responsive"">" & vbCrLf & "                            "))
            grid = __BuildControlGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            ' UpdatePanel1 uses the default settings (update always, children as triggers). The
            ' footer add button and the row delete buttons therefore post back asynchronously and
            ' re-render only the grid.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
            panel.ID = "UpdatePanel1"
            Return panel
        End Function

        ''' <summary>
        ''' Finish button. Unlike the add button in the grid footer, it gets no click handler in
        ''' this method.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlButton1() As Button
            Dim button As New Button()
            ' Sits outside UpdatePanel1, so clicking it posts back the whole page instead of just
            ' the grid.
            Button1 = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "Button1"
            button.CssClass = "btn btn-success"
            button.Text = "Hoàn tất"
            Return button
        End Function

        ''' <summary>
        ''' Hidden text box kept in the base-class field TextBox4 for server-side use.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlTextBox4() As TextBox
            Dim textBox As New TextBox()
            TextBox4 = textBox
            textBox.ApplyStyleSheetSkin(Me)
            textBox.ID = "TextBox4"
            textBox.Width = New Unit(63.0R, UnitType.Pixel)
            ' With Visible = False, this box and the labels below are not rendered to the browser
            ' at all. The d-none wrapper changes nothing for them, and their text lasts across
            ' postbacks only through view state.
            textBox.Visible = False
            Return textBox
        End Function

        ''' <summary>
        ''' Hidden label holding the placeholder text "Label" until server code replaces it. Users
        ''' never see it because Visible is False.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlLabel5() As Label
            Dim label As New Label()
            Label5 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label5"
            label.Text = "Label"
            label.Visible = False
            Return label
        End Function

        ''' <summary>
        ''' Second hidden label, set up the same way as Label5 and kept in the base-class field
        ''' Label6.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlLabel6() As Label
            Dim label As New Label()
            Label6 = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Label6"
            label.Text = "Label"
            label.Visible = False
            Return label
        End Function

        ''' <summary>
        ''' Hidden label kept in the base-class field Labeluseridan, with the same placeholder text
        ''' and visibility as the others.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlLabeluseridan() As Label
            Dim label As New Label()
            Labeluseridan = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Labeluseridan"
            label.Text = "Label"
            label.Visible = False
            Return label
        End Function

        ''' <summary>
        ''' Last hidden label, kept in the base-class field Labeluseran. It is added after
        ''' Labeluseridan inside the d-none wrapper.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlLabeluseran() As Label
            Dim label As New Label()
            Labeluseran = label
            label.ApplyStyleSheetSkin(Me)
            label.ID = "Labeluseran"
            label.Text = "Label"
            label.Visible = False
            Return label
        End Function

        ''' <summary>
        ''' Builds the server form and everything in it. Children are added in render order:
        ''' breadcrumb links, the resource block, ScriptManager1, UpdatePanel1, Button1, then the
        ''' hidden box and labels.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim homeButton As LinkButton
            Dim userLabel As Label
            Dim costButton As LinkButton
            Dim manager As ScriptManager
            Dim panel As UpdatePanel
            Dim finishButton As Button
            Dim hiddenTextBox As TextBox
            Dim label5Control, label6Control, userIdLabel As Label
            Dim parser As IParserAccessor = form
            ' Opens the outer container, the breadcrumb nav and list, then the first list item.
            ' The home link follows, and the next literal closes that item.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""container py-4"">" & vbCrLf & "            <!-- Breadcrumb -->" & vbCrLf & "            <nav aria-label=""breadcrumb"">" & vbCrLf & "                <ol class=""breadcrumb bg-light p-2 rounded"">" & vbCrLf & "                    <li class=""breadcrumb-item"">"))
            homeButton = __BuildControlLinkButton2()
            parser.AddParsedSubObject(homeButton)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                    <li class=""breadcrumb-item"">"))
            costButton = __BuildControlLinkButton3()
            parser.AddParsedSubObject(costButton)
            ' Writes the next block of static markup from the page's string resource, 321
            ' characters from offset 6284. That offset is exactly where the head block ends (5881
            ' + 403 = 6284), so both blocks read one contiguous span. Any change to the resource
            ' text must move both offsets and lengths together.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6284, 321, False))
            ' ScriptManager1 is added before UpdatePanel1 on purpose. An UpdatePanel needs a
            ' ScriptManager that appears earlier in the control tree, and swapping the two makes
            ' the page throw during initialisation.
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </h1>" & vbCrLf & "            </div>" & vbCrLf & vbCrLf & "            <!-- GridView -->" & vbCrLf & "            "))
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            <!-- Nút hành động -->" & vbCrLf & "            <div class=""text-center mt-4"">" & vbCrLf & "                "))
            finishButton = __BuildControlButton1()
            parser.AddParsedSubObject(finishButton)
            ' Closes the action area and the container, then opens a wrapper with the d-none class
            ' around the hidden controls.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <br />" & vbCrLf & "                <br />" & vbCrLf & "                   " & vbCrLf & "               " & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "         <div class=""d-none"">" & vbCrLf & "              "))
            hiddenTextBox = __BuildControlTextBox4()
            parser.AddParsedSubObject(hiddenTextBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            label5Control = __BuildControlLabel5()
            parser.AddParsedSubObject(label5Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            label6Control = __BuildControlLabel6()
            parser.AddParsedSubObject(label6Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "        "))
            userIdLabel = __BuildControlLabeluseridan()
            parser.AddParsedSubObject(userIdLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab & "        "))
            userLabel = __BuildControlLabeluseran()
            parser.AddParsedSubObject(userLabel)
            ' Closes the d-none wrapper after the last hidden label.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            </div>" & vbCrLf & "    "))
            Return form
        End Function

        ''' <summary>
        ''' Builds the page's whole control tree: doctype and opening html tag, head, body, form,
        ''' then the closing tags. The argument is this same page, so children are added to it
        ''' through IParserAccessor.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Sub __BuildControlTree(__ctrl As themcp_aspx)
            ' Culture is set first, so anything formatted during the build and later binding, such
            ' as the ID text converted with CurrentCulture, uses the page's culture settings.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body style=""background-color: #f8f9fa;"">" & vbCrLf & "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Runs before the page lifecycle events. Order matters: the base call first, then the
        ''' resource pointer, then the tree that reads from it, then the dependencies and input
        ''' validation.
        ''' </summary>
        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Offset 0 means the offsets used by the tree builders are counted from the start of
            ' the resource.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Dependencies are attached after the tree is built, using the list captured once in
            ' the constructor.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for form, query string and cookie values. Posted text
            ' that looks like markup is rejected when those collections are read.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed integer that the page framework mixes into its view state checks. If it
        ''' does not match the value that produced posted view state, that view state fails
        ''' validation.
        ''' </summary>
        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1840717153
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(requestContext As HttpContext)
            MyBase.ProcessRequest(requestContext)
        End Sub
    End Class
End Namespace
