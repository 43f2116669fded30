' Builds the Home page's control tree in code: the HTML shell, a head with a title and a literal
' taken from a string resource, and a form holding a user label, a logout button, a 300×300 pie
' chart and four image-and-link menu pairs. FrameworkInitialize drives the work. It points the
' page at the shared string resource, then calls __BuildControlTree, which calls the head and form
' builders, which call one builder per server control. It then registers file dependencies and
' turns on request validation. The first constructor call fills the shared string resource and
' dependency list, and every later instance reuses them.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.DataVisualization.Charting

Namespace ASP
    ''' <summary>
    ''' Adds no page logic of its own: behaviour comes from RPMS.Home, and this class only supplies
    ''' the control tree and page plumbing. Implementing IRequiresSessionState gives the request
    ''' read-write access to session state.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class home_aspx
        Inherits RPMS.Home
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Becomes True once the first instance has filled the two shared fields below, so later
        ''' constructions skip reading the resource and building the dependency list again.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the string resource read once in the constructor; FrameworkInitialize hands it to
        ''' the page before any resource-based literal is created from it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped file dependency list (just "~/Home.aspx"), shared by all instances and
        ''' attached to each one in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Sets the app-relative path before the one-time initialisation, fills the shared fields
        ''' only on the first construction, and sets the script timeout on every construction
        ''' because it is per-request state, not shared state.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Home.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(0) As String
                dependencies(0) = "~/Home.aspx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Casts the context's profile to DefaultProfile; the cast assumes no custom profile type
        ''' is configured.
        ''' </summary>
        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                Return DirectCast(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' Returning False stops ASP.NET from binding handlers by naming convention such as
        ''' Page_Load, so only handlers attached explicitly will run.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Exposes the HttpApplication serving the current request, read from the context each time
        ''' rather than cached.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance As HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        ''' <summary>
        ''' Creates the page title as an HtmlTitle whose only child is a fixed literal text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Trang chủ - RPMS"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the head with the id "head": first the title, then a literal read from the string
        ''' resource. That read only works after SetStringResourcePointer has run, which
        ''' FrameworkInitialize guarantees.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(title)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6605, 1919, True))
            Return ctrl
        End Function

        ''' <summary>
        ''' Assigns the label to Labeluseran before styling it, so that member refers to the live
        ''' control for the rest of the request; "User" is only the initial text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabeluseran() As Label
            Dim ctrl As New Label()
            Labeluseran = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Labeluseran"
            ctrl.Text = "User"
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates the logout button with CssClass "logout-btn"; it is stored in Button1 so event
        ''' wiring in the page can reach it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlButton1() As Button
            Dim ctrl As New Button()
            Button1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Button1"
            ctrl.Text = "Đăng xuất"
            ctrl.CssClass = "logout-btn"
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates the single pie series named "Series1"; it starts with no points, so data must be
        ''' added elsewhere before rendering.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As Series
            Dim ctrl As New Series()
            ctrl.Name = "Series1"
            ctrl.ChartType = SeriesChartType.Pie
            Return ctrl
        End Function

        ''' <summary>
        ''' Adds the one series to the chart's own collection; it takes the collection so it can
        ''' fill the chart passed in.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As SeriesCollection)
            Dim item As Series = __BuildControl__control5()
            __ctrl.Add(item)
        End Sub

        ''' <summary>
        ''' Creates the chart area "ChartArea1" with default settings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As ChartArea
            Dim ctrl As New ChartArea()
            ctrl.Name = "ChartArea1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Adds the one chart area to the collection of the chart being built.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As ChartAreaCollection)
            Dim item As ChartArea = __BuildControl__control7()
            __ctrl.Add(item)
        End Sub

        ''' <summary>
        ''' Builds Chart1 at 300×300 pixels and fills its Series and ChartAreas collections through
        ''' the two helper builders, so the chart is complete before it joins the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlChart1() As Chart
            Dim ctrl As New Chart()
            Chart1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Chart1"
            ctrl.Height = New Unit(300.0R, UnitType.Pixel)
            ctrl.Width = New Unit(300.0R, UnitType.Pixel)
            __BuildControl__control4(ctrl.Series)
            __BuildControl__control6(ctrl.ChartAreas)
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates the first menu image button (sales icon), 150×150 pixels; ImageButton2 to
        ''' ImageButton4 follow the same pattern with other icons.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImageButton1() As ImageButton
            Dim ctrl As New ImageButton()
            ImageButton1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ImageButton1"
            ctrl.ImageUrl = "~/Icon/sales.png"
            ctrl.Height = New Unit(150.0R, UnitType.Pixel)
            ctrl.Width = New Unit(150.0R, UnitType.Pixel)
            Return ctrl
        End Function

        ''' <summary>
        ''' Creates the link button paired with ImageButton1; its caption is a literal child
        ''' control, not the Text property. LinkButton2 to LinkButton4 follow the same pattern.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton1() As LinkButton
            Dim ctrl As New LinkButton()
            LinkButton1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Doanh thu"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImageButton2() As ImageButton
            Dim ctrl As New ImageButton()
            ImageButton2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ImageButton2"
            ctrl.ImageUrl = "~/Icon/reduce-cost.png"
            ctrl.Height = New Unit(150.0R, UnitType.Pixel)
            ctrl.Width = New Unit(150.0R, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton2() As LinkButton
            Dim ctrl As New LinkButton()
            LinkButton2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton2"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Chi phí"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImageButton3() As ImageButton
            Dim ctrl As New ImageButton()
            ImageButton3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ImageButton3"
            ctrl.ImageUrl = "~/Icon/tune.png"
            ctrl.Height = New Unit(150.0R, UnitType.Pixel)
            ctrl.Width = New Unit(150.0R, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton3() As LinkButton
            Dim ctrl As New LinkButton()
            LinkButton3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton3"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Thông số"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImageButton4() As ImageButton
            Dim ctrl As New ImageButton()
            ImageButton4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ImageButton4"
            ctrl.ImageUrl = "~/Icon/settings.png"
            ctrl.Height = New Unit(150.0R, UnitType.Pixel)
            ctrl.Width = New Unit(150.0R, UnitType.Pixel)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton4() As LinkButton
            Dim ctrl As New LinkButton()
            LinkButton4 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton4"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Cài đặt"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds form1 by adding, in rendering order, static HTML literals mixed with the server
        ''' controls. The order of the AddParsedSubObject calls is the order of the output, so
        ''' moving a call moves the control in the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim userLabel As Label
            Dim settingsImage As ImageButton
            Dim settingsLink As LinkButton
            Dim logoutButton As Button
            Dim chartControl As Chart
            Dim salesImage As ImageButton
            Dim salesLink As LinkButton
            Dim costImage As ImageButton
            Dim costLink As LinkButton
            Dim tuneImage As ImageButton
            Dim tuneLink As LinkButton
            Dim parser As IParserAccessor = ctrl
            ' Opens the header and ends with the greeting text, so Labeluseran renders right after
            ' it on the same line.
            parser.AddParsedSubObject(New LiteralControl(vbLf & "        <!-- Header -->" & vbLf & "        <header>" & vbLf & "            <div class=""logo"" style=""font-weight: bold"">RPMS</div>" & vbLf & "            <div class=""user-info"">" & vbLf & "                Xin chào "))
            userLabel = __BuildControlLabeluseran()
            parser.AddParsedSubObject(userLabel)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "                "))
            logoutButton = __BuildControlButton1()
            parser.AddParsedSubObject(logoutButton)
            ' Closes the header and opens the dashboard and chart container that wrap Chart1.
            parser.AddParsedSubObject(New LiteralControl(vbLf & "            </div>" & vbLf & "        </header>" & vbLf & vbLf & "        <!-- Chart -->" & vbLf & "        <div class=""dashboard"">" & vbLf & "            <div class=""chart-container"">" & vbLf & "                "))
            chartControl = __BuildControlChart1()
            parser.AddParsedSubObject(chartControl)
            ' Opens the menu grid. Each of the four menu-item divs then holds one image button
            ' followed by its link button.
            parser.AddParsedSubObject(New LiteralControl(vbLf & "            </div>" & vbLf & "        </div>" & vbLf & vbLf & "        <!-- Menu -->" & vbLf & "        <div class=""menu-grid"">" & vbLf & "            <div class=""menu-item"">" & vbLf & "                "))
            salesImage = __BuildControlImageButton1()
            parser.AddParsedSubObject(salesImage)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "                "))
            salesLink = __BuildControlLinkButton1()
            parser.AddParsedSubObject(salesLink)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "            </div>" & vbLf & "            <div class=""menu-item"">" & vbLf & "                "))
            costImage = __BuildControlImageButton2()
            parser.AddParsedSubObject(costImage)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "                "))
            costLink = __BuildControlLinkButton2()
            parser.AddParsedSubObject(costLink)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "            </div>" & vbLf & "            <div class=""menu-item"">" & vbLf & "                "))
            tuneImage = __BuildControlImageButton3()
            parser.AddParsedSubObject(tuneImage)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "                "))
            tuneLink = __BuildControlLinkButton3()
            parser.AddParsedSubObject(tuneLink)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "            </div>" & vbLf & "            <div class=""menu-item"">" & vbLf & "                "))
            settingsImage = __BuildControlImageButton4()
            parser.AddParsedSubObject(settingsImage)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "                "))
            settingsLink = __BuildControlLinkButton4()
            parser.AddParsedSubObject(settingsLink)
            ' Closes the last menu item and the menu grid; the form's closing tag is rendered by
            ' HtmlForm itself.
            parser.AddParsedSubObject(New LiteralControl(vbLf & "            </div>" & vbLf & "        </div>" & vbLf & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Calls InitializeCulture before any control is created so culture settings apply to
        ''' everything built. It then adds the doctype and html opening, the head, the body opening,
        ''' the form and the closing tags, in that order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As home_aspx)
            Me.InitializeCulture()
            Dim headControl As HtmlHead
            Dim formControl As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbLf))
            headControl = __BuildControl__control2()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "<body>" & vbLf & "    "))
            formControl = __BuildControlform1()
            parser.AddParsedSubObject(formControl)
            parser.AddParsedSubObject(New LiteralControl(vbLf & "</body>" & vbLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must run before __BuildControlTree, because the head builder creates a literal from
            ' this resource.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Attaches the shared dependency list to this page instance.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Enables request validation, so later reads of form values, query strings and cookies
            ' are checked for potentially dangerous input and raise an exception on a match.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed value that ASP.NET uses when checking view state against this page type.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -501426114
        End Function

        ''' <summary>
        ''' Adds nothing to request handling; it delegates straight to the base class pipeline.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
