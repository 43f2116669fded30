' Builds the full control tree for the ~/Them.aspx page on top of RPMS.Them, filling that base
' class's control members (GridView1, LinkButton1, Button1, the hidden labels and others) and
' attaching its event handlers. FrameworkInitialize drives the whole build: it points the page at
' the shared string resource, then __BuildControlTree writes the document as literal markup with
' controls between the pieces, first the head and then the form. The form holds a breadcrumb, a
' ScriptManager, an UpdatePanel wrapping the grid and its add button, a finish button and several
' invisible holder controls. The grid's seventeen columns are added in a fixed order, and ten of
' them are templates whose builder methods create fresh input controls for each row. Shared fields
' are filled by the first instance and reused by every later one.
Imports System.Collections.Specialized
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Page class served for ~/Them.aspx. It takes its control fields and event handlers from
    ''' RPMS.Them and keeps the session state available to them, because it implements
    ''' IRequiresSessionState.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class them_aspx
        Inherits RPMS.Them
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Set once the shared fields below have been filled, so later instances skip the
        ''' string-resource read and the dependency setup.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' The page's shared string resource. CreateResourceBasedLiteralControl reads markup from
        ''' it by offset and length, which only works after FrameworkInitialize has passed it to
        ''' SetStringResourcePointer.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the page's single file dependency. FrameworkInitialize registers it on
        ''' each instance.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Sets the virtual path before anything else runs, so the "~/" URLs used later (the
            ' delete icon, for example) resolve against this page's location.
            Me.AppRelativeVirtualPath = "~/Them.aspx"
            ' The first instance to see the flag as False fills the shared fields. After the flag
            ' is set, every construction reuses those same objects.
            If Not them_aspx.__initialized Then
                them_aspx.__stringResource = Me.ReadStringResource()
                ' A one-element array whose only entry is the page's own file.
                Dim dependencies As String() = New String(0) {}
                dependencies(0) = "~/Them.aspx"
                them_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                them_aspx.__initialized = True
            End If
            ' Raises Server.ScriptTimeout to a very large number of seconds for each instance, so
            ' long requests to this page are not cut off by the usual timeout.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                ' Casts the context's profile to DefaultProfile. If a different profile type is
                ' configured, CType throws InvalidCastException; if the profile is Nothing, the
                ' property returns Nothing.
                Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                ' Returning False turns off automatic wiring of page events by method name.
                ' Page-level handlers in the base class run only if they are attached explicitly.
                Return False
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As HttpApplication
            Get
                ' Exposes the HttpApplication that is handling the current request.
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            ' Builds the <title> element, whose only child is the literal title text.
            Dim titleControl As New HtmlTitle()
            Dim parser As IParserAccessor = titleControl
            parser.AddParsedSubObject(New LiteralControl("Thêm Doanh Thu"))
            Return titleControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlMeta
            ' Builds the viewport meta tag so the layout scales to the device width on small
            ' screens.
            Dim viewportMeta As New HtmlMeta()
            viewportMeta.Name = "viewport"
            viewportMeta.Content = "width=device-width, initial-scale=1"
            Return viewportMeta
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            ' Builds the Bootstrap stylesheet link. The card, table, btn and form-control classes
            ' used throughout the markup depend on this stylesheet.
            Dim stylesheetLink As New HtmlLink()
            stylesheetLink.Href = "https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/css/bootstrap.min.css"
            ' HtmlLink has no typed Rel property, so rel="stylesheet" is set through
            ' IAttributeAccessor as a plain attribute.
            CType(stylesheetLink, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return stylesheetLink
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            ' Builds the Font Awesome stylesheet link. The add button's "fas fa-plus-circle" icon
            ' needs it.
            Dim stylesheetLink As New HtmlLink()
            stylesheetLink.Href = "https://cdnjs.cloudflare.com/ajax/libs/font-awesome/6.4.0/css/all.min.css"
            CType(stylesheetLink, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return stylesheetLink
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' Assembles the <head> in render order: title, viewport meta, Bootstrap, Font Awesome,
            ' then a block of markup read from the string resource. Reordering these calls changes
            ' the order in the rendered head, and a later stylesheet overrides an earlier one.
            Dim headControl As New HtmlHead("head")
            Dim titleControl As HtmlTitle = __BuildControl__control3()
            Dim viewportMeta As HtmlMeta
            Dim bootstrapLink, iconLink As HtmlLink
            Dim parser As IParserAccessor = headControl
            parser.AddParsedSubObject(titleControl)
            viewportMeta = __BuildControl__control4()
            parser.AddParsedSubObject(viewportMeta)
            bootstrapLink = __BuildControl__control5()
            parser.AddParsedSubObject(bootstrapLink)
            iconLink = __BuildControl__control6()
            parser.AddParsedSubObject(iconLink)
            ' Adds a literal read from the shared string resource (offset 8524, length 398). This
            ' depends on SetStringResourcePointer having already run in FrameworkInitialize.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8524, 398, False))
            Return headControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton2() As LinkButton
            ' Builds the first breadcrumb link and stores it in the base class's LinkButton2
            ' field, so base-class code can reach it. No click handler is attached here.
            Dim homeLink As New LinkButton()
            Me.LinkButton2 = homeLink
            ' The page's theme skin is applied before ID and the other properties are set, so the
            ' explicit settings below override any skin values.
            homeLink.ApplyStyleSheetSkin(Me)
            homeLink.ID = "LinkButton2"
            ' Removes the underline from the link text inside the breadcrumb.
            homeLink.Font.Underline = False
            Dim parser As IParserAccessor = homeLink
            parser.AddParsedSubObject(New LiteralControl("Trang chủ"))
            Return homeLink
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton3() As LinkButton
            ' Builds the second breadcrumb link and stores it in LinkButton3. Like the first link,
            ' it gets no click handler here.
            Dim revenueLink As New LinkButton()
            Me.LinkButton3 = revenueLink
            revenueLink.ApplyStyleSheetSkin(Me)
            revenueLink.ID = "LinkButton3"
            revenueLink.Font.Underline = False
            Dim parser As IParserAccessor = revenueLink
            parser.AddParsedSubObject(New LiteralControl("Doanh thu"))
            Return revenueLink
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            ' The page's ScriptManager. The UpdatePanel needs one on the page, so the form adds
            ' this control before the panel.
            Dim manager As New ScriptManager()
            Me.ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As TextBox
            ' Builds the per-row ID box for the first column. It is created anew each time the
            ' column's template is instantiated for a row.
            Dim idBox As New TextBox()
            ' Setting TemplateControl ties the row's control to this page, so URL resolution and
            ' handler lookups treat it as part of this page even though it lives inside a grid
            ' row.
            idBox.TemplateControl = Me
            idBox.ApplyStyleSheetSkin(Me)
            idBox.ID = "TextBox1"
            idBox.CssClass = "form-control"
            ' Read-only keeps the browser from editing the value. Its text comes only from data
            ' binding.
            idBox.ReadOnly = True
            idBox.Width = New Unit(70.0R, UnitType.Pixel)
            ' Hooks the row's data-binding event, so the box fills itself when the grid binds that
            ' row.
            AddHandler idBox.DataBinding, AddressOf Me.__DataBinding__control11
            Return idBox
        End Function

        ''' <summary>
        ''' Data-binding handler for the ID box. It casts the sender back to the TextBox that raised
        ''' the event, then copies the current data item's "ID" value into it.
        ''' </summary>
        Public Sub __DataBinding__control11(sender As Object, e As EventArgs)
            Dim dataItemContainer As IDataItemContainer
            Dim idBox As TextBox = CType(sender, TextBox)
            dataItemContainer = CType(idBox.BindingContainer, IDataItemContainer)
            ' Only when a current data item exists is the box's text replaced. Otherwise it keeps
            ' its previous or empty text. The value goes through Convert.ToString with the current
            ' culture, so a numeric ID formats by that culture's rules.
            If Me.Page.GetDataItem() IsNot Nothing Then
                idBox.Text = Convert.ToString(Me.Eval("ID"), CultureInfo.CurrentCulture)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(container As Control)
            Dim idBox As TextBox
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            idBox = __BuildControl__control11()
            parser.AddParsedSubObject(idBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Public Function __ExtractValues__control10(container As Control) As IOrderedDictionary
            Dim values As OrderedDictionary
            Dim idBox As TextBox = CType(container.FindControl("TextBox1"), TextBox)
            values = New OrderedDictionary()
            ' If the row has no control named "TextBox1", the method returns an empty dictionary
            ' rather than failing. Otherwise the dictionary holds the single key "ID" with the
            ' box's current text.
            If idBox IsNot Nothing Then
                values("ID") = idBox.Text
            End If
            Return values
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As TemplateField
            Dim field As New TemplateField()
            ' This is the only template here given an extraction method, so of all the template
            ' columns, only "ID" feeds values back through the grid's two-way binding. The other
            ' columns' inputs must be read from the row controls directly.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10), New ExtractTemplateValuesMethod(AddressOf __ExtractValues__control10))
            field.HeaderText = "ID"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DropDownList
            ' Builds a row's room drop-down. It starts with no items, so its choices must be bound
            ' or added before it is useful.
            Dim roomList As New DropDownList()
            roomList.TemplateControl = Me
            roomList.ApplyStyleSheetSkin(Me)
            roomList.ID = "DropDownList1"
            roomList.CssClass = "form-select"
            roomList.Width = New Unit(120.0R, UnitType.Pixel)
            ' AutoPostBack makes each selection change post back at once, which raises
            ' SelectedIndexChanged on the server.
            roomList.AutoPostBack = True
            ' Removing the handler before adding it keeps DropDownList1_SelectedIndexChanged
            ' attached exactly once. Every row's list shares this single base-class handler, so
            ' the handler has to use the sender to tell which row changed.
            RemoveHandler roomList.SelectedIndexChanged, AddressOf Me.DropDownList1_SelectedIndexChanged
            AddHandler roomList.SelectedIndexChanged, AddressOf Me.DropDownList1_SelectedIndexChanged
            Return roomList
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(container As Control)
            Dim roomList As DropDownList
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            roomList = __BuildControl__control14()
            parser.AddParsedSubObject(roomList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As TemplateField
            Dim field As New TemplateField()
            ' The extraction method is Nothing, so the room selection is not returned through
            ' two-way binding.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13), Nothing)
            field.HeaderText = "Phòng"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As BoundField
            ' Column with only a header and vertical alignment set here. Because it has no
            ' DataField, nothing here decides what its cells show.
            Dim field As New BoundField()
            field.HeaderText = "Tòa nhà"
            field.ItemStyle.VerticalAlign = VerticalAlign.Middle
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As ListItem
            ' One fixed month option. Only Text is set, so the item's Value falls back to the same
            ' text ("1").
            Dim item As New ListItem()
            item.Text = "1"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ListItem
            Dim item As New ListItem()
            item.Text = "2"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As ListItem
            Dim item As New ListItem()
            item.Text = "3"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ListItem
            Dim item As New ListItem()
            item.Text = "4"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As ListItem
            Dim item As New ListItem()
            item.Text = "5"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As ListItem
            Dim item As New ListItem()
            item.Text = "6"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As ListItem
            Dim item As New ListItem()
            item.Text = "7"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As ListItem
            Dim item As New ListItem()
            item.Text = "8"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As ListItem
            Dim item As New ListItem()
            item.Text = "9"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As ListItem
            Dim item As New ListItem()
            item.Text = "10"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As ListItem
            Dim item As New ListItem()
            item.Text = "11"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ListItem
            Dim item As New ListItem()
            item.Text = "12"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(items As ListItemCollection)
            Dim month1 As ListItem = __BuildControl__control20()
            items.Add(month1)
            Dim month10, month11, month12 As ListItem
            Dim month2 As ListItem = __BuildControl__control21()
            items.Add(month2)
            Dim month3 As ListItem = __BuildControl__control22()
            items.Add(month3)
            Dim month4 As ListItem = __BuildControl__control23()
            items.Add(month4)
            Dim month5 As ListItem = __BuildControl__control24()
            items.Add(month5)
            Dim month6 As ListItem = __BuildControl__control25()
            items.Add(month6)
            Dim month7 As ListItem = __BuildControl__control26()
            items.Add(month7)
            Dim month8 As ListItem = __BuildControl__control27()
            items.Add(month8)
            Dim month9 As ListItem = __BuildControl__control28()
            items.Add(month9)
            month10 = __BuildControl__control29()
            items.Add(month10)
            month11 = __BuildControl__control30()
            items.Add(month11)
            month12 = __BuildControl__control31()
            items.Add(month12)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As DropDownList
            ' Builds a row's month drop-down with the fixed items 1 to 12. With no AutoPostBack or
            ' handler, a change here is only read on the next postback.
            Dim monthList As New DropDownList()
            monthList.TemplateControl = Me
            monthList.ApplyStyleSheetSkin(Me)
            monthList.ID = "DropDownListthang"
            monthList.CssClass = "form-select"
            monthList.Width = New Unit(100.0R, UnitType.Pixel)
            ' Passes the list's own Items collection, so the twelve options are added straight
            ' into this instance. Each row gets its own set of items.
            __BuildControl__control19(monthList.Items)
            Return monthList
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(container As Control)
            Dim monthList As DropDownList
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            monthList = __BuildControl__control18()
            parser.AddParsedSubObject(monthList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As TemplateField
            Dim field As New TemplateField()
            ' Template column for the month list, with no two-way extraction.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control17), Nothing)
            field.HeaderText = "Tháng"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As DropDownList
            ' Builds a row's year drop-down. No items are added here, so the list stays empty
            ' until something fills it.
            Dim yearList As New DropDownList()
            yearList.TemplateControl = Me
            yearList.ApplyStyleSheetSkin(Me)
            yearList.ID = "DropDownListnam"
            yearList.CssClass = "form-select"
            yearList.Width = New Unit(100.0R, UnitType.Pixel)
            Return yearList
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(container As Control)
            Dim yearList As DropDownList
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            yearList = __BuildControl__control34()
            parser.AddParsedSubObject(yearList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As TemplateField
            Dim field As New TemplateField()
            ' Template column for the year list, again with no two-way extraction.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control33), Nothing)
            field.HeaderText = "Năm"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As TextBox
            ' Builds the first of four meter text boxes. They share one pattern: a form-control
            ' class, a 100-pixel width, a starting text of "0" and a 10-character limit.
            Dim oldPowerBox As New TextBox()
            oldPowerBox.TemplateControl = Me
            oldPowerBox.ApplyStyleSheetSkin(Me)
            oldPowerBox.ID = "sodiencutxt"
            oldPowerBox.CssClass = "form-control"
            oldPowerBox.Width = New Unit(100.0R, UnitType.Pixel)
            ' Each new row starts with "0" rather than an empty box, so the box already holds a
            ' numeric value before the user types anything.
            oldPowerBox.Text = "0"
            ' MaxLength is rendered as the input's maxlength attribute, so the 10-character limit
            ' applies as the user types in the browser.
            oldPowerBox.MaxLength = 10
            Return oldPowerBox
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(container As Control)
            Dim oldPowerBox As TextBox
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            oldPowerBox = __BuildControl__control37()
            parser.AddParsedSubObject(oldPowerBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As TemplateField
            Dim field As New TemplateField()
            ' Template column for "sodiencutxt". Because it has no extraction method, the value is
            ' read from the row's box, not from two-way binding.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control36), Nothing)
            field.HeaderText = "Số điện cũ"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As TextBox
            ' Second meter box, "sodienmoitxt". It has the same defaults as the first: "0" to
            ' start and a 10-character limit.
            Dim newPowerBox As New TextBox()
            newPowerBox.TemplateControl = Me
            newPowerBox.ApplyStyleSheetSkin(Me)
            newPowerBox.ID = "sodienmoitxt"
            newPowerBox.CssClass = "form-control"
            newPowerBox.Width = New Unit(100.0R, UnitType.Pixel)
            newPowerBox.Text = "0"
            newPowerBox.MaxLength = 10
            Return newPowerBox
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(container As Control)
            Dim newPowerBox As TextBox
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            newPowerBox = __BuildControl__control40()
            parser.AddParsedSubObject(newPowerBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As TemplateField
            Dim field As New TemplateField()
            ' Template column for "sodienmoitxt".
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control39), Nothing)
            field.HeaderText = "Số điện mới"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As TextBox
            ' Third meter box, "sonuoccutxt". It has the same defaults.
            Dim oldWaterBox As New TextBox()
            oldWaterBox.TemplateControl = Me
            oldWaterBox.ApplyStyleSheetSkin(Me)
            oldWaterBox.ID = "sonuoccutxt"
            oldWaterBox.CssClass = "form-control"
            oldWaterBox.Width = New Unit(100.0R, UnitType.Pixel)
            oldWaterBox.Text = "0"
            oldWaterBox.MaxLength = 10
            Return oldWaterBox
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control42(container As Control)
            Dim oldWaterBox As TextBox
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            oldWaterBox = __BuildControl__control43()
            parser.AddParsedSubObject(oldWaterBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As TemplateField
            Dim field As New TemplateField()
            ' Template column for "sonuoccutxt".
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control42), Nothing)
            field.HeaderText = "Số nước cũ"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As TextBox
            ' Fourth meter box, "sonuocmoitxt". It has the same defaults.
            Dim newWaterBox As New TextBox()
            newWaterBox.TemplateControl = Me
            newWaterBox.ApplyStyleSheetSkin(Me)
            newWaterBox.ID = "sonuocmoitxt"
            newWaterBox.CssClass = "form-control"
            newWaterBox.Width = New Unit(100.0R, UnitType.Pixel)
            newWaterBox.Text = "0"
            newWaterBox.MaxLength = 10
            Return newWaterBox
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(container As Control)
            Dim newWaterBox As TextBox
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            newWaterBox = __BuildControl__control46()
            parser.AddParsedSubObject(newWaterBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As TemplateField
            Dim field As New TemplateField()
            ' Template column for "sonuocmoitxt".
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control45), Nothing)
            field.HeaderText = "Số nước mới"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As TextBox
            ' Box for "sotienpstxt". It follows the meter boxes' pattern but is 150 pixels wide.
            ' It also starts at "0" and allows at most 10 characters in the browser.
            Dim otherChargeBox As New TextBox()
            otherChargeBox.TemplateControl = Me
            otherChargeBox.ApplyStyleSheetSkin(Me)
            otherChargeBox.ID = "sotienpstxt"
            otherChargeBox.CssClass = "form-control"
            otherChargeBox.Width = New Unit(150.0R, UnitType.Pixel)
            otherChargeBox.Text = "0"
            otherChargeBox.MaxLength = 10
            Return otherChargeBox
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control48(container As Control)
            Dim otherChargeBox As TextBox
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            otherChargeBox = __BuildControl__control49()
            parser.AddParsedSubObject(otherChargeBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As TemplateField
            Dim field As New TemplateField()
            ' Template column for "sotienpstxt", the last input column before the bound columns.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control48), Nothing)
            field.HeaderText = "Số tiền khác"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As BoundField
            ' Bound column whose header is fixed at 150 pixels wide. Like the other bound columns
            ' here, it has no DataField set.
            Dim field As New BoundField()
            field.HeaderText = "Giá thuê"
            field.ItemStyle.VerticalAlign = VerticalAlign.Middle
            field.HeaderStyle.Width = New Unit(150.0R, UnitType.Pixel)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As BoundField
            ' Bound column with only a header and middle vertical alignment.
            Dim field As New BoundField()
            field.HeaderText = "Số Lượng"
            field.ItemStyle.VerticalAlign = VerticalAlign.Middle
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As BoundField
            ' Bound column with only a header and middle vertical alignment.
            Dim field As New BoundField()
            field.HeaderText = "Ngày TT"
            field.ItemStyle.VerticalAlign = VerticalAlign.Middle
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As BoundField
            ' Bound column with only a header and middle vertical alignment.
            Dim field As New BoundField()
            field.HeaderText = "Đơn giá điện"
            field.ItemStyle.VerticalAlign = VerticalAlign.Middle
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As BoundField
            ' Bound column with only a header and middle vertical alignment.
            Dim field As New BoundField()
            field.HeaderText = "Đơn giá nước"
            field.ItemStyle.VerticalAlign = VerticalAlign.Middle
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control55() As BoundField
            ' Last bound column, again with only a header and alignment. It sits just before the
            ' delete column.
            Dim field As New BoundField()
            field.HeaderText = "ĐVT nước"
            field.ItemStyle.VerticalAlign = VerticalAlign.Middle
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As ImageButton
            ' Builds a row's delete button. Inside a GridView, the CommandName "Delete" makes a
            ' click raise the grid's row-deleting events for that row, not an ordinary command.
            Dim deleteButton As New ImageButton()
            deleteButton.TemplateControl = Me
            deleteButton.ApplyStyleSheetSkin(Me)
            deleteButton.ID = "ImageButton1"
            deleteButton.CommandName = "Delete"
            ' The "~" path resolves against the application root through the TemplateControl set
            ' just above.
            deleteButton.ImageUrl = "~/Icon/clear.png"
            deleteButton.CssClass = "btn btn-outline-danger"
            deleteButton.Height = New Unit(30.0R, UnitType.Pixel)
            deleteButton.Width = New Unit(40.0R, UnitType.Pixel)
            Return deleteButton
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(container As Control)
            Dim deleteButton As ImageButton
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbLf & "                                                "))
            deleteButton = __BuildControl__control58()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "                                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control59(itemStyle As TableItemStyle)
            itemStyle.CssClass = "sticky-column"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As TemplateField
            ' Delete column: no header text, a 60-pixel item width and the sticky style. It has no
            ' extraction method, because the delete command itself identifies the row.
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control57), Nothing)
            field.ItemStyle.Width = New Unit(60.0R, UnitType.Pixel)
            __BuildControl__control59(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(columns As DataControlFieldCollection)
            Dim idField As TemplateField = __BuildControl__control9()
            ' ID goes in first, so it always occupies cell 0.
            columns.Add(idField)
            Dim otherChargeField As TemplateField
            Dim rentField, quantityField, paymentDateField, powerPriceField, waterPriceField, waterUnitField As BoundField
            Dim deleteField As TemplateField
            Dim roomField As TemplateField = __BuildControl__control12()
            columns.Add(roomField)
            Dim buildingField As BoundField = __BuildControl__control15()
            columns.Add(buildingField)
            Dim monthField As TemplateField = __BuildControl__control16()
            columns.Add(monthField)
            Dim yearField As TemplateField = __BuildControl__control32()
            columns.Add(yearField)
            Dim oldPowerField As TemplateField = __BuildControl__control35()
            columns.Add(oldPowerField)
            Dim newPowerField As TemplateField = __BuildControl__control38()
            columns.Add(newPowerField)
            Dim oldWaterField As TemplateField = __BuildControl__control41()
            columns.Add(oldWaterField)
            Dim newWaterField As TemplateField = __BuildControl__control44()
            columns.Add(newWaterField)
            otherChargeField = __BuildControl__control47()
            columns.Add(otherChargeField)
            rentField = __BuildControl__control50()
            columns.Add(rentField)
            quantityField = __BuildControl__control51()
            columns.Add(quantityField)
            paymentDateField = __BuildControl__control52()
            columns.Add(paymentDateField)
            powerPriceField = __BuildControl__control53()
            columns.Add(powerPriceField)
            waterPriceField = __BuildControl__control54()
            columns.Add(waterPriceField)
            waterUnitField = __BuildControl__control55()
            columns.Add(waterUnitField)
            deleteField = __BuildControl__control56()
            columns.Add(deleteField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlGridView1() As GridView
            ' Builds the grid and stores it in the base class's GridView1 field before configuring
            ' it, so the base class works with this same instance.
            Dim grid As New GridView()
            Me.GridView1 = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "GridView1"
            grid.CssClass = "table table-bordered table-hover m-0"
            ' Automatic columns are off, so only the seventeen columns added below appear,
            ' whatever the data source contains.
            grid.AutoGenerateColumns = False
            ' A footer row is rendered even though no column defines footer content here.
            grid.ShowFooter = True
            grid.Font.Bold = True
            grid.Width = New Unit(100.0R, UnitType.Percentage)
            ' The columns must be added to this grid's own Columns collection before the grid is
            ' returned and parsed into the panel.
            __BuildControl__control8(grid.Columns)
            Return grid
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton1() As LinkButton
            ' Builds the add button below the grid and stores it in LinkButton1.
            Dim addLink As New LinkButton()
            Me.LinkButton1 = addLink
            addLink.TemplateControl = Me
            addLink.ApplyStyleSheetSkin(Me)
            addLink.ID = "LinkButton1"
            addLink.CssClass = "btn btn-primary"
            Dim parser As IParserAccessor = addLink
            ' The button's content is literal HTML with an icon element before the text. That HTML
            ' passes through as-is, so the icon needs the Font Awesome stylesheet added in the
            ' head.
            parser.AddParsedSubObject(New LiteralControl(vbLf & "                                    <i class=""fas fa-plus-circle""></i> Thêm" & vbLf & "                                "))
            ' Removing before adding keeps LinkButton1_Click attached exactly once for this
            ' instance.
            RemoveHandler addLink.Click, AddressOf Me.LinkButton1_Click
            AddHandler addLink.Click, AddressOf Me.LinkButton1_Click
            Return addLink
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(container As Control)
            Dim grid As GridView
            Dim addLink As LinkButton
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""card shadow-sm"">" & vbLf & "            <div class=""card-body"">" & vbLf & "                <div class=""table-responsive"">" & vbCrLf & "                            "))
            grid = __BuildControlGridView1()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                            <div class=""text-end mt-3"">" & vbLf & "                                "))
            addLink = __BuildControlLinkButton1()
            parser.AddParsedSubObject(addLink)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "                            </div>" & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            Me.UpdatePanel1 = panel
            ' The panel's content is built through a template, so the grid and the add button are
            ' created when the panel instantiates that template, not directly by the form. Their
            ' postbacks, including the room lists' automatic ones, come from inside the panel,
            ' which lets them be handled as partial-page updates.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
            panel.ID = "UpdatePanel1"
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlButton1() As Button
            ' Builds the finish button below the panel and stores it in Button1. It has no handler
            ' attached here, and because it is outside the UpdatePanel, its click posts back the
            ' whole page.
            Dim finishButton As New Button()
            Me.Button1 = finishButton
            finishButton.ApplyStyleSheetSkin(Me)
            finishButton.ID = "Button1"
            finishButton.CssClass = "btn btn-success"
            finishButton.Text = "Hoàn tất"
            Return finishButton
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTextBox4() As TextBox
            ' Builds a text box that is never rendered and stores it in TextBox4.
            Dim hiddenBox As New TextBox()
            Me.TextBox4 = hiddenBox
            hiddenBox.ApplyStyleSheetSkin(Me)
            hiddenBox.ID = "TextBox4"
            hiddenBox.Width = New Unit(63.0R, UnitType.Pixel)
            ' Visible = False keeps the control out of the HTML entirely, so the browser never
            ' sees or posts its value. Only server code can read or change its Text.
            hiddenBox.Visible = False
            Return hiddenBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel5() As Label
            ' Hidden label stored in Label5. Its placeholder text is "Label", and it is never
            ' rendered while Visible is False.
            Dim hiddenLabel As New Label()
            Me.Label5 = hiddenLabel
            hiddenLabel.ApplyStyleSheetSkin(Me)
            hiddenLabel.ID = "Label5"
            hiddenLabel.Text = "Label"
            hiddenLabel.Visible = False
            Return hiddenLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel6() As Label
            ' Hidden label stored in Label6, with the same placeholder and visibility as Label5.
            Dim hiddenLabel As New Label()
            Me.Label6 = hiddenLabel
            hiddenLabel.ApplyStyleSheetSkin(Me)
            hiddenLabel.ID = "Label6"
            hiddenLabel.Text = "Label"
            hiddenLabel.Visible = False
            Return hiddenLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabeluseran() As Label
            ' Hidden label stored in Labeluseran. It renders nothing, so it serves only as a value
            ' holder on the server side.
            Dim hiddenLabel As New Label()
            Me.Labeluseran = hiddenLabel
            hiddenLabel.ApplyStyleSheetSkin(Me)
            hiddenLabel.ID = "Labeluseran"
            hiddenLabel.Text = "Label"
            hiddenLabel.Visible = False
            Return hiddenLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLabeluseridan() As Label
            ' Hidden label stored in Labeluseridan, set up the same way as Labeluseran.
            Dim hiddenLabel As New Label()
            Me.Labeluseridan = hiddenLabel
            hiddenLabel.ApplyStyleSheetSkin(Me)
            hiddenLabel.ID = "Labeluseridan"
            hiddenLabel.Text = "Label"
            hiddenLabel.Visible = False
            Return hiddenLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            ' Builds the server form and stores it in form1. Every interactive control is parsed
            ' inside it, which their postbacks require.
            Dim formControl As New HtmlForm()
            Me.form1 = formControl
            formControl.ID = "form1"
            Dim homeLink As LinkButton
            Dim userIdLabel As Label
            Dim revenueLink As LinkButton
            Dim manager As ScriptManager
            Dim panel As UpdatePanel
            Dim finishButton As Button
            Dim hiddenBox As TextBox
            Dim label5Control, label6Control, userLabel As Label
            Dim parser As IParserAccessor = formControl
            ' Opens the container and the breadcrumb list. The breadcrumb items themselves are the
            ' two link buttons that follow.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""container py-4"">" & vbCrLf & "            <!-- Breadcrumb -->" & vbCrLf & "            <nav aria-label=""breadcrumb"">" & vbCrLf & "                <ol class=""breadcrumb bg-light p-2 rounded"">" & vbCrLf & "                    <li class=""breadcrumb-item"">"))
            homeLink = __BuildControlLinkButton2()
            parser.AddParsedSubObject(homeLink)
            parser.AddParsedSubObject(New LiteralControl("</li>" & vbCrLf & "                    <li class=""breadcrumb-item"">"))
            revenueLink = __BuildControlLinkButton3()
            parser.AddParsedSubObject(revenueLink)
            ' Adds markup read from the string resource (offset 8922, length 321) between the
            ' breadcrumb and the ScriptManager. The literal after the ScriptManager closes an <h1>
            ' and a <div>, so the opening tags must come from this resource markup.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8922, 321, False))
            ' The ScriptManager is added before the UpdatePanel, so it is already on the page when
            ' the panel looks for it.
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </h1>" & vbCrLf & "            </div>" & vbCrLf & vbCrLf & "            <!-- GridView -->" & vbCrLf & "            "))
            ' The panel goes in after the ScriptManager and before the action area.
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            <!-- Nút hành động -->" & vbCrLf & "            <div class=""text-center mt-4"">" & vbCrLf & "                "))
            ' The finish button opens the centered action area. The hidden box and labels follow
            ' it in the same div.
            finishButton = __BuildControlButton1()
            parser.AddParsedSubObject(finishButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <br />" & vbCrLf & "                <br />" & vbCrLf & "                    "))
            ' The hidden box and the four hidden labels come last. They produce no output, only
            ' the whitespace literals around them.
            hiddenBox = __BuildControlTextBox4()
            parser.AddParsedSubObject(hiddenBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            label5Control = __BuildControlLabel5()
            parser.AddParsedSubObject(label5Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            label6Control = __BuildControlLabel6()
            parser.AddParsedSubObject(label6Control)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            userLabel = __BuildControlLabeluseran()
            parser.AddParsedSubObject(userLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            userIdLabel = __BuildControlLabeluseridan()
            parser.AddParsedSubObject(userIdLabel)
            ' Closes the action area and the container div opened at the start of the form.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "               " & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return formControl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(page As them_aspx)
            ' The culture is initialized before any control is created, so culture-dependent work
            ' during the build uses the page's culture.
            Me.InitializeCulture()
            Dim headControl As HtmlHead
            Dim formControl As HtmlForm
            Dim parser As IParserAccessor = page
            ' Literal text before the doctype. It includes the leading blank lines, which are sent
            ' ahead of <!DOCTYPE html>.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            headControl = __BuildControl__control2()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body style=""background-color: #f8f9fa;"">" & vbCrLf & "    "))
            formControl = __BuildControlform1()
            parser.AddParsedSubObject(formControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Points this instance at the shared resource loaded in the constructor, starting from
            ' offset 0. All later resource reads use offsets relative to this pointer.
            Me.SetStringResourcePointer(them_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Registers the shared dependency on ~/Them.aspx with this instance.
            Me.AddWrappedFileDependencies(them_aspx.__fileDependencies)
            ' Marks the request's form, query string and cookies for validation. Potentially
            ' dangerous input then throws when those collections are read, rather than reaching
            ' the handlers.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1361494090
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
