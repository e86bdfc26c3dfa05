Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web.Script.Serialization
Imports System.Security.Permissions
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Globalization

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Partial Class labresult_teststatus_aspx
    Inherits LabResult_TestStatus
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared fields belong to the page type, not to a single request, so every instance in the
    ''' application domain reads the same three values. The constructor writes them once, and each
    ''' later instance only reads them.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the object returned by ReadStringResource. FrameworkInitialize passes it to
    ''' SetStringResourcePointer on every request. Every numeric offset given to
    ''' CreateResourceBasedLiteralControl or WriteUTF8ResourceString in this class indexes into it,
    ''' so those offsets are tied to this one resource.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Holds the wrapped form of the two dependency paths. It is built once in the constructor and
    ''' handed to AddWrappedFileDependencies in FrameworkInitialize on each request.
    ''' </summary>
    Private Shared __fileDependencies As Object

    ''' <summary>
    ''' ASP.NET creates a new page instance for every request, so this constructor runs each time.
    ''' Only the block guarded by the shared flag is one-time work; the path and the timeout are set
    ''' on every instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' The app-relative path is set before the shared block. It is the same path listed first
        ' among the file dependencies below.
        Me.AppRelativeVirtualPath = "~/LabResult/TestStatus.aspx"
        ' The string resource and the file-dependency list are loaded by the first instance and
        ' kept in shared fields. Every later request reuses them.
        If Not labresult_teststatus_aspx.__initialized Then
            ' ReadStringResource is called only on the first pass through this block. Later
            ' instances read the stored result from the shared field instead of calling it again.
            labresult_teststatus_aspx.__stringResource = Me.ReadStringResource()
            ' An upper bound of 1 gives two slots, 0 and 1, one for each file listed below.
            Dim dependencies(1) As String
            dependencies(0) = "~/LabResult/TestStatus.aspx"
            dependencies(1) = "~/LabResult/TestStatus.aspx.vb"
            ' Both the markup file and its code file become dependencies of the page, so changing
            ' either one discards the cached page type.
            labresult_teststatus_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' The flag is set last. If reading the resource or the dependencies throws, the next
            ' instance tries again.
            labresult_teststatus_aspx.__initialized = True
        End If
        ' Server.ScriptTimeout is measured in seconds. 30000000 seconds is about 347 days
        ' (30000000 / 86400). ASP.NET applies it only when debug compilation is off. Because it is
        ' set in the constructor, it covers every request this page serves.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False means methods such as Page_Load are not attached by name. A handler runs
    ''' only when it is bound with Handles or AddHandler.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The ScriptManager is stored in the ScriptManager1 field before it is returned, so code on
    ''' the page can reach it through that field once the tree is built. Builders named after a
    ''' page-level control follow the same pattern: create the control, store it in its field, set
    ''' the ID and attributes, and return it to the caller, which decides where it sits.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim __ctrl As New ScriptManager()
        Me.ScriptManager1 = __ctrl
        __ctrl.ID = "ScriptManager1"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Serves as the ProgressTemplate body. The template builder calls it with the container each
    ''' time the template is instantiated. It adds one static literal, so the waiting message holds
    ''' no server controls and needs no data binding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"">" & vbCrLf & "                Processing.. Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' The progress control shows the template from __BuildControl__control2 while an asynchronous
    ''' postback runs. It sits in the form beside UpdatePanel1, not inside it, so a panel refresh
    ''' does not replace it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdateProgess1() As UpdateProgress
        Dim __ctrl As New UpdateProgress()
        Me.UpdateProgess1 = __ctrl
        ' No AssociatedUpdatePanelID is set, so the progress text appears during every async
        ' postback, whichever panel starts it.
        __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        __ctrl.ID = "UpdateProgess1"
        Return __ctrl
    End Function

    ''' <summary>
    ''' This button is hidden by its style and sits inside UpdatePanel1. It has no caption and
    ''' cannot be seen, so only script can click it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnTemtPrint() As HtmlInputButton
        Dim __ctrl As New HtmlInputButton()
        Me.btnTemtPrint = __ctrl
        ' TemplateControl links the button to this page, whose directory is used when the control
        ' resolves relative paths. Only some builders in this class set it.
        __ctrl.TemplateControl = Me
        ' type="button" stops these inputs from submitting the form on their own.
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnTemtPrint"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return __ctrl
    End Function

    ''' <summary>
    ''' The hidden fields built from here through hdnselradio are plain inputs inside UpdatePanel1.
    ''' The browser posts each one's value, and on the server the Value property returns that posted
    ''' text. Script can therefore hand values to server code through them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidHideResultRight() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hidHideResultRight = __ctrl
        __ctrl.TemplateControl = Me
        ' Setting type to hidden keeps the value out of view only. The value still travels in the
        ' page source and in every form post.
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidHideResultRight"
        Return __ctrl
    End Function

    ''' <summary>
    ''' No builder here gives these page-level hidden fields an initial Value, so each renders empty
    ''' on the first request.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnbmcslno() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hdnbmcslno = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnbmcslno"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidpatnumber() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hidpatnumber = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidpatnumber"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnbmnumber() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hdnbmnumber = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnbmnumber"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnEmailId() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hdnEmailId = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnEmailId"
        Return __ctrl
    End Function

    ''' <summary>
    ''' A second script-only input button. It carries no Value, so it renders with no caption, which
    ''' has no effect while it stays hidden.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnclicktbl() As HtmlInputButton
        Dim __ctrl As New HtmlInputButton()
        Me.btnclicktbl = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnclicktbl"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
        Return __ctrl
    End Function

    ''' <summary>
    ''' hdnSelectedRow starts empty. Its posted value comes back into Value on each postback, and
    ''' UpdatePanel1 re-renders it with that value, so it keeps whatever script last wrote to it
    ''' across partial postbacks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnSelectedRow() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hdnSelectedRow = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnSelectedRow"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnselradio() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hdnselradio = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnselradio"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The heading is a server div holding fixed text. Because it is a server control, code can
    ''' hide it or replace its text through the TitleDisplay field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTitleDisplay() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.TitleDisplay = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
        __ctrl.ID = "TitleDisplay"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Search Lab Test Status" & vbCrLf & "                "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' The close image is static markup inside this div, not a server control. Server code cannot
    ''' reach btnDialogClose; only the div itself is addressable, through the DivRightCloseButton11
    ''' field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDivRightCloseButton11() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.DivRightCloseButton11 = __ctrl
        __ctrl.ID = "DivRightCloseButton11"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <img src=""../Img/whiteclose.png"" alt=""Close"" id=""btnDialogClose"" style=""margin-left: -3px;""" & vbCrLf & "                        title=""Close"" />" & vbCrLf & "                "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' The search fields start here. pasteable is not a standard HTML attribute, so the browser
    ''' gives it no behaviour of its own; only script that looks for it can act on it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPtNo() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtPtNo = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' autofocus places the cursor in the patient number box when the page loads.
        CType(__ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
        ' MaxLength limits only what the browser accepts. A posted value can still be longer.
        __ctrl.MaxLength = 10
        ' The search text boxes and selects in SummaryDiv all carry the Search class.
        ' chbIncludedate is the one search input built without it.
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:80%")
        __ctrl.ID = "txtPtNo"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The bill number box accepts at most 6 characters in the browser. That is fewer than the 10
    ''' allowed for the patient number, sample number, patient name, mobile number and service
    ''' number.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtBillNo() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtBillNo = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:23%")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        __ctrl.ID = "txtBillNo"
        __ctrl.MaxLength = 6
        Return __ctrl
    End Function

    ''' <summary>
    ''' An HtmlInputCheckBox posts a value only when it is ticked. On a postback with the box clear,
    ''' Checked becomes False even though it starts True here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchbIncludedate() As HtmlInputCheckBox
        Dim __ctrl As New HtmlInputCheckBox()
        Me.chbIncludedate = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.ID = "chbIncludedate"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "vertical-align:middle;")
        ' Include Date starts ticked.
        __ctrl.Checked = True
        Return __ctrl
    End Function

    ''' <summary>
    ''' Neither date box gets an initial Value here, so both render empty until server code or
    ''' script fills them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtFromDate() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtFromDate = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' readonly stops typing, but the browser still posts the value. The dates can therefore be
        ' changed only by script.
        CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:19%")
        __ctrl.ID = "txtFromDate"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtToDate() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtToDate = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:19%")
        __ctrl.ID = "txtToDate"
        Return __ctrl
    End Function

    ''' <summary>
    ''' txtCustomer has no MaxLength and an empty style attribute, so its width comes only from the
    ''' Search class and the table cell around it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtCustomer() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtCustomer = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        __ctrl.ID = "txtCustomer"
        Return __ctrl
    End Function

    ''' <summary>
    ''' HidCustCode is added to SummaryDiv right after txtCustomer. This class sets no value on it,
    ''' so whatever it carries on a postback comes from the browser.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlHidCustCode() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.HidCustCode = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "HidCustCode"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtSampleNo() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtSampleNo = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:89%")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        __ctrl.ID = "txtSampleNo"
        __ctrl.MaxLength = 10
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtPtName() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtPtName = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:80%")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        __ctrl.ID = "txtPtName"
        ' The patient name box accepts at most 10 characters in the browser.
        __ctrl.MaxLength = 10
        Return __ctrl
    End Function

    ''' <summary>
    ''' The address box allows 25 characters, the longest MaxLength among the search fields.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtAdd2() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtAdd2 = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:80%")
        __ctrl.ID = "txtAdd2"
        __ctrl.MaxLength = 25
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidAdd2() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hidAdd2 = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidAdd2"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtMobile() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtMobile = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "")
        __ctrl.ID = "txtMobile"
        __ctrl.MaxLength = 10
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidMobile() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hidMobile = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidMobile"
        Return __ctrl
    End Function

    ''' <summary>
    ''' Each ListItem builder returns a detached item. cmbSearch adds the four in the order
    ''' Anywhere, End, Exact, Start, which is also the order the browser lists them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control4() As ListItem
        Dim __ctrl As New ListItem()
        ' Anywhere is the default match mode. The server receives the values AW, ED, EX and ST,
        ' not the labels shown.
        __ctrl.Selected = True
        __ctrl.Value = "AW"
        __ctrl.Text = "Anywhere"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "ED"
        __ctrl.Text = "End"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "EX"
        __ctrl.Text = "Exact"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As ListItem
        Dim __ctrl As New ListItem()
        __ctrl.Value = "ST"
        __ctrl.Text = "Start"
        Return __ctrl
    End Function

    ''' <summary>
    ''' When the form posts, HtmlSelect selects the item that matches the posted value. The Selected
    ''' flag on Anywhere therefore decides the choice only on the first render.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmbSearch() As HtmlSelect
        Dim __ctrl As New HtmlSelect()
        Me.cmbSearch = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        __ctrl.ID = "cmbSearch"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:93%")
        Dim __ctrl1 As ListItem = Me.__BuildControl__control4()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As ListItem = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As ListItem = Me.__BuildControl__control6()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As ListItem = Me.__BuildControl__control7()
        __parser.AddParsedSubObject(__ctrl4)
        Return __ctrl
    End Function

    ''' <summary>
    ''' txtTestName has no MaxLength, unlike the number boxes, so the browser accepts a test name of
    ''' any length.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtTestName() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtTestName = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:80%")
        __ctrl.ID = "txtTestName"
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlHidTestname() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.HidTestname = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "HidTestname"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtDoctor() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtDoctor = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:80%")
        __ctrl.ID = "txtDoctor"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlHidDoctor() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.HidDoctor = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "HidDoctor"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtInsurance() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtInsurance = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "")
        __ctrl.ID = "txtInsurance"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlHidInsurance() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.HidInsurance = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "HidInsurance"
        Return __ctrl
    End Function

    ''' <summary>
    ''' This box starts clear. Its label reads Pending Result Only. Like the other HtmlInputCheckBox
    ''' controls, it posts a value only when ticked.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlchkpendingResult() As HtmlInputCheckBox
        Dim __ctrl As New HtmlInputCheckBox()
        Me.chkpendingResult = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        __ctrl.ID = "chkpendingResult"
        Return __ctrl
    End Function

    ''' <summary>
    ''' With type=button, this button submits nothing by itself; any search must be started by
    ''' script. The access key r is what the [Alt+R] in its caption refers to, though the modifier
    ''' key that triggers access keys differs between browsers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnSearch() As HtmlInputButton
        Dim __ctrl As New HtmlInputButton()
        Me.btnSearch = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnSearch"
        CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "r")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 78%; margin-top: 2%; margin-left: 4px; height: 30px;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Click to search")
        __ctrl.Value = "Search [Alt+R]"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return __ctrl
    End Function

    ''' <summary>
    ''' cmbClinic is a server select built with no items. Items added to it from server code before
    ''' rendering appear in the browser. Visible = True restates the default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlcmbClinic() As HtmlSelect
        Dim __ctrl As New HtmlSelect()
        Me.cmbClinic = __ctrl
        __ctrl.ID = "cmbClinic"
        ' No options are declared for the clinic list, so anything it shows must be added at run
        ' time.
        __ctrl.Visible = True
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:85%")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtpolicyNo() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtpolicyNo = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:80%")
        __ctrl.ID = "txtpolicyNo"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The Service# label is a server control, so code can hide it or change its text. Its for
    ''' attribute names txtserviceno, which matches that input's rendered id because neither sits
    ''' inside a naming container below the page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControllblserviceno() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("label")
        Me.lblserviceno = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("for", "txtserviceno")
        __ctrl.ID = "lblserviceno"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("Service#:"))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControltxtserviceno() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        Me.txtserviceno = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(__ctrl, IAttributeAccessor).SetAttribute("pasteable", "true")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Search")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "")
        __ctrl.ID = "txtserviceno"
        __ctrl.MaxLength = 10
        Return __ctrl
    End Function

    ''' <summary>
    ''' This CheckBox is the header's select-all box. An ASP.NET CheckBox given a CssClass renders
    ''' its input inside a span that carries the class, so SelAll names the wrapper rather than the
    ''' input. It has no AutoPostBack, so ticking it posts nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As CheckBox
        Dim __ctrl As New CheckBox()
        ' The theme skin is applied first, so the values set after it, such as CssClass, override
        ' the skin.
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "")
        __ctrl.ID = "chkAll"
        __ctrl.CssClass = "SelAll"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The header cell is a server th, so code can reach it. When rendered, its ID is prefixed by
    ''' the header item, because every RepeaterItem, the header included, is a naming container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control10() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("th")
        __ctrl.TemplateControl = Me
        __ctrl.ID = "thchkselect"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 2%;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        <b>"))
        Dim __ctrl1 As CheckBox = Me.__BuildControl__control11()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl("&nbsp;All</b>" & vbCrLf & "                                                    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the header of RptTestStatusMainList from one resource block, one server cell and one
    ''' literal, in that order. The repeater calls it each time it creates its header item.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control9(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' The header text is resource bytes from offset 0 for 3251 bytes. The rptDetails header
        ' resumes at 3251, so the ranges must stay contiguous. The text must end inside an open
        ' header row: the select-all cell comes next, and the literal after it closes the row and
        ' the thead and opens the tbody.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 3251, True))
        Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control10()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </tr>" & vbCrLf & "                                            </thead>" & vbCrLf & "                                            <tbody>" & vbCrLf & "                                    "))
    End Sub

    ''' <summary>
    ''' The bound slot is filled only when DataBind reaches this control. Until then it is empty,
    ''' and only the two whitespace strings would render.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As DataBoundLiteralControl
        ' This control has two static strings and one bound slot, written in the order static 0,
        ' bound 0, static 1. Here that is whitespace, the 1-based row number, and whitespace.
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "                                                ")
        __ctrl.SetStaticString(1, vbCrLf & "                                                ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control16
        Return __ctrl
    End Function

    ''' <summary>
    ''' Container.DataItem and ItemIndex come from the repeater item that owns this literal. The
    ''' handler runs once per row while the repeater binds.
    ''' </summary>
    Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' BindingContainer must be a RepeaterItem. This handler works only for controls inside a
        ' repeater template; bound anywhere else, the cast throws InvalidCastException.
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' ItemIndex counts from 0, so the first bill row shows 1, the second 2, and so on.
        target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' hidSlno is given no fixed value here. Each row gets its own copy, and that copy's rendered
    ''' name carries the item's prefix.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.ID = "hidSlno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17
        Return __ctrl
    End Function

    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' hidSlno carries the same 1-based number shown as text in this cell.
        target.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The FILL button has no ID, so ASP.NET assigns one for each row. A Button's command event
    ''' bubbles up to its RepeaterItem and then to the Repeater, which is how the click reaches
    ''' ItemCommand.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As Button
        Dim __ctrl As New Button()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "btnView"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
        __ctrl.CommandName = "FILL"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control18
        Return __ctrl
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Button = CType(sender, Button)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The hidden FILL button carries the row's bmc_slno. Clicking it raises ItemCommand on
        ' RptTestStatusMainList with CommandName "FILL" and that number as CommandArgument.
        ' Because the button has display:none, a click can only come from script.
        target.CommandArgument = Convert.ToString(Container.DataItem("bmc_slno"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The first column groups the row number, hidSlno and the hidden FILL button. The btnTd class
    ''' is the cell's only styling hook.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "btnTd")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 2%;")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control16()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control17()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl3 As Button = Me.__BuildControl__control18()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' The alias is shown in a read-only text input rather than as plain text. The browser posts
    ''' read-only inputs, unlike disabled ones, so the alias is sent with every form post.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As HtmlInputText
        Dim __ctrl As New HtmlInputText()
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
        __ctrl.ID = "txtmhcalias"
        CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "txtRepeater ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20
        Return __ctrl
    End Function

    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputText = CType(sender, HtmlInputText)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' A null MHC_ALIAS becomes empty text. The box is read-only, so the user cannot edit the
        ' alias.
        target.Value = Convert.ToString(Container.DataItem("MHC_ALIAS"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' The alias, bm_no, date, BillCategory, AgeGender, Address and mobile cells carry the
    ''' EnableSelection class on the cell itself. The name, nsc_desc, doctor and PKC_DESC cells
    ''' carry it only on their inner div, and the pt_no cell has it nowhere.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "EnableSelection")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 6%;")
        ' The cells from the alias through PKC_DESC call DisplayDetails when clicked. The number
        ' cell and the select-box cell do not, so ticking a row's box does not also open its
        ' details.
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl1 As HtmlInputText = Me.__BuildControl__control20()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "                                                ")
        __ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control22
        Return __ctrl
    End Function

    Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Row values written as cell text are HTML-encoded, so markup in the data shows as text.
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("bm_no"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "EnableSelection")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 4%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control22()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "                                                ")
        __ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control24
        Return __ctrl
    End Function

    Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' CDate cannot convert a null bmd_date, so every listed bill needs one. The invariant
        ' culture and fixed pattern produce the same text on any server, with a 12-hour clock and
        ' AM/PM: a time of 14:07:09 shows as 02:07:09 PM.
        target.SetDataBoundString(0, Convert.ToString(CDate(Container.DataItem("bmd_date")).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "EnableSelection")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control24()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "                                                ")
        __ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control26
        Return __ctrl
    End Function

    ''' <summary>
    ''' BillCategory is written encoded and in full, with no length cut, unlike the name, address
    ''' and mobile cells.
    ''' </summary>
    Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("BillCategory"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "EnableSelection")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 6%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control26()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "                                                ")
        __ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control28
        Return __ctrl
    End Function

    ''' <summary>
    ''' The patient number appears three times in each bill row: in this cell's text, in the hidPtno
    ''' field and in the row's data-ptno attribute.
    ''' </summary>
    Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("pt_no"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 8%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control28()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control30() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "                                                ")
        __ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control30
        Return __ctrl
    End Function

    Public Sub __DataBind__control30(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("AgeGender"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control29() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "EnableSelection")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 4%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control30()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control32() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        ' Trimchar wraps the name. The text is already cut to 12 characters before it reaches this
        ' div.
        __ctrl.SetStaticString(0, vbCrLf & "                                                <div class=""Trimchar EnableSelection"">" & vbCrLf & "                                                    ")
        __ctrl.SetStaticString(1, vbCrLf & "                                                </div>" & vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control32
        Return __ctrl
    End Function

    Public Sub __DataBind__control32(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' A name whose trimmed length exceeds 12 is cut to its first 12 characters, trimmed, and
        ' followed by "...". A 20-character name therefore shows as 15 characters. The length test
        ' uses the trimmed text but the cut uses the untrimmed text, so leading spaces count
        ' against the 12. The full name is kept in the cell title and in hdnpatientName.
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(IIf(Container.DataItem("PTC_NAME").ToString().Trim().Length > 12, Left(Container.DataItem("PTC_NAME").ToString(), 12).Trim() & "...", Container.DataItem("PTC_NAME").ToString()), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control31() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 8%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control32()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control31
        Return __ctrl
    End Function

    Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlTableCell = CType(sender, HtmlTableCell)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The tooltip holds the full, uncut name, so the shortened cell text loses nothing the
        ' user cannot see by hovering.
        CType(target, IAttributeAccessor).SetAttribute("title", Convert.ToString(Container.DataItem("PTC_NAME"), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control34() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "                                              <span class=""spnPatientName"">  ")
        __ctrl.SetStaticString(1, "<span>" & vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control34
        Return __ctrl
    End Function

    Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' An address that is only "," after trimming shows as blank. Otherwise, a trimmed length
        ' over 15 is cut to the first 15 characters, trimmed, plus "...", so a 30-character
        ' address shows as 18. The outer If skips the inner part for a lone comma. The inner IIf
        ' evaluates both branches, so Left runs on every other row.
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(If(Container.DataItem("Address").ToString().Trim() <> ",", IIf(Container.DataItem("Address").ToString().Trim().Length > 15, Left(Container.DataItem("Address").ToString(), 15).Trim() & "...", Container.DataItem("Address").ToString()), ""), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control33() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "EnableSelection")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control34()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control33
        Return __ctrl
    End Function

    Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlTableCell = CType(sender, HtmlTableCell)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The tooltip holds the whole address, including the lone "," that the cell shows as
        ' blank.
        CType(target, IAttributeAccessor).SetAttribute("title", Convert.ToString(Container.DataItem("Address"), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control36() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "                                                ")
        __ctrl.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control36
        Return __ctrl
    End Function

    Public Sub __DataBind__control36(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The mobile number follows the same rule as the address, cut above 15 trimmed characters.
        ' The full value is in the cell title.
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(IIf(Container.DataItem("BMC_MOBILENO").ToString().Trim().Length > 15, Left(Container.DataItem("BMC_MOBILENO").ToString(), 15).Trim() & "...", Container.DataItem("BMC_MOBILENO").ToString()), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control35() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "EnableSelection")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control36()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control35
        Return __ctrl
    End Function

    Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlTableCell = CType(sender, HtmlTableCell)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        CType(target, IAttributeAccessor).SetAttribute("title", Convert.ToString(Container.DataItem("BMC_MOBILENO"), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control38() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "                                                <div class=""Trimchar EnableSelection"">" & vbCrLf & "                                                    ")
        __ctrl.SetStaticString(1, vbCrLf & "                                                </div>" & vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control38
        Return __ctrl
    End Function

    Public Sub __DataBind__control38(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' This shows nsc_desc, followed by "/" and BDC_NO when BDC_NO is not null. A null nsc_desc
        ' shows nothing even when BDC_NO has a value. For example, nsc_desc "A" with BDC_NO 7
        ' shows "A/7". IIf evaluates both branches, so the concatenation runs even when nsc_desc
        ' is null.
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(IIf(IsDBNull(Container.DataItem("nsc_desc")), "", Container.DataItem("nsc_desc") & IIf(IsDBNull(Container.DataItem("BDC_NO")), "", "/" & Container.DataItem("BDC_NO"))), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control37() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 12%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control38()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control37
        Return __ctrl
    End Function

    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlTableCell = CType(sender, HtmlTableCell)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The tooltip holds nsc_desc alone, without the "/" and BDC_NO suffix shown in the cell.
        CType(target, IAttributeAccessor).SetAttribute("title", Convert.ToString(IIf(IsDBNull(Container.DataItem("nsc_desc")), "", Container.DataItem("nsc_desc")), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control40() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.SetStaticString(0, vbCrLf & "                                                <div class=""Trimchar EnableSelection"">" & vbCrLf & "                                                    ")
        __ctrl.SetStaticString(1, vbCrLf & "                                                </div>" & vbCrLf & "                                            ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control40
        Return __ctrl
    End Function

    ''' <summary>
    ''' The doctor name is written whole. Only the surrounding Trimchar div can shorten what is
    ''' seen, and the cell title repeats the name in full.
    ''' </summary>
    Public Sub __DataBind__control40(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control39() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control40()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control39
        Return __ctrl
    End Function

    Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlTableCell = CType(sender, HtmlTableCell)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        CType(target, IAttributeAccessor).SetAttribute("title", Convert.ToString(Container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control42() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        ' The inline max-width of 70px with ellipsis limits the PKC_DESC text. The full value is
        ' in the cell title.
        __ctrl.SetStaticString(0, vbCrLf & "                                                <div class=""Trimchar EnableSelection"" style=""max-width:70px !important;text-overflow:ellipsis !important;"">" & vbCrLf & "                                                    ")
        __ctrl.SetStaticString(1, vbCrLf & "                                                </div>" & vbCrLf & "                                                ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control42
        Return __ctrl
    End Function

    Public Sub __DataBind__control42(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PKC_DESC"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control43() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.ID = "hidBillDate"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control43
        Return __ctrl
    End Function

    Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' This uses the same pattern and culture as the visible date cell, so the hidden field and
        ' the cell hold identical text.
        target.Value = Convert.ToString(CDate(Container.DataItem("bmd_date")).ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' bmc_slno is the most repeated key in a bill row. It fills HidBmcSlno here, the FILL button's
    ''' CommandArgument and the row's data-slno attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control44() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.ID = "HidBmcSlno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control44
        Return __ctrl
    End Function

    Public Sub __DataBinding__control44(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("bmc_slno"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control45() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidPtno"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control45
        Return __ctrl
    End Function

    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("pt_no"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' bm_no likewise appears as cell text, in hidBmno and in the row's data-bmno attribute.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control46() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidBmno"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control46
        Return __ctrl
    End Function

    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("bm_no"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control47() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' This field reuses the ID hdnEmailId from the page-level field. Inside a repeater item,
        ' the rendered id and name are prefixed by the item, so the two never clash on the server.
        __ctrl.ID = "hdnEmailId"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control47
        Return __ctrl
    End Function

    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' This holds the row's bmc_email. A null email becomes an empty string.
        target.Value = Convert.ToString(Container.DataItem("bmc_email"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control48() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnpatientName"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control48
        Return __ctrl
    End Function

    Public Sub __DataBinding__control48(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' This holds the full patient name for the row, not the shortened cell text.
        target.Value = Convert.ToString(Container.DataItem("PTC_NAME").ToString(), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control41() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 6%;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "DisplayDetails(this);")
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control42()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control43()
        __parser.AddParsedSubObject(__ctrl2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl3 As HtmlInputHidden = Me.__BuildControl__control44()
        __parser.AddParsedSubObject(__ctrl3)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl4 As HtmlInputHidden = Me.__BuildControl__control45()
        __parser.AddParsedSubObject(__ctrl4)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl5 As HtmlInputHidden = Me.__BuildControl__control46()
        __parser.AddParsedSubObject(__ctrl5)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl6 As HtmlInputHidden = Me.__BuildControl__control47()
        __parser.AddParsedSubObject(__ctrl6)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
        Dim __ctrl7 As HtmlInputHidden = Me.__BuildControl__control48()
        __parser.AddParsedSubObject(__ctrl7)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control41
        Return __ctrl
    End Function

    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlTableCell = CType(sender, HtmlTableCell)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        CType(target, IAttributeAccessor).SetAttribute("title", Convert.ToString(Container.DataItem("PKC_DESC"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Like chkAll, this is an ASP.NET CheckBox, so the class and style attributes set on it render
    ''' on the span that wraps the input. Its ticked state is posted with the form and loaded back
    ''' into Checked on postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control50() As CheckBox
        Dim __ctrl As New CheckBox()
        __ctrl.ApplyStyleSheetSkin(Me)
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 18px;")
        __ctrl.ID = "chkSelect"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chkClass")
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control49() As HtmlTableCell
        Dim __ctrl As New HtmlTableCell("td")
        ' Each row's select box is chkSelect with class chkClass. The header box, chkAll, has
        ' class SelAll.
        __ctrl.ID = "tdchkselect"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 2%;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             "))
        Dim __ctrl1 As CheckBox = Me.__BuildControl__control50()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                 "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' The last of the fourteen cells added here holds the select box, so the select column is the
    ''' rightmost column of each bill row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control14(ByVal __ctrl As HtmlTableCellCollection)
        Dim __cell1 As HtmlTableCell = Me.__BuildControl__control15()
        __ctrl.Add(__cell1)
        Dim __cell2 As HtmlTableCell = Me.__BuildControl__control19()
        __ctrl.Add(__cell2)
        Dim __cell3 As HtmlTableCell = Me.__BuildControl__control21()
        __ctrl.Add(__cell3)
        Dim __cell4 As HtmlTableCell = Me.__BuildControl__control23()
        __ctrl.Add(__cell4)
        Dim __cell5 As HtmlTableCell = Me.__BuildControl__control25()
        __ctrl.Add(__cell5)
        Dim __cell6 As HtmlTableCell = Me.__BuildControl__control27()
        __ctrl.Add(__cell6)
        Dim __cell7 As HtmlTableCell = Me.__BuildControl__control29()
        __ctrl.Add(__cell7)
        Dim __cell8 As HtmlTableCell = Me.__BuildControl__control31()
        __ctrl.Add(__cell8)
        Dim __cell9 As HtmlTableCell = Me.__BuildControl__control33()
        __ctrl.Add(__cell9)
        Dim __cell10 As HtmlTableCell = Me.__BuildControl__control35()
        __ctrl.Add(__cell10)
        Dim __cell11 As HtmlTableCell = Me.__BuildControl__control37()
        __ctrl.Add(__cell11)
        Dim __cell12 As HtmlTableCell = Me.__BuildControl__control39()
        __ctrl.Add(__cell12)
        Dim __cell13 As HtmlTableCell = Me.__BuildControl__control41()
        __ctrl.Add(__cell13)
        Dim __cell14 As HtmlTableCell = Me.__BuildControl__control49()
        __ctrl.Add(__cell14)
    End Sub

    ''' <summary>
    ''' The row has a fixed ID, but inside each repeater item it renders with that item's prefix, so
    ''' each row's TrRow id is different.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As HtmlTableRow
        Dim __ctrl As New HtmlTableRow()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "TrRow"
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "trRow EnableSelection")
        ' Cell order sets column order. The column titles live in the header text, so any cell
        ' added, removed or moved here must be matched there.
        Me.__BuildControl__control14(__ctrl.Cells)
        ' A control raises its own DataBinding event before binding its children. This row's
        ' handler therefore runs before the handlers of its cells.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control13
        Return __ctrl
    End Function

    Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlTableRow = CType(sender, HtmlTableRow)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The row's keys are also written as data- attributes, in addition to the hidden fields in
        ' the PKC_DESC cell, which carry the same columns. A null value becomes an empty
        ' attribute.
        CType(target, IAttributeAccessor).SetAttribute("data-slno", Convert.ToString(Container.DataItem("bmc_slno"), CultureInfo.CurrentCulture))
        CType(target, IAttributeAccessor).SetAttribute("data-ptno", Convert.ToString(Container.DataItem("pt_no"), CultureInfo.CurrentCulture))
        CType(target, IAttributeAccessor).SetAttribute("data-bmno", Convert.ToString(Container.DataItem("bm_no"), CultureInfo.CurrentCulture))
        CType(target, IAttributeAccessor).SetAttribute("data-emailid", Convert.ToString(Container.DataItem("bmc_email"), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Item template for RptTestStatusMainList. It wraps one server row in whitespace literals, and
    ''' the repeater calls it once per data row, so each bill gets its own copy of every control
    ''' below.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control12(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl1 As HtmlTableRow = Me.__BuildControl__control13()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
    End Sub

    ''' <summary>
    ''' The footer holds no server controls. It only closes markup that the header and items opened.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control51(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
    End Sub

    ''' <summary>
    ''' Only the templates and ID are set here; no data source is assigned. No rows or header appear
    ''' until code sets DataSource and calls DataBind on this repeater.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRptTestStatusMainList() As Repeater
        Dim __ctrl As New Repeater()
        Me.RptTestStatusMainList = __ctrl
        __ctrl.TemplateControl = Me
        ' The header ends by opening the tbody, and the footer closes the tbody and the table. The
        ' table markup is split across these templates and must change together.
        __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
        ' With no AlternatingItemTemplate, the Repeater uses this ItemTemplate for every row,
        ' alternate rows included.
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
        __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control51))
        __ctrl.ID = "RptTestStatusMainList"
        Return __ctrl
    End Function

    ''' <summary>
    ''' upd1's content holds only RptTestStatusMainList between two whitespace literals, so
    ''' refreshing upd1 re-renders the bill list and nothing else.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control8(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Dim __ctrl1 As Repeater = Me.__BuildControlRptTestStatusMainList()
        __parser.AddParsedSubObject(__ctrl1)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlupd1() As UpdatePanel
        Dim __ctrl As New UpdatePanel()
        Me.upd1 = __ctrl
        ' UpdateMode is left at its default of Always, so upd1 re-renders on every async postback
        ' on the page, not only on its own.
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
        __ctrl.ID = "upd1"
        Return __ctrl
    End Function

    ''' <summary>
    ''' hidPtNo and hidBmNo are added after the literal that closes upd1's container, so they sit
    ''' outside upd1 but inside UpdatePanel1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidPtNo() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hidPtNo = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidPtNo"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidBmNo() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hidBmNo = __ctrl
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidBmNo"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The details header is a single resource block with no server controls. It must end with the
    ''' open tbody that the item rows fill and the footer closes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control52(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        ' This takes 4047 bytes starting at 3251. SummaryDiv's first resource block begins at 7298
        ' (3251 + 4047).
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3251, 4047, True))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control54() As DataBoundLiteralControl
        ' Three static strings surround two bound values. The remark goes between static 0 and
        ' static 1, inside the data-remark quotes. The row number goes between static 1 and static
        ' 2, inside the first cell.
        Dim __ctrl As New DataBoundLiteralControl(3, 2)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                <tr data-remark='")
        __ctrl.SetStaticString(1, "'>" & vbCrLf & "                                    <td >" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(2, vbCrLf & "                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control54
        Return __ctrl
    End Function

    Public Sub __DataBind__control54(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("TSC_TESTOUTSIDEREMARKS"), CultureInfo.CurrentCulture)))
        ' The remark is encoded and placed inside the single-quoted data-remark attribute of the
        ' row. The second slot writes the 1-based row number into the first cell, ahead of
        ' hidSlno.
        target.SetDataBoundString(1, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' This hidSlno lives in rptDetails items. Each item prefixes it, so it never clashes with the
    ''' hidSlno in the rows of RptTestStatusMainList.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control55() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidSlno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control55
        Return __ctrl
    End Function

    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control56() As DataBoundLiteralControl
        ' Seven static strings surround six bound values, written alternately: static 0, bound 0,
        ' static 1, and so on through bound 5 and static 6. Each static string closes one cell and
        ' opens the next. Adding or removing a slot shifts every later column of the details row.
        Dim __ctrl As New DataBoundLiteralControl(7, 6)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='EnableSelection'>" & vbCrLf & "                                          ")
        __ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='EnableSelection' >" & vbCrLf & "                                       <span class=""spnPatientName"" style=""text-overflow:ellipsis;max-width:100px;"" title=""LAB CHARGES (RIVERSIDE CLINIC)""> ")
        ' Static string 2 closes the outlet span and opens the style attribute of the outside-test
        ' image. Bound slot 2 fills that attribute, and static string 3 closes it.
        __ctrl.SetStaticString(2, "</span>" & vbCrLf & "                                        <img src=""../LabResult/Img/OutSideTest.png"" id=""outSideTest"" style='")
        ' Dialogdiv starts hidden, with an empty label inside. Nothing on the server fills it, so
        ' only script can show it or give it text.
        __ctrl.SetStaticString(3, "' />" & vbCrLf & "                                        <div id='Dialogdiv'  style='position: absolute; z-index: 1; padding: 0.3em; left: 851px; float: right; height: 86px; width: 11%; border: 2px solid rgb(255, 170, 127); display: none; background: rgb(255, 255, 255);'><label id='lblRemarkText'></label></div>" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""/*width: 10%;*/"" title='")
        __ctrl.SetStaticString(5, "'>" & vbCrLf & "                                        <div class=""Trimchar EnableSelection"">" & vbCrLf & "                                           <span class=""spnPatientName""> ")
        __ctrl.SetStaticString(6, "</span>" & vbCrLf & "                                        </div>" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="" text-align:center/*width: 5%; padding-left:2px;*/"">" & vbCrLf & "                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control56
        Return __ctrl
    End Function

    Public Sub __DataBind__control56(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The refund icon depends only on the row. There is no icon unless BDN_REFUND is above
        ' zero. If it is, BMN_NETAMT minus BDN_REFUND above zero gives the partial icon, exactly
        ' zero gives the full icon, and below zero gives nothing. For example, a net of 500 with a
        ' refund of 200 leaves 300 and shows partial. A refund of 500 leaves 0 and shows full. A
        ' refund of 600 leaves -100 and shows no icon. IIf evaluates every argument, so both
        ' subtractions run on every row, even when the refund is zero.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("BDN_REFUND") > 0, IIf(Container.DataItem("BMN_NETAMT") - Container.DataItem("BDN_REFUND") > 0, "<img src='../LabResult/img/PartialRefund.png' title='Partial Refund Indication'>", IIf(Container.DataItem("BMN_NETAMT") - Container.DataItem("BDN_REFUND") = 0, "<img src='../LabResult/img/FullRefund.png' title='Full Refund Indication'>", "")), ""), CultureInfo.CurrentCulture))
        ' labOutleName fills the span opened by static string 1. That span's title is fixed text
        ' inside the static string, so the visible text changes per row but the tooltip does not.
        target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("labOutleName"), CultureInfo.CurrentCulture)))
        ' This writes the style of the outside-test image: "float: right;" when TSC_TESTOUTSIDE is
        ' "Y", otherwise "display:none;". The image is therefore always present in the HTML and
        ' only its visibility changes. The same flag ticks chkOutside later in the row.
        target.SetDataBoundString(2, Convert.ToString(IIf(Container.DataItem("TSC_TESTOUTSIDE") = "Y", "float: right;", "display:none;"), CultureInfo.CurrentCulture))
        ' The cancel reason is encoded on its own and then wrapped in raw markup. The outer result
        ' must not be encoded again, or the span and line break would show as text. A null
        ' cancelreason produces nothing. An empty string still produces the red span and the line
        ' break.
        target.SetDataBoundString(3, Convert.ToString(If(Not IsDBNull(Container.DataItem("cancelreason")), "<span style='    color: #cc0505;'><br/>" & HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("cancelreason"), CultureInfo.CurrentCulture)) & "</span>", ""), CultureInfo.CurrentCulture))
        ' The full PDC_DESC goes into the cell's title attribute. It stays encoded so that markup
        ' characters in a test name remain text.
        target.SetDataBoundString(4, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("PDC_DESC"), CultureInfo.CurrentCulture)))
        ' Test names longer than 10 characters are cut to 10 and followed by "...", so a
        ' 14-character name shows as 13 characters. Unlike the patient name and address cuts,
        ' neither the length test nor the cut trims spaces. The full name goes into the cell title
        ' through the slot just above.
        target.SetDataBoundString(5, HttpUtility.HtmlEncode(Convert.ToString(IIf(Len(Container.DataItem("PDC_DESC")) > 10, Left(CStr(Container.DataItem("PDC_DESC")), 10) & "...", Container.DataItem("PDC_DESC")), CultureInfo.CurrentCulture)))
    End Sub

    ''' <summary>
    ''' Each details row has five status boxes: chkSamAcc, Checkbox1, chkEnterd, chkCompleted and
    ''' chkPrinted. Each box's Checked is set during binding from one flag column. A literal follows
    ''' each of the first four and fills the next cell or cells with related data. chkPrinted is
    ''' followed by the row's hidden fields instead.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control57() As HtmlInputCheckBox
        Dim __ctrl As New HtmlInputCheckBox()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.ID = "chkSamAcc"
        ' The status boxes are disabled. The user cannot change them, and browsers do not post
        ' disabled inputs, so they only display state.
        __ctrl.Disabled = True
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control57
        Return __ctrl
    End Function

    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Only "Y" ticks the collected box.
        target.Checked = CBool(IIf(Container.DataItem("TSC_samplecollected") = "Y", True, False))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control58() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(3, 2)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='EnableSelection' >" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='EnableSelection'>" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="" text-align:center"">" & vbCrLf & "                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control58
        Return __ctrl
    End Function

    Public Sub __DataBind__control58(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' A null SMC_SLNO shows as empty. The same column also fills hidSmcSlno at the end of this
        ' cell.
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(IIf(IsDBNull(Container.DataItem("SMC_SLNO")), "", Container.DataItem("SMC_SLNO")), CultureInfo.CurrentCulture)))
        ' SMC_DATE goes through NullCheckDate and is written without HTML encoding, so whatever
        ' that method returns becomes the cell text as is.
        target.SetDataBoundString(1, Convert.ToString(Me.NullCheckDate(Container.DataItem("SMC_DATE")), CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Checkbox1 marks TSC_SMPACCEPTED, the accepted state. It is disabled like the other status
    ''' boxes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control59() As HtmlInputCheckBox
        Dim __ctrl As New HtmlInputCheckBox()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.ID = "Checkbox1"
        __ctrl.Disabled = True
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control59
        Return __ctrl
    End Function

    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Only "Y" ticks the accepted box.
        target.Checked = CBool(IIf(Container.DataItem("TSC_SMPACCEPTED") = "Y", True, False))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control60() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(3, 2)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='EnableSelection' >" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                     <td class='EnableSelection' >" & vbCrLf & "                                         ")
        __ctrl.SetStaticString(2, "</>" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align:center/*width: 5%; padding-left:1%;*/"">" & vbCrLf & "                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control60
        Return __ctrl
    End Function

    Public Sub __DataBind__control60(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' TSD_SMPACCEPTEDDT also passes through NullCheckDate and is written unencoded, like the
        ' other date cells in this row.
        target.SetDataBoundString(0, Convert.ToString(Me.NullCheckDate(Container.DataItem("TSD_SMPACCEPTEDDT")), CultureInfo.CurrentCulture))
        ' The accepting user's name is row data, so it is encoded before being written into the
        ' cell.
        target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("accepteduser"), CultureInfo.CurrentCulture)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control61() As HtmlInputCheckBox
        Dim __ctrl As New HtmlInputCheckBox()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.ID = "chkEnterd"
        __ctrl.Disabled = True
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control61
        Return __ctrl
    End Function

    Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Both "Y" and "J" tick the entered box. The View button and the mail checkbox further
        ' along the row appear only for "Y", so a "J" test looks entered but offers neither. Any
        ' other value leaves the box clear.
        target.Checked = CBool(IIf(Container.DataItem("TSC_ENTERED") = "Y", True, IIf(Container.DataItem("TSC_ENTERED") = "J", True, False)))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control62() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(2, 1)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='EnableSelection' >" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""/*width: 5%; padding-left:1%;*/ text-align:center;"">" & vbCrLf & "                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control62
        Return __ctrl
    End Function

    Public Sub __DataBind__control62(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(Me.NullCheckDate(Container.DataItem("TSD_ENTDATE")), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control63() As HtmlInputCheckBox
        Dim __ctrl As New HtmlInputCheckBox()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "")
        __ctrl.ID = "chkCompleted"
        __ctrl.Disabled = True
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control63
        Return __ctrl
    End Function

    Public Sub __DataBinding__control63(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Only "Y" ticks the verified box. A provisional "P" leaves it clear and is shown by the
        ' badge in the next cell instead.
        target.Checked = CBool(IIf(Container.DataItem("TSC_CHECKED") = "Y", True, False))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control64() As DataBoundLiteralControl
        Dim __ctrl As New DataBoundLiteralControl(3, 2)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                                        ")
        __ctrl.SetStaticString(1, vbCrLf & "                                        " & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='EnableSelection' style=""/*width: 14%; padding-left:1%;*/"">" & vbCrLf & "                                        ")
        __ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="" text-align:center; "">" & vbCrLf & "                                        ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control64
        Return __ctrl
    End Function

    Public Sub __DataBind__control64(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' A TSC_CHECKED of "P" writes the provisional badge ahead of the check date. This markup
        ' is written without encoding so that it renders as HTML, which is why only fixed text
        ' appears in this branch.
        target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("TSC_CHECKED") = "P", "<div style='border-radius: 29px;padding-top: 1px; border: solid 2px rgb(0, 236, 255);' title='Indcates Provisional Result' class='Priority Legend LGShadow'><b style='color: BLUE;'>P</b></div>", ""), CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(Me.NullCheckDate(Container.DataItem("TSD_CHECKDATE")), CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control65() As HtmlInputCheckBox
        Dim __ctrl As New HtmlInputCheckBox()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.ID = "chkPrinted"
        __ctrl.Disabled = True
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control65
        Return __ctrl
    End Function

    Public Sub __DataBinding__control65(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Only "Y" ticks the printed box.
        target.Checked = CBool(IIf(Container.DataItem("TSC_PRINTED") = "Y", True, False))
    End Sub

    ''' <summary>
    ''' From here to the end of the cell, nine hidden inputs carry this row's keys and test codes.
    ''' They are posted with the form, and each is named with the item's prefix.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control66() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidBmcCnt"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control66
        Return __ctrl
    End Function

    Public Sub __DataBinding__control66(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' This holds BMC_CNT for the row. A null value becomes an empty string.
        target.Value = Convert.ToString(Container.DataItem("BMC_CNT"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' HidBmcSlno appears in the items of both repeaters, and each copy is filled from bmc_slno.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control67() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "HidBmcSlno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control67
        Return __ctrl
    End Function

    Public Sub __DataBinding__control67(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("bmc_slno"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidBmno asks the row for Bm_NO, spelled with different capital letters from the bm_no used
    ''' in the bill list.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control68() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidBmno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control68
        Return __ctrl
    End Function

    Public Sub __DataBinding__control68(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("Bm_NO"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidPdCode and hidPdCodeSub hold pd_code and tsc_sub. With HidBmcSlno and hidBmno, they are
    ''' posted with every form post, so a handler for the View command can read them from the item
    ''' whose button raised it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control69() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidPdCode"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control69
        Return __ctrl
    End Function

    Public Sub __DataBinding__control69(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("pd_code"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control70() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidPdCodeSub"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control70
        Return __ctrl
    End Function

    Public Sub __DataBinding__control70(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("tsc_sub"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control71() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidReporttype"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control71
        Return __ctrl
    End Function

    Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("PDC_TESTREPTYPE"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control72() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidProGroup"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control72
        Return __ctrl
    End Function

    Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("PGC_DESC"), CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' hidTestName holds TSC_PDCODESUB, not the PDC_DESC text shown in the test cell.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control73() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidTestName"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control73
        Return __ctrl
    End Function

    Public Sub __DataBinding__control73(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("TSC_PDCODESUB"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control74() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        __ctrl.TemplateControl = Me
        __ctrl.ID = "hidSmcSlno"
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control74
        Return __ctrl
    End Function

    Public Sub __DataBinding__control74(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("SMC_SLNO"), CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control75() As HtmlInputCheckBox
        Dim __ctrl As New HtmlInputCheckBox()
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
        __ctrl.ID = "chkOutside"
        __ctrl.Disabled = True
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control75
        Return __ctrl
    End Function

    Public Sub __DataBinding__control75(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Only "Y" ticks the outside box. The same test shows or hides the outside-test image
        ' earlier in the row.
        target.Checked = CBool(IIf(Container.DataItem("TSC_TESTOUTSIDE") = "Y", True, False))
    End Sub

    ''' <summary>
    ''' The View button is a server Button, which submits the form when clicked. Inside UpdatePanel1
    ''' that submit becomes a partial postback, and the command reaches rptDetails through event
    ''' bubbling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control76() As Button
        Dim __ctrl As New Button()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ToolTip = "Click to view details"
        __ctrl.ID = "btnViewResult"
        ' This raises ItemCommand on rptDetails with CommandName "View". No CommandArgument is
        ' bound, so a handler has to find the test from the repeater item, for example through its
        ' hidden fields.
        __ctrl.CommandName = "View"
        CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "height: 24px; margin-top: -2px;")
        __ctrl.CssClass = "NewButton"
        __ctrl.Text = "View"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control76
        Return __ctrl
    End Function

    Public Sub __DataBinding__control76(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As Button = CType(sender, Button)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' Setting Visible to False leaves the button out of the output entirely; it is not hidden
        ' with a style. No script on the page can reveal a View button for a test whose
        ' TSC_ENTERED is anything other than "Y", and that includes "J".
        target.Visible = CBool(IIf(Container.DataItem("TSC_ENTERED") = "Y", True, False))
    End Sub

    ''' <summary>
    ''' Unlike the status boxes, chkMail is an ASP.NET CheckBox. Its tick is posted and loaded back
    ''' into Checked on postback. If the repeater is bound again before that state is read, binding
    ''' replaces the user's ticks with the TSC_CHECKED default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control77() As CheckBox
        Dim __ctrl As New CheckBox()
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.CssClass = "chkSub"
        __ctrl.ID = "chkMail"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control77
        Return __ctrl
    End Function

    Public Sub __DataBinding__control77(ByVal sender As Object, ByVal e As EventArgs)
        Dim target As CheckBox = CType(sender, CheckBox)
        Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
        ' The mail box starts ticked only for a verified result ("Y"). A provisional result ("P")
        ' starts clear. Unlike the status boxes, this box is not disabled, so the user can still
        ' tick it by hand.
        target.Checked = CBool(IIf(Container.DataItem("TSC_CHECKED") = "Y", True, False))
        ' The mail box follows the same visibility rule as the View button and exists only when
        ' TSC_ENTERED is "Y". Its Checked value is set first, but a box that is not visible
        ' renders nothing at all.
        target.Visible = CBool(IIf(Container.DataItem("TSC_ENTERED") = "Y", True, False))
    End Sub

    ''' <summary>
    ''' The details row is built by alternating bound literals and controls. Each literal's static
    ''' strings close the cell of the control before it and open the next, so moving a control means
    ''' editing the strings beside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control53(ByVal __ctrl As Control)
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control54()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control55()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As DataBoundLiteralControl = Me.__BuildControl__control56()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As HtmlInputCheckBox = Me.__BuildControl__control57()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As DataBoundLiteralControl = Me.__BuildControl__control58()
        __parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As HtmlInputCheckBox = Me.__BuildControl__control59()
        __parser.AddParsedSubObject(__ctrl6)
        Dim __ctrl7 As DataBoundLiteralControl = Me.__BuildControl__control60()
        __parser.AddParsedSubObject(__ctrl7)
        Dim __ctrl8 As HtmlInputCheckBox = Me.__BuildControl__control61()
        __parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As DataBoundLiteralControl = Me.__BuildControl__control62()
        __parser.AddParsedSubObject(__ctrl9)
        Dim __ctrl10 As HtmlInputCheckBox = Me.__BuildControl__control63()
        __parser.AddParsedSubObject(__ctrl10)
        Dim __ctrl11 As DataBoundLiteralControl = Me.__BuildControl__control64()
        __parser.AddParsedSubObject(__ctrl11)
        Dim __ctrl12 As HtmlInputCheckBox = Me.__BuildControl__control65()
        __parser.AddParsedSubObject(__ctrl12)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl13 As HtmlInputHidden = Me.__BuildControl__control66()
        __parser.AddParsedSubObject(__ctrl13)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl14 As HtmlInputHidden = Me.__BuildControl__control67()
        __parser.AddParsedSubObject(__ctrl14)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl15 As HtmlInputHidden = Me.__BuildControl__control68()
        __parser.AddParsedSubObject(__ctrl15)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl16 As HtmlInputHidden = Me.__BuildControl__control69()
        __parser.AddParsedSubObject(__ctrl16)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl17 As HtmlInputHidden = Me.__BuildControl__control70()
        __parser.AddParsedSubObject(__ctrl17)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl18 As HtmlInputHidden = Me.__BuildControl__control71()
        __parser.AddParsedSubObject(__ctrl18)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl19 As HtmlInputHidden = Me.__BuildControl__control72()
        __parser.AddParsedSubObject(__ctrl19)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl20 As HtmlInputHidden = Me.__BuildControl__control73()
        __parser.AddParsedSubObject(__ctrl20)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        Dim __ctrl21 As HtmlInputHidden = Me.__BuildControl__control74()
        __parser.AddParsedSubObject(__ctrl21)
        ' This literal ends the cell that holds chkPrinted and the hidden inputs, then opens the
        ' cell for chkOutside.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style="" text-align:center/**/"">" & vbCrLf & "                                        "))
        Dim __ctrl22 As HtmlInputCheckBox = Me.__BuildControl__control75()
        __parser.AddParsedSubObject(__ctrl22)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td >" & vbCrLf & "                                        "))
        Dim __ctrl23 As Button = Me.__BuildControl__control76()
        __parser.AddParsedSubObject(__ctrl23)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align:center;"">" & vbCrLf & "                                        "))
        Dim __ctrl24 As CheckBox = Me.__BuildControl__control77()
        __parser.AddParsedSubObject(__ctrl24)
        ' The closing tr is in this last literal. It ends the row opened by the first static
        ' string of __BuildControl__control54.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control78(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </tbody>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
    End Sub

    ''' <summary>
    ''' rptDetails sits in SummaryDiv, outside upd1 but inside UpdatePanel1. Like the bill list, it
    ''' has no data source here and shows nothing until it is bound.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlrptDetails() As Repeater
        Dim __ctrl As New Repeater()
        Me.rptDetails = __ctrl
        ' The details list is split the same way: the header comes from the resource, and the
        ' footer closes the tbody and the table.
        __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control52))
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control53))
        __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control78))
        __ctrl.ID = "rptDetails"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlradAll() As RadioButton
        Dim __ctrl As New RadioButton()
        Me.radAll = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        ' AutoPostBack makes each stage filter post back as soon as it is picked. The filters sit
        ' inside UpdatePanel1, so the postback is partial. GroupName "Bottom" makes the six
        ' buttons exclusive of one another.
        __ctrl.AutoPostBack = True
        ' All is the starting filter; none of the other five starts checked.
        __ctrl.Checked = True
        __ctrl.ID = "radAll"
        __ctrl.GroupName = "Bottom"
        Return __ctrl
    End Function

    ''' <summary>
    ''' The other five filters start clear. Only one button in the "Bottom" group can be checked at
    ''' a time, so picking one of them clears radAll in the browser.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlradSamplePending() As RadioButton
        Dim __ctrl As New RadioButton()
        Me.radSamplePending = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.AutoPostBack = True
        __ctrl.ID = "radSamplePending"
        __ctrl.GroupName = "Bottom"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlradresultPending() As RadioButton
        Dim __ctrl As New RadioButton()
        Me.radresultPending = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.AutoPostBack = True
        __ctrl.ID = "radresultPending"
        __ctrl.GroupName = "Bottom"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlradVerPending() As RadioButton
        Dim __ctrl As New RadioButton()
        Me.radVerPending = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.AutoPostBack = True
        __ctrl.ID = "radVerPending"
        __ctrl.GroupName = "Bottom"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlradPriPending() As RadioButton
        Dim __ctrl As New RadioButton()
        Me.radPriPending = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.AutoPostBack = True
        __ctrl.ID = "radPriPending"
        __ctrl.GroupName = "Bottom"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlradProResult() As RadioButton
        Dim __ctrl As New RadioButton()
        Me.radProResult = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.AutoPostBack = True
        __ctrl.ID = "radProResult"
        __ctrl.GroupName = "Bottom"
        Return __ctrl
    End Function

    ''' <summary>
    ''' SummaryDiv collects the search form, the bill list inside upd1, and the details list with
    ''' its stage filters. Resource blocks and inline literals alternate with controls in render
    ''' order, and the resource offsets chain end to end. Adding a control here therefore means
    ''' splitting or editing the neighbouring blocks, not just adding a call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlSummaryDiv() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.SummaryDiv = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "SummaryDiv"
        ' SummaryDiv has a fixed height of 535px, so the bill list and details must fit inside it
        ' or scroll.
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100% !important; height: 535px  !important;box-sizing:border-box;margin-top:36px;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim __titleDisplay As HtmlGenericControl = Me.__BuildControlTitleDisplay()
        __parser.AddParsedSubObject(__titleDisplay)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim __closeButton As HtmlGenericControl = Me.__BuildControlDivRightCloseButton11()
        __parser.AddParsedSubObject(__closeButton)
        ' This is offset 7298, length 584. 7298 + 584 = 7882, where the block after txtToDate
        ' begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7298, 584, True))
        ' txtPtNo is the first control after the resource block, and the next literal begins with
        ' </td>, so that block must end inside the open cell for the patient number.
        Dim __txtPtNo As HtmlInputText = Me.__BuildControltxtPtNo()
        __parser.AddParsedSubObject(__txtPtNo)
        ' Each inline literal here closes the current input cell, adds a label cell, and opens the
        ' next input cell, following the same pattern as the resource blocks around it.
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td style=""width: 6%"">" & vbCrLf & "                                    <label for=""txtBillNo"">Bill#:</lable></td>" & vbCrLf & "                                <td style=""width:34%"">" & vbCrLf & "                                    "))
        Dim __txtBillNo As HtmlInputText = Me.__BuildControltxtBillNo()
        __parser.AddParsedSubObject(__txtBillNo)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim __chbIncludedate As HtmlInputCheckBox = Me.__BuildControlchbIncludedate()
        __parser.AddParsedSubObject(__chbIncludedate)
        __parser.AddParsedSubObject(New LiteralControl("<label for=""chbIncludedate"">" & vbCrLf & "                                        Include Date</lable>" & vbCrLf & "                                             <label for=""txtFrom"">" & vbCrLf & "                                                 From:</lable>&nbsp;"))
        Dim __txtFromDate As HtmlInputText = Me.__BuildControltxtFromDate()
        __parser.AddParsedSubObject(__txtFromDate)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                 <label for=""txtToDate"">" & vbCrLf & "                                                     To:</lable>&nbsp;"))
        Dim __txtToDate As HtmlInputText = Me.__BuildControltxtToDate()
        __parser.AddParsedSubObject(__txtToDate)
        ' 7882 + 256 = 8138, where the block after txtSampleNo begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7882, 256, True))
        Dim __txtCustomer As HtmlInputText = Me.__BuildControltxtCustomer()
        __parser.AddParsedSubObject(__txtCustomer)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim __hidCustCode As HtmlInputHidden = Me.__BuildControlHidCustCode()
        __parser.AddParsedSubObject(__hidCustCode)
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td style=""width: 7%"">" & vbCrLf & "                                    <label for=""txtSampleNo"">Sample #:</lable></td>" & vbCrLf & "                                <td>"))
        Dim __txtSampleNo As HtmlInputText = Me.__BuildControltxtSampleNo()
        __parser.AddParsedSubObject(__txtSampleNo)
        ' 8138 + 303 = 8441, where the block after cmbSearch begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8138, 303, True))
        Dim __txtPtName As HtmlInputText = Me.__BuildControltxtPtName()
        __parser.AddParsedSubObject(__txtPtName)
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td style=""width: 6%"">" & vbCrLf & "                                    <label for=""txtAdd2"">Address:</lable></td>" & vbCrLf & "                                <td style=""width:34%"">" & vbCrLf & "                                    "))
        Dim __txtAdd2 As HtmlInputText = Me.__BuildControltxtAdd2()
        __parser.AddParsedSubObject(__txtAdd2)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim __hidAdd2 As HtmlInputHidden = Me.__BuildControlhidAdd2()
        __parser.AddParsedSubObject(__hidAdd2)
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td style=""width: 6%"">" & vbCrLf & "                                    <label for=""txtInsurance"">Mobile#:</lable></td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim __txtMobile As HtmlInputText = Me.__BuildControltxtMobile()
        __parser.AddParsedSubObject(__txtMobile)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim __hidMobile As HtmlInputHidden = Me.__BuildControlhidMobile()
        __parser.AddParsedSubObject(__hidMobile)
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td style=""width: 7%"">" & vbCrLf & "                                    <label for=""cmbSearch"">Search:</lable></td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim __cmbSearch As HtmlSelect = Me.__BuildControlcmbSearch()
        __parser.AddParsedSubObject(__cmbSearch)
        ' 8441 + 310 = 8751, where the block after btnSearch begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8441, 310, True))
        Dim __txtTestName As HtmlInputText = Me.__BuildControltxtTestName()
        __parser.AddParsedSubObject(__txtTestName)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim __hidTestname As HtmlInputHidden = Me.__BuildControlHidTestname()
        __parser.AddParsedSubObject(__hidTestname)
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td style=""width: 6%"">" & vbCrLf & "                                    <label for=""txtDoctor"">Doctor:</lable></td>" & vbCrLf & "                                <td style=""width:34%"">" & vbCrLf & "                                    "))
        Dim __txtDoctor As HtmlInputText = Me.__BuildControltxtDoctor()
        __parser.AddParsedSubObject(__txtDoctor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim __hidDoctor As HtmlInputHidden = Me.__BuildControlHidDoctor()
        __parser.AddParsedSubObject(__hidDoctor)
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td style=""width: 6%"">" & vbCrLf & "                                    <label for=""txtInsurance"">Insurance:</lable></td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim __txtInsurance As HtmlInputText = Me.__BuildControltxtInsurance()
        __parser.AddParsedSubObject(__txtInsurance)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Dim __hidInsurance As HtmlInputHidden = Me.__BuildControlHidInsurance()
        __parser.AddParsedSubObject(__hidInsurance)
        ' These two cells each span three rows. The second one holds chkpendingResult and
        ' btnSearch.
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td rowspan=""3""></td>" & vbCrLf & "                                <td rowspan=""3"">  "))
        Dim __chkpendingResult As HtmlInputCheckBox = Me.__BuildControlchkpendingResult()
        __parser.AddParsedSubObject(__chkpendingResult)
        __parser.AddParsedSubObject(New LiteralControl("&nbsp;<label" & vbCrLf & "                                        for=""chkpendingResult"">" & vbCrLf & "                                    Pending Result Only</lable><br/>" & vbCrLf & "                                   " & vbCrLf & "                                    "))
        Dim __btnSearch As HtmlInputButton = Me.__BuildControlbtnSearch()
        __parser.AddParsedSubObject(__btnSearch)
        ' 8751 + 306 = 9057, where the block after txtserviceno begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8751, 306, True))
        Dim __cmbClinic As HtmlSelect = Me.__BuildControlcmbClinic()
        __parser.AddParsedSubObject(__cmbClinic)
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td style=""width:6%"">" & vbCrLf & "                                    <label for=""txtpolicyNo"">Policy No:</lable></td>" & vbCrLf & "                                <td style=""width:34%"">" & vbCrLf & "                                    "))
        Dim __txtpolicyNo As HtmlInputText = Me.__BuildControltxtpolicyNo()
        __parser.AddParsedSubObject(__txtpolicyNo)
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td style=""width: 7%"">" & vbCrLf & "                                    "))
        Dim __lblserviceno As HtmlGenericControl = Me.__BuildControllblserviceno()
        __parser.AddParsedSubObject(__lblserviceno)
        __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        Dim __txtserviceno As HtmlInputText = Me.__BuildControltxtserviceno()
        __parser.AddParsedSubObject(__txtserviceno)
        ' 9057 + 458 = 9515, where the block after hidBmNo begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9057, 458, True))
        ' upd1 is the only update panel nested inside UpdatePanel1. The literal after it begins by
        ' closing the div that wraps it.
        Dim __upd1 As UpdatePanel = Me.__BuildControlupd1()
        __parser.AddParsedSubObject(__upd1)
        ' divNoData starts hidden and lies outside upd1, so only script or a refresh of
        ' UpdatePanel1 can change it.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""cssNoContent"" id=""divNoData"" style=""display: none"">" & vbCrLf & "                        No Result Found !" & vbCrLf & "                    </div>" & vbCrLf & "                </div>" & vbCrLf & "                "))
        Dim __hidPtNo As HtmlInputHidden = Me.__BuildControlhidPtNo()
        __parser.AddParsedSubObject(__hidPtNo)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim __hidBmNo As HtmlInputHidden = Me.__BuildControlhidBmNo()
        __parser.AddParsedSubObject(__hidBmNo)
        ' 9515 + 3159 = 12674, where the block after rptDetails begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9515, 3159, True))
        Dim __rptDetails As Repeater = Me.__BuildControlrptDetails()
        __parser.AddParsedSubObject(__rptDetails)
        ' 12674 + 473 = 13147, where the block after btnMailSend begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12674, 473, True))
        ' The six stage filters follow rptDetails, each in its own cell. Each label's for
        ' attribute matches its radio button's ID.
        Dim __radAll As RadioButton = Me.__BuildControlradAll()
        __parser.AddParsedSubObject(__radAll)
        __parser.AddParsedSubObject(New LiteralControl("&nbsp;<label" & vbCrLf & "                                    style=""color: Blue""  for=""radAll"">All</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 15%"">" & vbCrLf & "                                "))
        Dim __radSamplePending As RadioButton = Me.__BuildControlradSamplePending()
        __parser.AddParsedSubObject(__radSamplePending)
        __parser.AddParsedSubObject(New LiteralControl("&nbsp;<label" & vbCrLf & "                                    style=""color: Blue"" for=""radSamplePending"">Sample Pending</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 15%"">" & vbCrLf & "                                "))
        Dim __radresultPending As RadioButton = Me.__BuildControlradresultPending()
        __parser.AddParsedSubObject(__radresultPending)
        __parser.AddParsedSubObject(New LiteralControl("&nbsp;<label" & vbCrLf & "                                    style=""color: Blue"" for=""radresultPending"">Result Pending</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 15%"">" & vbCrLf & "                                "))
        Dim __radVerPending As RadioButton = Me.__BuildControlradVerPending()
        __parser.AddParsedSubObject(__radVerPending)
        __parser.AddParsedSubObject(New LiteralControl("&nbsp;<label" & vbCrLf & "                                    style=""color: Blue"" for=""radVerPending"">Verification Pending</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 15%"">" & vbCrLf & "                                "))
        Dim __radPriPending As RadioButton = Me.__BuildControlradPriPending()
        __parser.AddParsedSubObject(__radPriPending)
        __parser.AddParsedSubObject(New LiteralControl("&nbsp;<label" & vbCrLf & "                                    style=""color: Blue"" for=""radPriPending"">Print Pending</label>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 15%"">" & vbCrLf & "                                "))
        Dim __radProResult As RadioButton = Me.__BuildControlradProResult()
        __parser.AddParsedSubObject(__radProResult)
        __parser.AddParsedSubObject(New LiteralControl("&nbsp;<label" & vbCrLf & "                                    style=""color: Blue"" for=""radProResult"">Provisional Result</label>" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>" & vbCrLf & "            "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' hidBmcSlnoCommon, hdnCommonEmailId and hdnCommonPtname are page-level hidden fields placed
    ''' after SummaryDiv. No value is set for any of them here.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhidBmcSlnoCommon() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hidBmcSlnoCommon = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hidBmcSlnoCommon"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnCommonEmailId() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hdnCommonEmailId = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnCommonEmailId"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnCommonPtname() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hdnCommonPtname = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnCommonPtname"
        Return __ctrl
    End Function

    ''' <summary>
    ''' btnMailSend is hidden and has the caption send. The AsyncPostBackTrigger on UpdatePanel1
    ''' names it by ID together with its ServerClick event.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnMailSend() As HtmlInputButton
        Dim __ctrl As New HtmlInputButton()
        Me.btnMailSend = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.Value = "send"
        __ctrl.ID = "btnMailSend"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        Return __ctrl
    End Function

    ''' <summary>
    ''' DivMailConfirm is a server div with a fixed height of 195px and only whitespace inside. Any
    ''' content it shows must come from code or script.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDivMailConfirm() As HtmlGenericControl
        Dim __ctrl As New HtmlGenericControl("div")
        Me.DivMailConfirm = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "DivMailConfirm"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 195px;")
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlbtnrefresh() As HtmlInputButton
        Dim __ctrl As New HtmlInputButton()
        Me.btnrefresh = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
        __ctrl.ID = "btnrefresh"
        ' btnrefresh is hidden, so it cannot be clicked by the user and only responds to script.
        __ctrl.Value = "btndummy"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Return __ctrl
    End Function

    ''' <summary>
    ''' hdnptno and hdncallfrom end UpdatePanel1's content. The render method writes the encoded
    ''' CallFrom request value outside the form, and this class copies nothing into hdncallfrom.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdnptno() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hdnptno = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdnptno"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlhdncallfrom() As HtmlInputHidden
        Dim __ctrl As New HtmlInputHidden()
        Me.hdncallfrom = __ctrl
        __ctrl.TemplateControl = Me
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        __ctrl.ID = "hdncallfrom"
        Return __ctrl
    End Function

    ''' <summary>
    ''' UpdatePanel1's content template. It runs when UpdatePanel1 instantiates its template and
    ''' adds the script-only buttons and page-level hidden fields around SummaryDiv. Every control
    ''' here is re-rendered whenever UpdatePanel1 refreshes.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control3(ByVal __ctrl As Control)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __btnTemtPrint As HtmlInputButton = Me.__BuildControlbtnTemtPrint()
        __parser.AddParsedSubObject(__btnTemtPrint)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hidHideResultRight As HtmlInputHidden = Me.__BuildControlhidHideResultRight()
        __parser.AddParsedSubObject(__hidHideResultRight)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hdnbmcslno As HtmlInputHidden = Me.__BuildControlhdnbmcslno()
        __parser.AddParsedSubObject(__hdnbmcslno)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hidpatnumber As HtmlInputHidden = Me.__BuildControlhidpatnumber()
        __parser.AddParsedSubObject(__hidpatnumber)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hdnbmnumber As HtmlInputHidden = Me.__BuildControlhdnbmnumber()
        __parser.AddParsedSubObject(__hdnbmnumber)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hdnEmailId As HtmlInputHidden = Me.__BuildControlhdnEmailId()
        __parser.AddParsedSubObject(__hdnEmailId)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __btnclicktbl As HtmlInputButton = Me.__BuildControlbtnclicktbl()
        __parser.AddParsedSubObject(__btnclicktbl)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                             "))
        Dim __hdnSelectedRow As HtmlInputHidden = Me.__BuildControlhdnSelectedRow()
        __parser.AddParsedSubObject(__hdnSelectedRow)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hdnselradio As HtmlInputHidden = Me.__BuildControlhdnselradio()
        __parser.AddParsedSubObject(__hdnselradio)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __summaryDiv As HtmlGenericControl = Me.__BuildControlSummaryDiv()
        __parser.AddParsedSubObject(__summaryDiv)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hidBmcSlnoCommon As HtmlInputHidden = Me.__BuildControlhidBmcSlnoCommon()
        __parser.AddParsedSubObject(__hidBmcSlnoCommon)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hdnCommonEmailId As HtmlInputHidden = Me.__BuildControlhdnCommonEmailId()
        __parser.AddParsedSubObject(__hdnCommonEmailId)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hdnCommonPtname As HtmlInputHidden = Me.__BuildControlhdnCommonPtname()
        __parser.AddParsedSubObject(__hdnCommonPtname)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __btnMailSend As HtmlInputButton = Me.__BuildControlbtnMailSend()
        __parser.AddParsedSubObject(__btnMailSend)
        ' 13147 + 464 = 13611, the offset where the render method's first write begins.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13147, 464, True))
        Dim __divMailConfirm As HtmlGenericControl = Me.__BuildControlDivMailConfirm()
        __parser.AddParsedSubObject(__divMailConfirm)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            "))
        Dim __btnrefresh As HtmlInputButton = Me.__BuildControlbtnrefresh()
        __parser.AddParsedSubObject(__btnrefresh)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hdnptno As HtmlInputHidden = Me.__BuildControlhdnptno()
        __parser.AddParsedSubObject(__hdnptno)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim __hdncallfrom As HtmlInputHidden = Me.__BuildControlhdncallfrom()
        __parser.AddParsedSubObject(__hdncallfrom)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control80() As AsyncPostBackTrigger
        Dim __ctrl As New AsyncPostBackTrigger()
        ' btnMailSend's ServerClick is an async trigger for UpdatePanel1, so sending mail
        ' refreshes the panel without a full page load. The button has display:none, so the click
        ' comes from script.
        __ctrl.ControlID = "btnMailSend"
        __ctrl.EventName = "ServerClick"
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control79(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim __trigger As AsyncPostBackTrigger = Me.__BuildControl__control80()
        __ctrl.Add(__trigger)
    End Sub

    ''' <summary>
    ''' UpdatePanel1 keeps the defaults for UpdateMode and ChildrenAsTriggers. A postback from any
    ''' control in its content, including the repeater buttons and the stage radio buttons, is
    ''' therefore handled asynchronously.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim __ctrl As New UpdatePanel()
        Me.UpdatePanel1 = __ctrl
        ' UpdatePanel1 holds almost the whole page, including upd1. Refreshing it re-renders the
        ' nested panel and both repeaters.
        __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        __ctrl.ID = "UpdatePanel1"
        Me.__BuildControl__control79(__ctrl.Triggers)
        Return __ctrl
    End Function

    ''' <summary>
    ''' The form holds the ScriptManager, the progress control, DivContent, UpdatePanel1 and the
    ''' print iframe, in that order.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDischargeRequest() As HtmlForm
        Dim __ctrl As New HtmlForm()
        Me.DischargeRequest = __ctrl
        __ctrl.ID = "DischargeRequest"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim __scriptManager As ScriptManager = Me.__BuildControlScriptManager1()
        ' The ScriptManager is added ahead of UpdateProgess1 and UpdatePanel1. Those AJAX controls
        ' need it on the page before they are used.
        __parser.AddParsedSubObject(__scriptManager)
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Dim __updateProgress As UpdateProgress = Me.__BuildControlUpdateProgess1()
        __parser.AddParsedSubObject(__updateProgress)
        ' DivContent starts hidden and empty and lies outside both panels, so partial postbacks
        ' leave its content alone.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""DivContent"" style=""display: none;"">" & vbCrLf & "    </div>" & vbCrLf & "    "))
        Dim __updatePanel As UpdatePanel = Me.__BuildControlUpdatePanel1()
        __parser.AddParsedSubObject(__updatePanel)
        ' The iframe PrintFrameForTestStatus sits outside UpdatePanel1, so async postbacks do not
        ' replace it or the document loaded in it.
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!--SummaryDiv""-->" & vbCrLf & "    " & vbCrLf & "    <iframe id=""PrintFrameForTestStatus"" style=""width: 99%; display: none; height: 90%;"">" & vbCrLf & "    </iframe>" & vbCrLf & "    "))
        Return __ctrl
    End Function

    ''' <summary>
    ''' Builds the whole tree. InitializeCulture runs first, then the form is built and added as the
    ''' page's only child, then rendering is routed through __Render__control1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As labresult_teststatus_aspx)
        ' InitializeCulture runs before any control is built. Culture settings made there are
        ' therefore in force for everything created afterwards, including the CurrentCulture
        ' conversions used during data binding.
        Me.InitializeCulture()
        Dim __form As HtmlForm = Me.__BuildControlDischargeRequest()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__form)
        ' Once a render delegate is set, the page's children are written only through
        ' __Render__control1. A control added to the page directly is not rendered unless that
        ' method renders it.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    ''' <summary>
    ''' Writes the page around the form in this order: a resource block, the encoded CallFrom value,
    ''' a second resource block, the form itself, and the closing body and html tags. Because
    ''' __BuildControlTree set this as the render method, nothing else on the page is written
    ''' outside this sequence.
    ''' </summary>
    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' This writes resource bytes from offset 13611 for 1823 bytes, ending at 15433. The next
        ' write starts at 15434, exactly where this one stops.
        Me.WriteUTF8ResourceString(__w, 13611, 1823, True)
        ' CallFrom is taken from the request, so it is HTML-encoded before being written between
        ' the two resource blocks. Request(...) searches the query string, form, cookies and
        ' server variables, in that order. When none of them has the key, nothing is written.
        __w.Write(HttpUtility.HtmlEncode(Me.Request("CallFrom")))
        ' This continues at offset 15434 for 33253 bytes, through offset 48686, and runs before
        ' the form is rendered.
        Me.WriteUTF8ResourceString(__w, 15434, 33253, True)
        ' Controls(0) is the form added in __BuildControlTree, which is the page's only child. If
        ' anything were inserted ahead of it, that control would be rendered here and the form
        ' would not be.
        parameterContainer.Controls(0).RenderControl(__w)
        ' The closing tags come last, after the form, because both resource blocks end before the
        ' form is rendered.
        __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Runs once per request, before the life-cycle events. The order is fixed: the resource
    ''' pointer first, then the control tree, then the file dependencies, then input validation.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' The resource pointer must be set before the tree is built. Every literal taken from the
        ' string resource, and both resource writes in the render method, read through this
        ' pointer.
        Me.SetStringResourcePointer(labresult_teststatus_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' AddWrappedFileDependencies runs on every request, using the list prepared once in the
        ' constructor.
        Me.AddWrappedFileDependencies(labresult_teststatus_aspx.__fileDependencies)
        ' This marks the form, query string and cookies for request validation. The check runs
        ' when a collection is first read, so a value containing markup makes that read throw
        ' instead of reaching the page. It runs at the end of initialization, before any handler
        ' or render step reads input.
        Me.Request.ValidateInput()
    End Sub

    ''' <summary>
    ''' The value only has to stay fixed for this page type. ASP.NET includes it when it checks that
    ''' posted view state was produced by this page.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return 46526084
    End Function

    ''' <summary>
    ''' The base call runs FrameworkInitialize and then the page life cycle for this request.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        ' This passes the request straight to the base class with no added steps.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
