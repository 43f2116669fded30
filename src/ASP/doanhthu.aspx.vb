' Builds the control tree and markup for a revenue ("Doanh Thu") page and wires its buttons and
' grid to click and selection handlers. Static HTML comes from two sources: inline literals, and
' consecutive slices of one string resource that is read once and shared by all instances.
' Construction runs first. FrameworkInitialize then points the page at that resource, builds the
' tree from the document root down to each label, and turns on request validation. A ScriptManager
' and an UpdatePanel let selecting a grid row refresh the receipt area by asynchronous postback
' instead of reloading the whole page.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP
''' <summary>
''' The page class inherits RPMS._Default, and the event handlers and control members it uses come
''' from there. Because it implements IRequiresSessionState, ASP.NET gives it read/write session
''' state on every request.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class doanhthu_aspx
    Inherits RPMS._Default
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' This is shared by every instance of the page. It is set to True after the first constructor
    ''' call, so the resource read and the dependency list are built only once per application
    ''' domain.
    ''' </summary>
    Private Shared __initialized As Boolean

    ''' <summary>
    ''' Holds the page's string resource after the first construction. FrameworkInitialize hands it
    ''' to each new instance so the offset-based literals can read from it.
    ''' </summary>
    Private Shared __stringResource As Object

    ''' <summary>
    ''' Holds the wrapped dependency list (this page's own .aspx path). It is registered on every
    ''' instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' The path is set before the shared initialization below. ReadStringResource and
        ' GetWrappedFileDependencies run in the context of this page instance.
        Me.AppRelativeVirtualPath = "~/doanhthu.aspx"
        ' Only the first instance takes this branch. Later instances reuse the shared resource and
        ' dependency objects rather than reading them again.
        If (doanhthu_aspx.__initialized = False) Then
            doanhthu_aspx.__stringResource = Me.ReadStringResource()
            Dim dependencies(0) As String
            dependencies(0) = "~/doanhthu.aspx"
            doanhthu_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            doanhthu_aspx.__initialized = True
        End If
        ' ScriptTimeout is measured in seconds. It is assigned on every construction, not only the
        ' first.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Exposes the current request's profile typed as DefaultProfile. The cast is done on every
    ''' access.
    ''' </summary>
    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returning False means handlers such as Page_Load are not attached by name. Each handler has
    ''' to be attached explicitly, as the AddHandler calls below do for the buttons.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Gives page code direct access to the HttpApplication that is serving this request.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
        Get
            Return Me.Context.ApplicationInstance
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        ' The title text "Doanh Thu" is added as a literal child, so it renders inside the title
        ' element.
        Dim title As New HtmlTitle()
        Dim parser As IParserAccessor = title
        parser.AddParsedSubObject(New LiteralControl("Doanh Thu"))
        Return title
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlMeta
        ' The viewport meta tag makes the responsive layout scale to the device width.
        Dim meta As New HtmlMeta()
        meta.Name = "viewport"
        meta.Content = "width=device-width, initial-scale=1"
        Return meta
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "https://cdn.jsdelivr.net/npm/bootstrap@5.3.0/dist/css/bootstrap.min.css"
        ' HtmlLink has no Rel property, so "rel" is written through the attribute accessor.
        ' Without it the browser would not treat the link as a stylesheet.
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "https://cdnjs.cloudflare.com/ajax/libs/font-awesome/6.4.0/css/all.min.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "https://fonts.googleapis.com/css2?family=Roboto&display=swap"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "https://fonts.googleapis.com/icon?family=Material+Icons"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        Return link
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        ' Children are added in a fixed order: title, viewport meta, then the Bootstrap, Font
        ' Awesome, Roboto font and Material Icons stylesheets. __Render__control2 renders them by
        ' index 0 to 5, so adding, removing or reordering a child here must be matched there.
        Dim head As New HtmlHead("head")
        Dim title As HtmlTitle = Me.__BuildControl__control3()
        Dim meta As HtmlMeta
        Dim bootstrapLink, fontAwesomeLink, robotoLink, iconsLink As HtmlLink
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(title)
        meta = Me.__BuildControl__control4()
        parser.AddParsedSubObject(meta)
        bootstrapLink = Me.__BuildControl__control5()
        parser.AddParsedSubObject(bootstrapLink)
        fontAwesomeLink = Me.__BuildControl__control6()
        parser.AddParsedSubObject(fontAwesomeLink)
        robotoLink = Me.__BuildControl__control7()
        parser.AddParsedSubObject(robotoLink)
        iconsLink = Me.__BuildControl__control8()
        parser.AddParsedSubObject(iconsLink)
        ' A render delegate replaces the head's normal child rendering. This lets the custom
        ' script block follow the six children directly.
        head.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
        Return head
    End Function

    ''' <summary>
    ''' Writes the head contents: the six child controls in order, then a script that starts a
    ''' SelectRow function. The grid's client ID is inserted into that script between the inline
    ''' opening and the rest of the script.
    ''' </summary>
    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        parameterContainer.Controls(4).RenderControl(__w)
        parameterContainer.Controls(5).RenderControl(__w)
        ' The script is cut off right after getElementById(' on purpose. The next two writes
        ' supply the grid's ID and then the remainder of the function.
        __w.Write(vbLf & "    <script type=""text/javascript"">" & vbLf & "        function SelectRow(row) {" & vbCrLf & "            var grid = document.getElementById('")
        ' The script uses ClientID, not the server ID, because the grid sits inside the
        ' UpdatePanel template. It relies on GridView1 having been assigned when that template was
        ' instantiated, which happens before the head renders.
        __w.Write(GridView1.ClientID)
        ' Writes the first 1693 bytes of the shared resource, starting at offset 0. This closes
        ' the script and the head. Every later resource slice starts where the previous one ended
        ' (1693, 1981, 2830, 3315, 3645, 4121), so changing one length shifts all the slices after
        ' it.
        Me.WriteUTF8ResourceString(__w, 0, 1693, False)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        ' The ScriptManager is required by the UpdatePanel. __BuildControlform1 adds it to the
        ' form before the panel because it must appear before any control that needs it.
        Dim manager As New ScriptManager()
        ScriptManager1 = manager
        manager.ID = "ScriptManager1"
        Return manager
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLinkButton1() As LinkButton
        Dim button As New LinkButton()
        LinkButton1 = button
        ' The skin is applied before the ID and CssClass are set. Values set here after skinning
        ' override the skin's values.
        button.ApplyStyleSheetSkin(Me)
        button.ID = "LinkButton1"
        button.CssClass = "text-decoration-none"
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(New LiteralControl("Trang chủ"))
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLinkButton2() As LinkButton
        Dim button As New LinkButton()
        LinkButton2 = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "LinkButton2"
        ' The current breadcrumb entry is marked bold with "fw-bold". The home entry (LinkButton1)
        ' does not get it.
        button.CssClass = "fw-bold text-decoration-none"
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(New LiteralControl("Doanh thu"))
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllnkAdd() As LinkButton
        Dim button As New LinkButton()
        lnkAdd = button
        ' TemplateControl is set to the page so the Click handler is bound to this page instance.
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "lnkAdd"
        button.CssClass = "btn-action"
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(New LiteralControl(vbLf & "                        <span class=""material-icons"">add_circle</span> Thêm" & vbLf & "                    "))
        ' Detaching before attaching keeps lnkAdd_Click from being subscribed twice to this
        ' button's Click event.
        RemoveHandler button.Click, AddressOf Me.lnkAdd_Click
        AddHandler button.Click, AddressOf Me.lnkAdd_Click
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllnkDelete() As LinkButton
        Dim button As New LinkButton()
        lnkDelete = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "lnkDelete"
        button.CssClass = "btn-action"
        ' If the user cancels the confirm dialog, the script returns false and the postback never
        ' happens, so lnkDelete_Click does not run. The dialog asks whether the user is sure they
        ' want to delete.
        button.OnClientClick = "return confirm('Bạn có chắc chắn muốn xóa không?');"
        Dim parser As IParserAccessor = button
        parser.AddParsedSubObject(New LiteralControl(vbLf & "                        <span class=""material-icons"">delete</span> Xóa" & vbLf & "                    "))
        RemoveHandler button.Click, AddressOf Me.lnkDelete_Click
        AddHandler button.Click, AddressOf Me.lnkDelete_Click
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllnkPrint() As LinkButton
        Dim button As New LinkButton()
        lnkPrint = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "lnkPrint"
        button.CssClass = "btn-action"
        Dim parser As IParserAccessor = button
        ' The button shows a "print" icon with the text "In biên lai". Clicking it posts back to
        ' lnkPrint_Click.
        parser.AddParsedSubObject(New LiteralControl(vbLf & "                        <span class=""material-icons"">print</span> In biên lai" & vbLf & "                    "))
        RemoveHandler button.Click, AddressOf Me.lnkPrint_Click
        AddHandler button.Click, AddressOf Me.lnkPrint_Click
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllnkPayment() As LinkButton
        Dim button As New LinkButton()
        lnkPayment = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "lnkPayment"
        button.CssClass = "btn-action"
        Dim parser As IParserAccessor = button
        ' The button shows a "payments" icon with the text "Đổi tình trạng". Clicking it posts
        ' back to lnkPayment_Click.
        parser.AddParsedSubObject(New LiteralControl(vbLf & "                        <span class=""material-icons"">payments</span> Đổi tình trạng" & vbLf & "                    "))
        RemoveHandler button.Click, AddressOf Me.lnkPayment_Click
        AddHandler button.Click, AddressOf Me.lnkPayment_Click
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
        ' The header row gets Bootstrap's "table-primary" class.
        __ctrl.CssClass = "table-primary"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As TableItemStyle)
        __ctrl.CssClass = "table-light"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal __ctrl As TableItemStyle)
        ' Data rows alternate between the "table-light" class (RowStyle) and "table-white"
        ' (AlternatingRowStyle).
        __ctrl.CssClass = "table-white"
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control13(ByVal __ctrl As TableItemStyle)
        ' The selected row gets explicit colors and bold text rather than a CSS class. The three
        ' values together mark the row picked through the Select link.
        __ctrl.BackColor = System.Drawing.Color.FromArgb(208, 235, 255)
        __ctrl.ForeColor = System.Drawing.Color.FromArgb(33, 37, 41)
        __ctrl.Font.Bold = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlGridView1() As GridView
        Dim grid As New GridView()
        GridView1 = grid
        grid.TemplateControl = Me
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "GridView1"
        grid.Width = New Unit(100.0R, UnitType.Percentage)
        grid.CssClass = "table table-bordered table-hover m-0"
        ' Paging is on and shown as numeric page links. No DataSourceID is set, so page clicks
        ' raise PageIndexChanging, and that event must be handled for paging to work.
        grid.AllowPaging = True
        grid.PagerSettings.Mode = PagerButtons.Numeric
        grid.PagerStyle.HorizontalAlign = HorizontalAlign.Center
        grid.EnableViewState = True
        ' With "ID" as the data key, DataKeys(rowIndex) returns that row's ID value. Any data
        ' bound to the grid must contain an ID column, or binding fails.
        Dim keyNames(0) As String
        keyNames(0) = "ID"
        grid.DataKeyNames = keyNames
        ' This adds a Select link to each row. Clicking it raises SelectedIndexChanged, which the
        ' UpdatePanel trigger turns into an asynchronous postback.
        grid.AutoGenerateSelectButton = True
        ' The four style helpers fill the grid's existing style objects rather than replacing
        ' them.
        Me.__BuildControl__control10(grid.HeaderStyle)
        Me.__BuildControl__control11(grid.RowStyle)
        Me.__BuildControl__control12(grid.AlternatingRowStyle)
        Me.__BuildControl__control13(grid.SelectedRowStyle)
        Return grid
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTextBox2() As TextBox
        Dim box As New TextBox()
        TextBox2 = box
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "TextBox2"
        ' TextBox2 gets the "form-control" class. TextBox1 below gets none.
        box.CssClass = "form-control"
        Return box
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTextBox1() As TextBox
        Dim box As New TextBox()
        TextBox1 = box
        box.TemplateControl = Me
        box.ApplyStyleSheetSkin(Me)
        box.ID = "TextBox1"
        ' Both text boxes sit inside a "d-none" div, so they are hidden by CSS but still rendered.
        ' Their values are therefore posted back with the form.
        Return box
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabeluseran() As Label
        Dim lbl As New Label()
        Labeluseran = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Labeluseran"
        lbl.Text = "Label"
        ' Visible = False means the label is never sent to the browser. Text assigned to it after
        ' initialization still survives postbacks through view state, so it can only carry values
        ' between server requests.
        lbl.Visible = False
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As Label
        Dim lbl As New Label()
        Label1 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label1"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel2() As Label
        Dim lbl As New Label()
        Label2 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label2"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel3() As Label
        Dim lbl As New Label()
        Label3 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label3"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel4() As Label
        Dim lbl As New Label()
        Label4 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label4"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel7() As Label
        Dim lbl As New Label()
        Label7 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label7"
        ' Label7 sits under the static electricity formula text. Label5 holds the electricity
        ' amount in the next cell.
        lbl.Text = "Label"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel5() As Label
        Dim lbl As New Label()
        Label5 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label5"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel11() As Label
        Dim lbl As New Label()
        Label11 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label11"
        lbl.Text = "Label"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel6() As Label
        Dim lbl As New Label()
        Label6 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label6"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel15() As Label
        Dim lbl As New Label()
        Label15 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label15"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel14() As Label
        Dim lbl As New Label()
        Label14 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label14"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel19() As Label
        Dim lbl As New Label()
        Label19 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label19"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel8() As Label
        Dim lbl As New Label()
        Label8 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label8"
        ' These three labels start with placeholder text ("1a", "099", "ngân hàng"). They render
        ' in the bank-details block next to the QR image.
        lbl.Text = "1a"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel9() As Label
        Dim lbl As New Label()
        Label9 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label9"
        lbl.Text = "099"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel10() As Label
        Dim lbl As New Label()
        Label10 = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Label10"
        lbl.Text = "ngân hàng"
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabelurlqr() As Label
        Dim lbl As New Label()
        Labelurlqr = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Labelurlqr"
        lbl.Text = "Label"
        ' Like Labeluseran, this label and Labelphuongthuc are kept out of the HTML. Their text
        ' can still be carried across postbacks in view state.
        lbl.Visible = False
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabelphuongthuc() As Label
        Dim lbl As New Label()
        Labelphuongthuc = lbl
        lbl.TemplateControl = Me
        lbl.ApplyStyleSheetSkin(Me)
        lbl.ID = "Labelphuongthuc"
        lbl.Text = "Label"
        lbl.Visible = False
        Return lbl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImage1() As Image
        Dim img As New Image()
        Image1 = img
        img.TemplateControl = Me
        img.ApplyStyleSheetSkin(Me)
        img.ID = "Image1"
        img.CssClass = "img-fluid rounded"
        ' The image is fixed at 150×150 pixels even though it has the "img-fluid" class.
        img.Height = New Unit(150.0R, UnitType.Pixel)
        img.Width = New Unit(150.0R, UnitType.Pixel)
        Return img
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHiddenShowModal() As HiddenField
        Dim hidden As New HiddenField()
        HiddenShowModal = hidden
        hidden.TemplateControl = Me
        hidden.ID = "HiddenShowModal"
        ' The field starts as "false" and is posted back with the form. This lets client script
        ' and server code agree on whether the modal should be shown after a postback.
        hidden.Value = "false"
        Return hidden
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As Control)
        Dim addButton As LinkButton
        Dim yearLabel, roomLabel, rentLabel, electricDetailLabel, electricLabel, waterDetailLabel, waterLabel, otherDetailLabel, otherLabel, totalLabel As Label
        Dim deleteButton As LinkButton
        Dim bankNameLabel, accountLabel, bankLabel, qrUrlLabel, methodLabel As Label
        Dim qrImage As Image
        Dim showModalField As HiddenField
        Dim printButton, paymentButton As LinkButton
        Dim grid As GridView
        Dim textBox2Ctrl, textBox1Ctrl As TextBox
        Dim userLabel, monthLabel As Label
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl("  " & vbLf & "            <!-- Nút hành động -->  " & vbLf & "          <div class=""section"">" & vbLf & "            <div class=""card"">" & vbLf & "                <div class=""btn-row"">" & vbLf & "                    "))
        addButton = Me.__BuildControllnkAdd()
        parser.AddParsedSubObject(addButton)
        parser.AddParsedSubObject(New LiteralControl(vbLf & vbLf & "                    "))
        deleteButton = Me.__BuildControllnkDelete()
        parser.AddParsedSubObject(deleteButton)
        parser.AddParsedSubObject(New LiteralControl(vbLf & vbLf & "                    "))
        printButton = Me.__BuildControllnkPrint()
        parser.AddParsedSubObject(printButton)
        parser.AddParsedSubObject(New LiteralControl(vbLf & vbLf & "                    "))
        paymentButton = Me.__BuildControllnkPayment()
        parser.AddParsedSubObject(paymentButton)
        ' Resource slice from offset 1693, length 288, ends at 1981. True means it is decoded as
        ' UTF-8 into a literal that opens the grid's container.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1693, 288, True))
        grid = Me.__BuildControlGridView1()
        parser.AddParsedSubObject(grid)
        parser.AddParsedSubObject(New LiteralControl(vbLf & "                </div>" & vbLf & "        </div>" & vbLf & "    </div>" & vbLf & "</div>" & vbLf & vbLf & "            <!-- Thông tin người dùng (ẩn) -->" & vbLf & "            <div class=""d-none"">" & vbLf & "                "))
        textBox2Ctrl = Me.__BuildControlTextBox2()
        parser.AddParsedSubObject(textBox2Ctrl)
        parser.AddParsedSubObject(New LiteralControl(vbLf & "                "))
        textBox1Ctrl = Me.__BuildControlTextBox1()
        parser.AddParsedSubObject(textBox1Ctrl)
        parser.AddParsedSubObject(New LiteralControl(vbLf & "                "))
        userLabel = Me.__BuildControlLabeluseran()
        parser.AddParsedSubObject(userLabel)
        ' The slice from 1981, length 849, holds the markup before the first receipt field. Label1
        ' follows it, just ahead of the "Năm" (year) cell.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1981, 849, False))
        monthLabel = Me.__BuildControlLabel1()
        parser.AddParsedSubObject(monthLabel)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbLf & "              <div class=""col-md-4""><strong>Năm:</strong> "))
        yearLabel = Me.__BuildControlLabel2()
        parser.AddParsedSubObject(yearLabel)
        parser.AddParsedSubObject(New LiteralControl("</div>" & vbLf & "              <div class=""col-md-4""><strong>Phòng:</strong> "))
        roomLabel = Me.__BuildControlLabel3()
        parser.AddParsedSubObject(roomLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2830, 485, False))
        rentLabel = Me.__BuildControlLabel4()
        parser.AddParsedSubObject(rentLabel)
        ' The electricity row shows the static formula "(Số mới - Số cũ) × Đơn giá điện". For
        ' example, new reading 150, old reading 120 and price 3,500 give 30 × 3,500 = 105,000. The
        ' amount shown comes from Label5.
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbLf & "                </tr>" & vbLf & "                <tr>" & vbLf & "                  <td>Tiền điện</td>" & vbLf & "                  <td>(Số mới - Số cũ) × Đơn giá điện<br />" & vbCrLf & "                     "))
        electricDetailLabel = Me.__BuildControlLabel7()
        parser.AddParsedSubObject(electricDetailLabel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  </td>" & vbLf & "                  <td>"))
        electricLabel = Me.__BuildControlLabel5()
        parser.AddParsedSubObject(electricLabel)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbLf & "                </tr>" & vbLf & "                <tr>" & vbLf & "                  <td>Tiền nước</td>" & vbLf & "                  <td>"))
        waterDetailLabel = Me.__BuildControlLabel11()
        parser.AddParsedSubObject(waterDetailLabel)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbLf & "                  <td>"))
        waterLabel = Me.__BuildControlLabel6()
        parser.AddParsedSubObject(waterLabel)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbLf & "                </tr>" & vbLf & "                <tr>" & vbLf & "                  <td>Tiền khác</td>" & vbLf & "                  <td>"))
        otherDetailLabel = Me.__BuildControlLabel15()
        parser.AddParsedSubObject(otherDetailLabel)
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbLf & "                  <td>"))
        otherLabel = Me.__BuildControlLabel14()
        parser.AddParsedSubObject(otherLabel)
        ' Water and other charges each get a detail label and an amount label (Label11/Label6 and
        ' Label15/Label14). Label19 holds the total shown after "Tổng cộng".
        parser.AddParsedSubObject(New LiteralControl("</td>" & vbLf & "                </tr>" & vbLf & "              </tbody>" & vbLf & "            </table>" & vbLf & "            <!-- Tổng cộng -->" & vbLf & "            <div class=""row mb-4"">" & vbLf & "              <div class=""col text-end fw-bold fs-5"">" & vbLf & "                Tổng cộng: "))
        totalLabel = Me.__BuildControlLabel19()
        parser.AddParsedSubObject(totalLabel)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3315, 330, False))
        bankNameLabel = Me.__BuildControlLabel8()
        parser.AddParsedSubObject(bankNameLabel)
        parser.AddParsedSubObject(New LiteralControl("</p>" & vbLf & "    <p><strong>Số tài khoản: </strong> "))
        accountLabel = Me.__BuildControlLabel9()
        parser.AddParsedSubObject(accountLabel)
        parser.AddParsedSubObject(New LiteralControl("</p>" & vbLf & "    <p><strong>"))
        bankLabel = Me.__BuildControlLabel10()
        parser.AddParsedSubObject(bankLabel)
        parser.AddParsedSubObject(New LiteralControl("</strong></p>" & vbLf & "      <p> "))
        qrUrlLabel = Me.__BuildControlLabelurlqr()
        parser.AddParsedSubObject(qrUrlLabel)
        parser.AddParsedSubObject(New LiteralControl("</p>" & vbLf & "       <p> "))
        methodLabel = Me.__BuildControlLabelphuongthuc()
        parser.AddParsedSubObject(methodLabel)
        parser.AddParsedSubObject(New LiteralControl("</p>" & vbLf & "  </div>             " & vbLf & "  <div style=""flex: 0 0 120px; text-align: center;"">" & vbLf & "    "))
        qrImage = Me.__BuildControlImage1()
        parser.AddParsedSubObject(qrImage)
        ' The slice from 3645, length 476, ends at 4121. That is where the page-level trailing
        ' slice in __BuildControlTree begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3645, 476, False))
        showModalField = Me.__BuildControlHiddenShowModal()
        parser.AddParsedSubObject(showModalField)
        parser.AddParsedSubObject(New LiteralControl(vbLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' The trigger finds the grid by the ID string "GridView1". Renaming the grid's ID without
        ' updating this string breaks the trigger lookup.
        trigger.ControlID = "GridView1"
        trigger.EventName = "SelectedIndexChanged"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim trigger As AsyncPostBackTrigger = Me.__BuildControl__control15()
        __ctrl.Add(trigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdatePanel1 = panel
        ' The content is not built here. The CompiledTemplateBuilder calls
        ' __BuildControl__control9 when the panel instantiates its template, and that call is what
        ' assigns GridView1, the labels and the buttons.
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
        panel.ID = "UpdatePanel1"
        Me.__BuildControl__control14(panel.Triggers)
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim form As New HtmlForm()
        form1 = form
        form.ID = "form1"
        Dim manager As ScriptManager
        Dim homeButton, revenueButton As LinkButton
        Dim panel As UpdatePanel
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbLf & "        "))
        ' The ScriptManager is added before the UpdatePanel so it is on the page first. An
        ' UpdatePanel placed before it fails because it needs a ScriptManager ahead of it.
        manager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(manager)
        parser.AddParsedSubObject(New LiteralControl(vbLf & "        <div class=""container py-4"">" & vbLf & "            <!-- Breadcrumb -->" & vbLf & "            <nav aria-label=""breadcrumb"">" & vbLf & "                <ol class=""breadcrumb bg-light p-2 rounded"">" & vbLf & "                    <li class=""breadcrumb-item"">" & vbLf & "                        "))
        homeButton = Me.__BuildControlLinkButton1()
        parser.AddParsedSubObject(homeButton)
        parser.AddParsedSubObject(New LiteralControl(vbLf & "                    </li>" & vbLf & "                    <li class=""breadcrumb-item active"" aria-current=""page"">" & vbLf & "                        "))
        revenueButton = Me.__BuildControlLinkButton2()
        parser.AddParsedSubObject(revenueButton)
        ' This literal closes the breadcrumb container and writes the centered "Doanh Thu"
        ' heading. The UpdatePanel follows it.
        parser.AddParsedSubObject(New LiteralControl(vbLf & "                    </li>" & vbLf & "                </ol>" & vbLf & "            </nav>" & vbLf & "            </div>" & vbLf & "            <!-- Tiêu đề -->" & vbLf & "            <div class=""text-center mb-2"">" & vbLf & "                <h1 class=""display-5 fw-bold text-dark"">Doanh Thu</h1>" & vbLf & "            </div>" & vbLf & "  "))
        panel = Me.__BuildControlUpdatePanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbLf & "    "))
        Return form
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As doanhthu_aspx)
        ' Culture is set up before any control is created, so anything built afterwards sees the
        ' request's culture.
        Me.InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        ' The tree is assembled in order: doctype and html opening, head, body opening, form, and
        ' finally the trailing resource slice.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbLf))
        head = Me.__BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbLf & "<body style=""background-color: #f8f9fa;"">" & vbLf & "    "))
        form = Me.__BuildControlform1()
        parser.AddParsedSubObject(form)
        ' The last slice runs from 4121 for 1760 bytes, to offset 5881. It closes the body and
        ' document after the form.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4121, 1760, False))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' The resource pointer must be set before __BuildControlTree, because
        ' CreateResourceBasedLiteralControl reads from it while the tree is built.
        Me.SetStringResourcePointer(doanhthu_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' Registers the page's file dependency on this instance, using the list prepared once in
        ' the constructor.
        Me.AddWrappedFileDependencies(doanhthu_aspx.__fileDependencies)
        ' ValidateInput turns on request validation. Form, query string and cookie values are
        ' checked for dangerous content when page code reads them, and bad input raises an
        ' exception at that point.
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns a fixed value that identifies this page type. It does not depend on instance
        ' state.
        Return 2091045435
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Delegates the request to the base class, which runs the full page lifecycle, including
        ' FrameworkInitialize above.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
