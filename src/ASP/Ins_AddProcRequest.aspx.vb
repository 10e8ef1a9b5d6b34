Option Strict On
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Builds and renders a patient search page. The page is one form holding a search bar with
    ''' patient, visit-type, doctor and date inputs, a grid of visit rows showing doctor, TPA,
    ''' insurance, policy and status, and a fixed button bar. FrameworkInitialize points the page at
    ''' its shared string resource and then builds the tree through nested builder methods. Each
    ''' builder creates one control, stores it in the inherited member of the same name and adds its
    ''' children. Static markup between controls is cut from that resource by offset and length.
    ''' Rendering goes through __Render__control1, which writes resource text around MsgButton's
    ''' client id and then the form.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class insurance_ins_addprocrequest_aspx
        Inherits Global.Insurance_Ins_AddProcRequest
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' __initialized is Shared, so once the first instance sets it, the fill in the constructor
        ''' is skipped for every later request in the same application domain. Nothing in this class
        ''' ever sets it back to False.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the text that every CreateResourceBasedLiteralControl and WriteUTF8ResourceString
        ''' call in this class indexes by offset and length. It is read once, shared by all
        ''' instances, and handed to each new page in FrameworkInitialize before any slice is taken.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' The two watched paths in wrapped form. They are built once in the constructor and
        ''' attached to each response in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' A new instance is created for every request, so this constructor runs per request. Only
        ''' the block guarded by __initialized is limited to the first instance.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            ' Relative URLs in the page resolve against this path, so it must match the page's
            ' real location.
            Me.AppRelativeVirtualPath = "~/Insurance/Ins_AddProcRequest.aspx"
            ' The shared fields are filled by the first instance only. Later instances reuse the
            ' same string resource and dependency list for the life of the application domain.
            If Not __initialized Then
                ' FrameworkInitialize passes this value to SetStringResourcePointer. The
                ' constructor always runs before FrameworkInitialize, so the resource is loaded by
                ' the time the first tree is built.
                __stringResource = Me.ReadStringResource()
                ' dependencies(1) declares an array with two slots, indexes 0 and 1, one for each
                ' path below.
                Dim dependencies(1) As String
                dependencies(0) = "~/Insurance/Ins_AddProcRequest.aspx"
                dependencies(1) = "~/Insurance/Ins_AddProcRequest.aspx.vb"
                ' Both the page file and this code file are listed, so a change to either one
                ' marks this page's output as out of date.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout counts seconds, so 30000000 allows about 347 days (30000000 / 86400 =
            ' 347.2). It sits outside the one-time block and is set on every request. ASP.NET
            ' enforces it only when debug compilation is off.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' False turns off automatic wiring of handlers by name, such as Page_Load. Page events
        ''' then run only when attached explicitly, for example with Handles.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ' ScriptManager1 is not declared in this class, so this assignment fills the inherited
            ' member of that name, which is how code-behind reaches the instance built here. Every
            ' builder below that assigns a named member follows the same pattern.
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCallingPageDivs() As HtmlGenericControl
            ' HtmlGenericControl renders whatever tag name it is given, here iframe. No src is set
            ' in this class, so the frame renders without a document address.
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("iframe")
            CallingPageDivs = ctrl
            ctrl.ID = "CallingPageDivs"
            ' Static mode renders the id exactly as "CallingPageDivs", so client script can find
            ' it by that fixed name. Renaming the ID changes the client id too. The frame starts
            ' hidden.
            ctrl.ClientIDMode = ClientIDMode.Static
            ' The frame's size is fixed at 700 by 700 pixels and takes effect only once display is
            ' changed from none.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; width: 700px; height: 700px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCallingPageDivd() As HtmlGenericControl
            ' Built the same way as CallingPageDivs. Both frames are rendered on every request
            ' even while hidden, so they are always present in the page for client script to find.
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("iframe")
            CallingPageDivd = ctrl
            ctrl.ID = "CallingPageDivd"
            ' Same fixed-id rule as CallingPageDivs. This frame also starts hidden, with a larger
            ' size.
            ctrl.ClientIDMode = ClientIDMode.Static
            ' Fixed at 1269 by 509 pixels. As with the other frame, the size matters only once
            ' display:none is lifted.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; width: 1269px; height: 509px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Runs each time the progress template is instantiated and adds a single fixed literal
            ' to the container it is given. How divLoadStatus looks depends entirely on the page's
            ' stylesheet.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divLoadStatus"">" & vbCrLf & "                        Processing.. Please Wait..." & vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            UpdateProgress1 = ctrl
            ' No AssociatedUpdatePanelID is set, so this UpdateProgress shows its template during
            ' an asynchronous postback started from any panel, after the default 500 millisecond
            ' DisplayAfter delay. The template delegate calls __BuildControl__control2 whenever
            ' the control instantiates it.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            ctrl.ID = "UpdateProgress1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The content template holds only whitespace, so on its own UpdatePanel3 renders an
            ' empty wrapper element.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        ''' <summary>
        ''' UpdateMode is left at its default, Always, so this panel is refreshed on every partial
        ''' postback from any panel, as are the other panels here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel3() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            UpdatePanel3 = ctrl
            ' Unlike the hidden-field panel and the button-bar panel, UpdatePanel3 gets both an ID
            ' and a member, so code-behind can reach it by name.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
            ctrl.ID = "UpdatePanel3"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnPatientNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ' Like every hidden field here, the value starts empty on a fresh page. On postback it
            ' takes whatever the browser posted, so a value set by client script or by an earlier
            ' server response survives the round trip.
            hdnPatientNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPatientNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnVscSlNO() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnVscSlNO = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnVscSlNO"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnIpNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnIpNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnIpNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidInsuNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidInsuNo = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidInsuNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As Control)
            ' The four hidden fields sit between two resource slices in this fixed order. They
            ' post with every submit of the form.
            Dim parser As IParserAccessor = __ctrl
            ' The same tiling rule runs across the whole page. This slice is 0 + 330 = 330, and
            ' 330 + 392 = 722, which is where the search bar's first slice starts.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 330, True))
            Dim patientNo As HtmlInputHidden = __BuildControlhdnPatientNo()
            parser.AddParsedSubObject(patientNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim visitSlNo As HtmlInputHidden = __BuildControlhdnVscSlNO()
            parser.AddParsedSubObject(visitSlNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim ipNo As HtmlInputHidden = __BuildControlhdnIpNo()
            parser.AddParsedSubObject(ipNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim insuNo As HtmlInputHidden = __BuildControlhidInsuNo()
            parser.AddParsedSubObject(insuNo)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(330, 392, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As UpdatePanel
            ' This panel gets no ID and is stored in no member. ASP.NET gives it an automatic id,
            ' and the four hidden fields it wraps are reached only through their own members.
            Dim ctrl As UpdatePanel = New UpdatePanel()
            ' Because the content is built through a template, hdnPatientNo, hdnVscSlNO, hdnIpNo
            ' and hidInsuNo stay Nothing until the panel instantiates it.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control5))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnInsSlNo() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnInsSlNo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnInsSlNo"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            ' A second UpdateProgress with no associated panel, so it appears during the same
            ' asynchronous postbacks as UpdateProgress1. Its template is whitespace only, so it
            ' shows no text.
            Dim ctrl As UpdateProgress = New UpdateProgress()
            divLoadMessage = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control6))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPatientIds() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtPatientIds = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' The Mandatory class only changes styling. Nothing in this class checks that the
            ' field is filled before a submit.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ' MaxLength only limits typing in the browser. A longer posted value is not cut to 10
            ' characters by this control.
            ctrl.MaxLength = 10
            ' Setting Name has no effect. The input renders and reads its posted value under its
            ' UniqueID, so txtReqDate and txtReqToDate, which both set "name", still post under
            ' separate keys.
            ctrl.Name = "txtPatientId"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
            ctrl.ID = "txtPatientIds"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Patient ID")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As Button
            Dim ctrl As Button = New Button()
            btnSearch = ctrl
            ctrl.TemplateControl = Me
            ' ApplyStyleSheetSkin runs before ID and the settings below, so any property set
            ' afterwards overrides the matching value from the page's stylesheet theme skin. Every
            ' skinned control in this class keeps this order.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnSearch"
            ' Hidden with display:none, but it is still rendered inside the form and can submit
            ' it.
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_PatientName = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_PatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%")
            Dim parser As IParserAccessor = ctrl
            ' The literal added here is the div's starting content. Setting InnerHtml or InnerText
            ' replaces all child controls, so this placeholder text disappears as soon as either
            ' one is assigned.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        &nbsp; <span>&nbsp; &nbsp; </span>" & vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_GenderAge() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_GenderAge = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_GenderAge"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%")
            Dim parser As IParserAccessor = ctrl
            ' Starts with whitespace only, so the div stays blank until its content is set. The
            ' same holds for divLbl_AdmitDate.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_AdmitDate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divLbl_AdmitDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "OP"
            item.Value = "O"
            ' OP is preselected, so with no choice made the posted value is "O". IP posts "I".
            item.Selected = True
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "IP"
            item.Value = "I"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As ListItemCollection)
            Dim opItem As ListItem = __BuildControl__control9()
            __ctrl.Add(opItem)
            Dim ipItem As ListItem = __BuildControl__control10()
            __ctrl.Add(ipItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrmbType() As RadioButtonList
            Dim ctrl As RadioButtonList = New RadioButtonList()
            rmbType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rmbType"
            ctrl.TextAlign = TextAlign.Right
            ' With Horizontal direction and the default Table layout, both items render as cells
            ' in a single table row.
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            ' Items are filled last, after ApplyStyleSheetSkin and the layout settings, through
            ' __BuildControl__control8.
            __BuildControl__control8(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDoctor() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDoctor = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDoctor"
            ctrl.Name = "name0"
            ' The Value is empty on a fresh page. On postback the posted text replaces it, because
            ' posted data is loaded into the control after the tree is built here.
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 92%")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDoCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnDoCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDoCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim item As ListItem = New ListItem()
            ' Visit ("V") is the default. "R" selects requests for the chosen date.
            item.Selected = True
            item.Text = "Visit"
            item.Value = "V"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim item As ListItem = New ListItem()
            item.Text = "Procedure Requests Based on Selected Date"
            item.Value = "R"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As ListItemCollection)
            Dim visitItem As ListItem = __BuildControl__control12()
            __ctrl.Add(visitItem)
            Dim requestItem As ListItem = __BuildControl__control13()
            __ctrl.Add(requestItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrmbShowType() As RadioButtonList
            Dim ctrl As RadioButtonList = New RadioButtonList()
            rmbShowType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "rmbShowType"
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            ctrl.TextAlign = TextAlign.Right
            __BuildControl__control11(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivDateIds() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divDateIds = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divDateIds"
            Dim parser As IParserAccessor = ctrl
            ' The From Date text is a child of a server div with its own member. Code-behind can
            ' therefore change or hide the label without touching the resource text around it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    From Date" & vbCrLf & "                                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidSelectedDate() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidSelectedDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSelectedDate"
            ' Starts as the string "true" on a fresh page. On postback, the posted value replaces
            ' it.
            ctrl.Value = "true"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtReqDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtReqDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtReqDate"
            ' readonly stops the user from typing, but unlike disabled the field still posts its
            ' value. The date therefore arrives only as whatever was put in without the keyboard.
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            ctrl.Name = "name"
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: black; width: 85%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidSelectedToDate() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidSelectedToDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSelectedToDate"
            ' Same starting value as hidSelectedDate, for the to-date field.
            ctrl.Value = "true"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtReqToDate() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtReqToDate = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtReqToDate"
            ' Same readonly rule as txtReqDate: the user cannot type a to-date, yet whatever value
            ' the field holds still posts.
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "")
            ctrl.Name = "name"
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: black; width: 85%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim ctrl As Button = New Button()
            btSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btSave"
            ' This key must match the "Alt+R" hint in Text below.
            ctrl.AccessKey = "R"
            ' Its tooltip and text present it as the search button of the bar. As a Button it
            ' submits the form.
            ctrl.ToolTip = "Click to search"
            ctrl.CssClass = "NewButton"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", " top: 3px; left: 2%;")
            ctrl.Text = "Search [Alt+R]"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            ' Fills UpdatePanel1's content template. Resource slices carry the static table
            ' markup, and each control is spliced in between them in the order it appears on
            ' screen. Moving a control means moving it between the matching slices.
            Dim parser As IParserAccessor = __ctrl
            ' Resource slices are taken as (offset, length) and must tile the page's string
            ' resource with no gaps: 722 + 351 = 1073, which is the next offset, then 1073 + 272 =
            ' 1345, 1345 + 296 = 1641, 1641 + 268 = 1909, and 1909 + 509 = 2418. Changing one
            ' length means shifting every later offset.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(722, 351, True))
            ' txtPatientIds and the hidden btnSearch share the stretch between the first two
            ' slices, so they render next to each other in the same part of the markup.
            Dim patientIdText As HtmlInputText = __BuildControltxtPatientIds()
            parser.AddParsedSubObject(patientIdText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim searchButton As Button = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1073, 272, True))
            Dim patientNameDiv As HtmlGenericControl = __BuildControldivLbl_PatientName()
            parser.AddParsedSubObject(patientNameDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1345, 296, True))
            Dim genderAgeDiv As HtmlGenericControl = __BuildControldivLbl_GenderAge()
            parser.AddParsedSubObject(genderAgeDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1641, 268, True))
            Dim admitDateDiv As HtmlGenericControl = __BuildControldivLbl_AdmitDate()
            parser.AddParsedSubObject(admitDateDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1909, 509, True))
            Dim typeList As RadioButtonList = __BuildControlrmbType()
            ' The literal after the type list closes its cell and opens the Doctor cell, so the
            ' list must stay directly before it.
            parser.AddParsedSubObject(typeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 3%;"">Doctor" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 15%;"">" & vbCrLf & "                                    "))
            Dim doctorText As HtmlInputText = __BuildControltxtDoctor()
            parser.AddParsedSubObject(doctorText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Dim doctorCode As HtmlInputHidden = __BuildControlhdnDoCode()
            parser.AddParsedSubObject(doctorCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & "                                <td style=""width: 22%;"">" & vbCrLf & "                                    "))
            Dim showTypeList As RadioButtonList = __BuildControlrmbShowType()
            parser.AddParsedSubObject(showTypeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 6%; "">" & vbCrLf & "                                "))
            Dim dateDiv As HtmlGenericControl = __BuildControldivDateIds()
            parser.AddParsedSubObject(dateDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 8%;"">" & vbCrLf & "                                "))
            ' hidSelectedDate and txtReqDate share one cell, with the hidden field first.
            ' hidSelectedToDate and txtReqToDate follow the same pattern in the next cell.
            Dim selectedDate As HtmlInputHidden = __BuildControlhidSelectedDate()
            parser.AddParsedSubObject(selectedDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim requestDateText As HtmlInputText = __BuildControltxtReqDate()
            parser.AddParsedSubObject(requestDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                                <td style=""width:8%;"">" & vbCrLf & "                                "))
            Dim selectedToDate As HtmlInputHidden = __BuildControlhidSelectedToDate()
            parser.AddParsedSubObject(selectedToDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim requestToDateText As HtmlInputText = __BuildControltxtReqToDate()
            parser.AddParsedSubObject(requestToDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                                " & vbCrLf & vbCrLf & "                                <td style=""width: 4%;"">" & vbCrLf & "                                    "))
            ' btSave is the last control in the bar. The slice after it carries the rest of the
            ' template's markup.
            Dim saveButton As Button = __BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2418, 1148, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            UpdatePanel1 = ctrl
            ' The controls inside, and the members they fill such as txtPatientIds and btSave,
            ' exist only once the panel instantiates this template. Before that, those members are
            ' Nothing.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
            ctrl.ID = "UpdatePanel1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "CommonTable dataTable"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "CommonTable dataTable"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As TableItemStyle)
            ' Left-aligns the Sl# header. Each column below gets its own small method doing the
            ' same for its header, so changing one header's alignment leaves the others alone.
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As BoundField
            Dim field As BoundField = New BoundField()
            ' DataField must name a column or property on every bound item. Binding a source that
            ' has no Slno makes the grid throw when it binds.
            field.DataField = "Slno"
            field.HeaderText = "Sl#"
            __BuildControl__control19(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As BoundField
            Dim field As BoundField = New BoundField()
            ' The header reads IP # while the cell shows the Vsc_slno value.
            field.DataField = "Vsc_slno"
            field.HeaderText = "IP #"
            __BuildControl__control21(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control23(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As BoundField
            Dim field As BoundField = New BoundField()
            ' No DataFormatString is set, so the value shows in its default string form, which for
            ' a date follows the current culture.
            field.DataField = "Vsd_date"
            field.HeaderText = "Visit Date"
            __BuildControl__control23(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "Doc_name"
            field.HeaderText = "Doctor"
            __BuildControl__control25(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "TPA_name"
            field.HeaderText = "TPA"
            __BuildControl__control27(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "Inc_desc"
            field.HeaderText = "Insurance"
            __BuildControl__control29(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control31(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "poc_name"
            field.HeaderText = "Policy"
            __BuildControl__control31(field.HeaderStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As TableItemStyle)
            ' Only the Status cells of data rows get the active class. The Status header keeps the
            ' header styles.
            __ctrl.CssClass = "active"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "Status"
            field.HeaderText = "Status"
            __BuildControl__control33(field.HeaderStyle)
            ' Status is the only column here that sets both HeaderStyle and ItemStyle. The other
            ' bound columns touch only their header.
            __BuildControl__control34(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As BoundField
            Dim field As BoundField = New BoundField()
            field.DataField = "INC_SLNO"
            field.HeaderText = "INC_SLNO"
            ' An invisible column renders no cell content to the browser. INC_SLNO reaches the
            ' client only through the hdn_serialno label in the last column.
            field.Visible = False
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            ctrl.TemplateControl = Me
            ' type=button keeps this input from submitting the form on its own.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Click to select")
            ' No ClientIDMode is set on this button, so inside the grid each row's copy renders
            ' its own client id under the row's naming container. This differs from the Static
            ' labels in the next column.
            ctrl.ID = "btnSelect"
            ctrl.Value = "Select"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                                    "))
            Dim selectButton As HtmlInputButton = __BuildControl__control38()
            parser.AddParsedSubObject(selectButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As TemplateField
            Dim field As TemplateField = New TemplateField()
            ' Nothing is passed for value extraction, so this template is one-way and nothing in
            ' it is read back into the data.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control37), Nothing)
            field.HeaderText = "Select"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "hdn_serialno"
            ' With Static mode the id is not made unique per row. Every row renders the same
            ' hdn_serialno id, and the same holds for hdn_visit and lbl_docode.
            ctrl.ClientIDMode = ClientIDMode.Static
            ' Text is set only by this handler during data binding. On a postback where the grid
            ' is not bound again, the label's Text comes back from view state instead.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control41
            Return ctrl
        End Function

        ''' <summary>
        ''' Raised once for each row when that row binds. The sender is the label created for that
        ''' row.
        ''' </summary>
        Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = DirectCast(sender, Label)
            ' BindingContainer here is the GridViewRow, which implements IDataItemContainer. If
            ' the label were placed where its binding container did not implement it, DirectCast
            ' would throw InvalidCastException.
            Dim container As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
            ' Eval reads INC_SLNO from the row's data item and throws if the item has no such
            ' field. A null or DBNull value becomes an empty string.
            target.Text = Convert.ToString(DataBinder.Eval(container, "DataItem.INC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "hdn_visit"
            ctrl.ClientIDMode = ClientIDMode.Static
            ' Attached the same way as the hdn_serialno handler, so VSC_SLNO is read per row at
            ' bind time and is empty until then.
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control42
            Return ctrl
        End Function

        Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = DirectCast(sender, Label)
            ' Same container rule as the INC_SLNO handler: the row supplies the data item.
            Dim container As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
            ' Same rule for VSC_SLNO: a missing field throws, and null or DBNull gives an empty
            ' string.
            target.Text = Convert.ToString(DataBinder.Eval(container, "DataItem.VSC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lbl_docode"
            ctrl.ClientIDMode = ClientIDMode.Static
            AddHandler ctrl.DataBinding, AddressOf __DataBinding__control43
            Return ctrl
        End Function

        Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As Label = DirectCast(sender, Label)
            Dim container As IDataItemContainer = DirectCast(target.BindingContainer, IDataItemContainer)
            ' Same rule for DO_CODE: a missing field throws, and null or DBNull gives an empty
            ' string.
            target.Text = Convert.ToString(DataBinder.Eval(container, "DataItem.DO_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control40(ByVal __ctrl As Control)
            ' The span is display:none, so these three labels are sent to the browser but not
            ' shown.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <span style=""display: none"">" & vbCrLf & "                                        "))
            Dim serialLabel As Label = __BuildControl__control41()
            parser.AddParsedSubObject(serialLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim visitLabel As Label = __BuildControl__control42()
            parser.AddParsedSubObject(visitLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim doctorCodeLabel As Label = __BuildControl__control43()
            parser.AddParsedSubObject(doctorCodeLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </span>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As TemplateField
            Dim field As TemplateField = New TemplateField()
            ' One-way as well. The labels inside receive values on data binding but return none.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control40), Nothing)
            ' An empty HeaderText leaves this column's header cell blank.
            field.HeaderText = ""
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As DataControlFieldCollection)
            Dim slNoField As BoundField = __BuildControl__control18()
            __ctrl.Add(slNoField)
            Dim visitNoField As BoundField = __BuildControl__control20()
            __ctrl.Add(visitNoField)
            Dim visitDateField As BoundField = __BuildControl__control22()
            __ctrl.Add(visitDateField)
            Dim doctorField As BoundField = __BuildControl__control24()
            __ctrl.Add(doctorField)
            Dim tpaField As BoundField = __BuildControl__control26()
            __ctrl.Add(tpaField)
            Dim insuranceField As BoundField = __BuildControl__control28()
            __ctrl.Add(insuranceField)
            Dim policyField As BoundField = __BuildControl__control30()
            __ctrl.Add(policyField)
            Dim statusField As BoundField = __BuildControl__control32()
            __ctrl.Add(statusField)
            Dim insSlNoField As BoundField = __BuildControl__control35()
            __ctrl.Add(insSlNoField)
            Dim selectField As TemplateField = __BuildControl__control36()
            __ctrl.Add(selectField)
            Dim hiddenField As TemplateField = __BuildControl__control39()
            __ctrl.Add(hiddenField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldetailsGrid() As GridView
            Dim ctrl As GridView = New GridView()
            detailsGrid = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "detailsGrid"
            ' Only the columns listed below render. A new field in the data source stays out of
            ' the grid until a column is added for it.
            ctrl.AutoGenerateColumns = False
            ctrl.GridLines = GridLines.None
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100%; cursor: pointer;padding: 2px;")
            ' These inline colours and the CssClass added below both render. Where they set the
            ' same property, the inline value wins in the browser.
            ctrl.HeaderStyle.BackColor = System.Drawing.Color.CornflowerBlue
            ctrl.HeaderStyle.Font.Bold = True
            ctrl.HeaderStyle.ForeColor = System.Drawing.Color.White
            ctrl.BorderStyle = BorderStyle.None
            ' CellPadding 5 renders as the table's cellpadding, five pixels around each cell's
            ' content.
            ctrl.CellPadding = 5
            ' Applies the shared table classes to the header. RowStyle gets the same classes on
            ' the next line.
            __BuildControl__control15(ctrl.HeaderStyle)
            __BuildControl__control16(ctrl.RowStyle)
            ' Columns are added after the styles, so every column, the template ones included,
            ' renders under the shared header and row classes.
            __BuildControl__control17(ctrl.Columns)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim grid As GridView = __BuildControldetailsGrid()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            UpdatePanel2 = ctrl
            ' The grid is built inside this panel's template, so detailsGrid is Nothing until
            ' UpdatePanel2 instantiates it.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14))
            ctrl.ID = "UpdatePanel2"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivGrid() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divGrid = ctrl
            ctrl.ID = "divGrid"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            ' overflow:auto gives the grid area its own scroll bar when the grid is wider than the
            ' div. A wide grid then scrolls inside the div instead of widening the page.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Black; width: 100%; padding: 5px;overflow :auto;box-sizing:border-box;margin-top:3px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         " & vbCrLf & "            "))
            Dim gridPanel As UpdatePanel = __BuildControlUpdatePanel2()
            ' UpdatePanel2 sits inside divGrid, so the scrolling div itself stays in place while
            ' the panel's content is replaced on an asynchronous postback.
            parser.AddParsedSubObject(gridPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       " & vbCrLf & "        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtGoto() As Button
            Dim ctrl As Button = New Button()
            btGoto = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btGoto"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Go To"
            ' Go To and Clear share tab index 10, so the browser orders those two by their
            ' position in the page. Close follows at 11.
            ctrl.TabIndex = 10S
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 5px; height: 37px; width: 100px; top: 1px; left: -2px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As Button
            Dim ctrl As Button = New Button()
            btnClear = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnClear"
            ctrl.CssClass = "NewButton"
            ' This key must match the "Alt+C" hint in Text below.
            ctrl.AccessKey = "C"
            ctrl.Text = "Clear [Alt+C]"
            ' The S suffix makes 10 a Short literal, which is the type TabIndex takes.
            ctrl.TabIndex = 10S
            ctrl.ToolTip = "Click to clear"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", " height: 30px; width: 100px; ")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCloseButton() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            CloseButton = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "CloseButton"
            ctrl.Value = "Close [Alt+O]"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Close")
            ' Matches the "Alt+O" hint in Value above.
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "O")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", " height: 30px; width: 100px;")
            ' HtmlInputButton has no TabIndex property, so the tab order is written as a raw
            ' attribute string instead.
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "11")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMsgButton() As Button
            Dim ctrl As Button = New Button()
            MsgButton = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MsgButton"
            ctrl.Text = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' Hidden and with empty text. Its client id is written into the page text at render
            ' time, so renaming the ID changes the id that text receives.
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; display: none")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The four controls sit in a right-floated table with one row and one cell each, in
            ' the order Go To, Clear, Close, MsgButton.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table style=""float:right"">" & vbCrLf & "<tr>" & vbCrLf & "    <td>" & vbCrLf & "         <span style=""display:none;"">"))
            ' Go To sits inside a display:none span, so it is rendered but not shown.
            Dim gotoButton As Button = __BuildControlbtGoto()
            parser.AddParsedSubObject(gotoButton)
            parser.AddParsedSubObject(New LiteralControl("</span>" & vbCrLf & "    </td>" & vbCrLf & "   " & vbCrLf & "    <td>" & vbCrLf & "         "))
            Dim clearButton As Button = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </td>" & vbCrLf & "     <td>" & vbCrLf & "          "))
            Dim closeInput As HtmlInputButton = __BuildControlCloseButton()
            parser.AddParsedSubObject(closeInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </td>" & vbCrLf & "    <td>" & vbCrLf & "         "))
            Dim messageButton As Button = __BuildControlMsgButton()
            parser.AddParsedSubObject(messageButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </td>" & vbCrLf & "</tr>" & vbCrLf & vbCrLf & "                    </table>" & vbCrLf & "                   " & vbCrLf & "                  " & vbCrLf & "                   " & vbCrLf & "                   " & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            ' Like the hidden-field panel, this one has no ID or member, and ASP.NET assigns it an
            ' automatic id.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control45))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDailyVisitEntry() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            DailyVisitEntry = ctrl
            ctrl.ID = "DailyVisitEntry"
            ' With method get, a full postback sends the form's fields, view state included, in
            ' the URL query string rather than in the request body.
            ctrl.Method = "get"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            ' The ScriptManager is added before everything else in the form because each
            ' UpdatePanel and UpdateProgress that follows needs it to come first in the page.
            Dim scriptManager As ScriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "        "))
            ' The two frames come right after the ScriptManager, so in the markup they precede
            ' SummaryDiv and everything inside it.
            Dim callingPageS As HtmlGenericControl = __BuildControlCallingPageDivs()
            parser.AddParsedSubObject(callingPageS)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim callingPageD As HtmlGenericControl = __BuildControlCallingPageDivd()
            parser.AddParsedSubObject(callingPageD)
            ' SummaryDiv is plain markup, not a server control. It has no member and can be found
            ' only by its literal id in client script.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""SummaryDiv"" style=""width:100%;box-sizing:border-box;margin-top:40px;padding:4px;"" >" & vbCrLf & "            "))
            Dim progress As UpdateProgress = __BuildControlUpdateProgress1()
            parser.AddParsedSubObject(progress)
            ' 3566 = 2418 + 1148, the end of the search bar's last slice. 3566 + 510 = 4076, the
            ' offset used by the next slice in this form.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3566, 510, True))
            Dim panel3 As UpdatePanel = __BuildControlUpdatePanel3()
            parser.AddParsedSubObject(panel3)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            <div style=""height: 0px; top: 0px; left: 0px;"">" & vbCrLf & "            </div>" & vbCrLf & "            <div class=""Clear"">" & vbCrLf & "            </div>" & vbCrLf & "            "))
            Dim hiddenPanel As UpdatePanel = __BuildControl__control4()
            parser.AddParsedSubObject(hiddenPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim insSlNo As HtmlInputHidden = __BuildControlhdnInsSlNo()
            parser.AddParsedSubObject(insSlNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim loadMessage As UpdateProgress = __BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4076, 362, True))
            Dim panel1 As UpdatePanel = __BuildControlUpdatePanel1()
            ' UpdatePanel1 holds the whole search bar, so an asynchronous postback re-renders
            ' every control in it, the patient labels and date fields included.
            parser.AddParsedSubObject(panel1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "      " & vbCrLf & "        "))
            Dim gridDiv As HtmlGenericControl = __BuildControldivGrid()
            parser.AddParsedSubObject(gridDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "              </div>" & vbCrLf & vbCrLf & "        <div class=""LGBorder"" style=""position: fixed; bottom:0px; width: 100%; padding: 10px;box-sizing:border-box;background-color:rgb(240,240,240)"" >" & vbCrLf & "            "))
            ' The button bar sits inside a position:fixed div pinned to the bottom of the window,
            ' so it stays in view while the rest of the page scrolls.
            Dim buttonPanel As UpdatePanel = __BuildControl__control44()
            parser.AddParsedSubObject(buttonPanel)
            ' divSaveMessage and divErrorMessage are plain markup outside every UpdatePanel, so an
            ' asynchronous postback cannot change them; only client script or a full page render
            ' can. The text Data Saved. is present in every render.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & vbCrLf & "        <div id=""divSaveMessage"" style="""">" & vbCrLf & "            Data Saved." & vbCrLf & "        </div>" & vbCrLf & vbCrLf & "        <div id=""divErrorMessage"" style="""">" & vbCrLf & "        </div>" & vbCrLf & "        " & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As insurance_ins_addprocrequest_aspx)
            ' Culture is set before any control is created, so every control built below sees the
            ' request culture from the start.
            InitializeCulture()
            ' The form is the only control added directly to the page. Every other control is
            ' nested inside it.
            Dim form As HtmlForm = __BuildControlDailyVisitEntry()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(form)
            ' From here on, the page no longer renders its children the default way.
            ' __Render__control1 decides what is written and where the form appears.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' 4438 = 4076 + 362, and 4438 + 28598 = 33036, the next offset. The text before and
            ' after MsgButton's client id comes from two adjacent slices, so the id is spliced in
            ' between them.
            Me.WriteUTF8ResourceString(__w, 4438, 28598, True)
            ' MsgButton is created inside the form while the tree is built, so it exists by the
            ' time this writes its client id.
            __w.Write(MsgButton.ClientID)
            Me.WriteUTF8ResourceString(__w, 33036, 3789, True)
            ' Controls(0) is the form, the only child added in __BuildControlTree. Adding another
            ' control ahead of it would render that control here instead of the form.
            parameterContainer.Controls(0).RenderControl(__w)
            ' This is the last text the page writes, so any output meant to follow the form has to
            ' be written before this line.
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must come before __BuildControlTree, because every resource slice the builders
            ' create reads through this pointer. Offset 0 means slice offsets count from the start
            ' of the resource.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Registers the two files as dependencies of the response, so cached output is dropped
            ' when either file changes.
            AddWrappedFileDependencies(__fileDependencies)
            ' This only switches validation on. The check runs when Form, QueryString or Cookies
            ' is first read, so a rejected value fails at that read, not here.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' A fixed value per page type that view state is bound to. It must not be shared with
            ' another page type.
            Return -1113878129
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
