' Builds the control tree and head markup for an eye examination form whose event logic lives in
' the base class EMR_EyeExaminationOld. FrameworkInitialize first points the page at a shared
' string resource. __BuildControlTree then assembles the doctype, the head, and a form holding a
' ScriptManager, the updPanel1 panel, a hidden previous-data div and a button bar. The panel's
' template creates paired right-eye and left-eye fields, and each dropdown is filled by its own
' list-item helpers. Long runs of static markup come from offset and length pairs into that
' resource, and the head script embeds encoded request values.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Partial page class that inherits the code-behind type, which declares the control fields
    ''' assigned below and holds the event logic. Implementing IRequiresSessionState gives each
    ''' request read-write session access, so requests from the same session are served one after
    ''' another under the session lock.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class emr_eyeexaminationold_aspx
        Inherits Global.EMR_EyeExaminationOld
        Implements Global.System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance in the application domain. It is set only after the first
        ''' constructor has filled both other shared fields, so later instances skip the resource
        ''' read and reuse the stored results.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's stored static markup. Every offset and length pair given to
        ''' WriteUTF8ResourceString or CreateResourceBasedLiteralControl indexes into this block
        ''' once FrameworkInitialize has installed it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the two dependency paths. It is built once in the constructor and passed
        ''' to AddWrappedFileDependencies on every request, so the wrapping is not repeated per
        ''' request.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs for each request's page instance. It sets the virtual path, does the one-time
        ''' shared set-up on the first call only, and raises the script timeout for the current
        ''' request.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            ' Set first on every instance so that relative paths on this page, such as the ../css
            ' hrefs of the head links, are resolved against the EMR folder of
            ' ~/EMR/EyeExaminationOld.aspx.
            Me.AppRelativeVirtualPath = "~/EMR/EyeExaminationOld.aspx"
            ' Only the first instance in the application domain takes this branch. __initialized
            ' is assigned last, after both shared fields hold their values.
            If Not __initialized Then
                ' Loads the page's string resource block, which later supplies the long static
                ' HTML and script runs by offset and length.
                __stringResource = Me.ReadStringResource()
                ' Dim dependencies(1) declares indices 0 and 1, so the array holds exactly two
                ' entries: the markup file and its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/EMR/EyeExaminationOld.aspx"
                dependencies(1) = "~/EMR/EyeExaminationOld.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so 30,000,000 allows about 347 days
            ' (30,000,000 / 86,400) before the request is ended. It sits outside the one-time
            ' branch because the timeout applies to the current request and has to be set again
            ' for each one.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based wiring of Page_Load and similar handlers. Handlers
        ''' in the base class therefore run only if they are attached explicitly, for example with a
        ''' Handles clause.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Each of the five link builders creates one stylesheet link. The href is written exactly
        ''' as given, relative to the EMR folder, and rel and type go through IAttributeAccessor as
        ''' raw attributes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Second stylesheet. It becomes Controls(1) of Head1, so __RenderHead1 writes it second.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../css/NSStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Third stylesheet, Controls(2) of Head1, written straight after the second.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' jQuery UI theme stylesheet. As Controls(3) it is the last link written before the first
        ''' resource run of the head.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Date-time picker stylesheet. As Controls(4) it is written only after the first
        ''' 636-character resource run, not together with the other four links.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As HtmlLink = New HtmlLink()
            link.Href = "../CSS/jquery.datetimepicker.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' The title is created empty, so Head1 already has a title child. A title set later
        ''' through Page.Title lands in this control, which renders as Controls(5), after the head
        ''' scripts.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlTitle
            Dim title As HtmlTitle = New HtmlTitle()
            Return title
        End Function

        ''' <summary>
        ''' Builds Head1 and adds its children in a fixed order: five links, then the title. That
        ''' order gives them indices 0 to 5, which __RenderHead1 uses directly, so adding, removing
        ''' or reordering a child here changes what each index renders.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As HtmlHead = New HtmlHead("head")
            ' The base-class field is assigned before the children are added, so base-class code
            ' can reach the head as Head1 as soon as this method has returned it.
            Head1 = head
            head.ID = "Head1"
            Dim link1 As HtmlLink = __BuildControl__control2()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(link1)
            Dim link2 As HtmlLink = __BuildControl__control3()
            parser.AddParsedSubObject(link2)
            Dim link3 As HtmlLink = __BuildControl__control4()
            parser.AddParsedSubObject(link3)
            Dim link4 As HtmlLink = __BuildControl__control5()
            parser.AddParsedSubObject(link4)
            Dim link5 As HtmlLink = __BuildControl__control6()
            parser.AddParsedSubObject(link5)
            Dim title As HtmlTitle = __BuildControl__control7()
            parser.AddParsedSubObject(title)
            ' With a render delegate set, the head's children are written by __RenderHead1 instead
            ' of in collection order. A control appended to Head1.Controls at runtime, at index 6
            ' or later, is therefore never written by that method.
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderHead1))
            Return head
        End Function

        ''' <summary>
        ''' Writes the head content: links 0 to 3, then resource runs alternating with the remaining
        ''' child controls and script text that embeds request values. On an asynchronous postback
        ''' through updPanel1 only the panel is re-rendered, so the values in this script are those
        ''' of the request that last rendered the full page.
        ''' </summary>
        Private Sub __RenderHead1(__w As HtmlTextWriter, parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            ' Resource runs are offset and length pairs that follow one another without gaps:
            ' 0+636 = 636, 636+289 = 925, 925+4521 = 5446, 5446+2498 = 7944, 7944+1239 = 9183,
            ' where the panel template's first run begins. The final True marks the run as
            ' ASCII-only text.
            Me.WriteUTF8ResourceString(__w, 0, 636, True)
            ' Controls(4), the date-time picker stylesheet, is written here, between the first and
            ' second resource runs.
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 636, 289, True)
            ' Request("OPIP") looks in the query string, form, cookies and server variables in
            ' that order. JavaScriptStringEncode escapes quotes, backslashes and control
            ' characters so the value stays inside its single-quoted script string, and a missing
            ' value becomes an empty string.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
            ' The run from 925 for 4521 characters carries on straight up to the second OPIP
            ' insertion.
            Me.WriteUTF8ResourceString(__w, 925, 4521, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
            ' Closes the quoted OPIP value and finishes the condition that compares it with "OP".
            ' The comparison is exact and case-sensitive: OPIP=OP, VisitNo=V12 and IpNo=I7 give
            ' VstIpNo 'V12', while OPIP=IP, op or an absent value all give 'I7'.
            __w.Write("' == ""OP"") {" & vbCrLf & "                    VstIpNo = '")
            ' VisitNo is the number used when OPIP is exactly OP.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
            __w.Write("';" & vbCrLf & "                }" & vbCrLf & "                else {" & vbCrLf & "                    VstIpNo = '")
            ' IpNo is used for every other OPIP value, including an empty one.
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("IpNo")))
            ' Once VstIpNo is chosen, the script sets hdnChanged to N, so the hidden field starts
            ' each full page load at N.
            __w.Write("';" & vbCrLf & "                }" & vbCrLf & "                $(""#hdnChanged"").val(""N"");" & vbCrLf & "                //window.parent.$(""#divTreatmentprint"").attr(""src"", '../EMR/PrintPreview.aspx?Page=SpectaclePrescription&type=' + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("type")))
            __w.Write("' + '&Pt_No=' + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("pt_no")))
            __w.Write("' + '&VisitNo=' + VstIpNo + '&DoCode=' + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            __w.Write("' + '&OPIP=' + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
            ' Builds the print-preview address from the encoded values. For example type=S,
            ' pt_no=123, VstIpNo=V12, DoCode=D4 and OPIP=OP yield
            ' ../EMR/PrintPreview.aspx?Page=SpectaclePrescriptionOld&type=S&Pt_No=123&VisitNo=V12&DoCode=D4&OPIP=OP.
            ' VstIpNo is a script variable, so that part is joined in the browser rather than on
            ' the server.
            __w.Write("');" & vbCrLf & "                var url = """";" & vbCrLf & "                url = ""../EMR/PrintPreview.aspx?Page=SpectaclePrescriptionOld&type="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("type")))
            __w.Write("' + ""&Pt_No="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("pt_no")))
            __w.Write("' + ""&VisitNo="" + VstIpNo + ""&DoCode="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            __w.Write("' + ""&OPIP="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
            ' Resumes the resource at 5446 for 2498 characters, directly after the last OPIP value
            ' of the address.
            Me.WriteUTF8ResourceString(__w, 5446, 2498, True)
            ' The title is written here, near the end of the head, because it is Controls(5).
            parameterContainer.Controls(5).RenderControl(__w)
            ' Closes the head output. The next run of stored text, at 9183, is used by the panel
            ' template.
            Me.WriteUTF8ResourceString(__w, 7944, 1239, True)
        End Sub

        ''' <summary>
        ''' Builds the page's ScriptManager. The form adds it ahead of updPanel1, which needs a
        ''' ScriptManager placed earlier on the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As ScriptManager = New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        ''' <summary>
        ''' The five hidden inputs hdnkeyvalue, hdnChanged, hidMode, hidEyeCode and hdnPrevEyecode
        ''' are built the same way. Each is created inside the panel template, assigned to its
        ''' base-class field and bound to this page as TemplateControl. Their values travel in the
        ''' form post, so they survive postbacks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnkeyvalue() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnkeyvalue = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnkeyvalue"
            Return ctrl
        End Function

        ''' <summary>
        ''' The head script writes N into this field at start-up, after VstIpNo is chosen.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnChanged() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnChanged = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnChanged"
            Return ctrl
        End Function

        ''' <summary>
        ''' A plain hidden input. Whatever value it holds goes back with each post of the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidMode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidMode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMode"
            Return ctrl
        End Function

        ''' <summary>
        ''' hidEyeCode and hdnPrevEyecode sit next to each other in the template, and their values
        ''' post together.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhidEyeCode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidEyeCode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidEyeCode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnPrevEyecode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnPrevEyecode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnPrevEyecode"
            Return ctrl
        End Function

        ''' <summary>
        ''' Every dropdown list starts with this pattern: a blank-text item whose value is "0".
        ''' Because it is first and is selected when nothing else is, an untouched list posts 0
        ''' rather than an empty string.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        ''' <summary>
        ''' Shows + but posts Y, while the - item posts N. Code reading SelectedValue therefore sees
        ''' Y or N, never the symbols.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Y"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "-"
            Return item
        End Function

        ''' <summary>
        ''' Fills a three-item list in this order: blank (0), + (Y), - (N). The order fixes
        ''' SelectedIndex, so index 1 means Y and index 2 means N.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control10()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control11()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control12()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' Right-eye PL dropdown. Every DropDownList builder takes the same steps: create the list,
        ''' assign the base-class field, set TemplateControl, apply the skin, set the ID and
        ''' attributes, then add the items through its filler.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlPLRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlPLRight = ctrl
            ctrl.TemplateControl = Me
            ' ApplyStyleSheetSkin runs before the ID and attributes are set. When a style-sheet
            ' theme is in use, the explicit settings that follow then take precedence over the
            ' skin.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlPLRight"
            ' class and style are set as raw attributes rather than through CssClass or the Style
            ' properties, and they render exactly as written.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 28%;")
            ' Items are added last. With no selection made, the first item, value 0, is the one
            ' marked selected when the list renders.
            __BuildControl__control9(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Y"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "-"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control14()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control15()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control16()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' ddlFCIMPRight uses the same blank/+/- list as ddlPLRight, but filled by its own filler,
        ''' control13. Changing these options means editing each filler separately.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlFCIMPRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlFCIMPRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlFCIMPRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 28%;")
            __BuildControl__control13(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        ''' <summary>
        ''' The FCIMPVal lists run from 1/60 to 5/60, and each item's text is identical to its
        ''' value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "1/60"
            item.Text = "1/60"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "2/60"
            item.Text = "2/60"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "3/60"
            item.Text = "3/60"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "4/60"
            item.Text = "4/60"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "5/60"
            item.Text = "5/60"
            Return item
        End Function

        ''' <summary>
        ''' Six items: blank, then 1/60 through 5/60. SelectedIndex 3, for example, means 3/60.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control18()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control19()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control20()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control21()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control22()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control23()
            __ctrl.Add(item6)
        End Sub

        ''' <summary>
        ''' Unlike ddlFCIMPRight, this list gets no inline width, so its size comes from the
        ''' dropdownh class alone.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlFCIMPValRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlFCIMPValRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlFCIMPValRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control17(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Y"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "-"
            Return item
        End Function

        ''' <summary>
        ''' Third copy of the blank/+/- list, here for ddlHMCFRight.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control25()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control26()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control27()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' Built like ddlPLRight, including the 28% inline width.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlHMCFRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlHMCFRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlHMCFRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 28%;")
            __BuildControl__control24(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        ''' <summary>
        ''' The acuity lists store the bare fraction but show a trailing P. Picking 6/6 P posts 6/6,
        ''' so saved values never contain the P.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/6"
            item.Text = "6/6 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/9"
            item.Text = "6/9 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/12"
            item.Text = "6/12 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/18"
            item.Text = "6/18 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/24"
            item.Text = "6/24 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/36"
            item.Text = "6/36 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/60"
            item.Text = "6/60 P"
            Return item
        End Function

        ''' <summary>
        ''' Eight items: blank, then 6/6, 6/9, 6/12, 6/18, 6/24, 6/36 and 6/60. The same eight are
        ''' rebuilt by a separate filler for every acuity dropdown on both eyes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control29()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control30()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control31()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control32()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control33()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control34()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control35()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control36()
            __ctrl.Add(item8)
        End Sub

        ''' <summary>
        ''' ddlWithglassRight's left-eye counterpart is ddlWithNewGlassLeft. The two sides are not
        ''' named as mirror images, so code that pairs them has to use both IDs as written.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlWithglassRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlWithglassRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlWithglassRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control28(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/6"
            item.Text = "6/6 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/9"
            item.Text = "6/9 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/12"
            item.Text = "6/12 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/18"
            item.Text = "6/18 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/24"
            item.Text = "6/24 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/36"
            item.Text = "6/36 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/60"
            item.Text = "6/60 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control37(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control38()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control39()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control40()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control41()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control42()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control43()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control44()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control45()
            __ctrl.Add(item8)
        End Sub

        ''' <summary>
        ''' ddlWithoutGlassRight pairs with ddlWithOutGlassLeft. The IDs differ in capitalisation,
        ''' and control IDs, and the client IDs rendered from them, are case-sensitive.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlWithoutGlassRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlWithoutGlassRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlWithoutGlassRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control37(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/6"
            item.Text = "6/6 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/9"
            item.Text = "6/9 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/12"
            item.Text = "6/12 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/18"
            item.Text = "6/18 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/24"
            item.Text = "6/24 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/36"
            item.Text = "6/36 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/60"
            item.Text = "6/60 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control46(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control47()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control48()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control49()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control50()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control51()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control52()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control53()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control54()
            __ctrl.Add(item8)
        End Sub

        ''' <summary>
        ''' Pinhole acuity for the right eye, with the same eight options as the other acuity lists.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlWithPinholeRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlWithPinholeRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlWithPinholeRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control46(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control57() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/6"
            item.Text = "6/6 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/9"
            item.Text = "6/9 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/12"
            item.Text = "6/12 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/18"
            item.Text = "6/18 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control61() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/24"
            item.Text = "6/24 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control62() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/36"
            item.Text = "6/36 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control63() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/60"
            item.Text = "6/60 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control56()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control57()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control58()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control59()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control60()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control61()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control62()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control63()
            __ctrl.Add(item8)
        End Sub

        ''' <summary>
        ''' Present-glass acuity for the right eye, the fourth acuity list in a row. Its filler,
        ''' control55, is the last of the right eye's acuity fillers.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlWithPresentGlassRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlWithPresentGlassRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlWithPresentGlassRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control55(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        ''' <summary>
        ''' The refraction sign lists post the symbol itself, + or -, unlike the PL-style lists,
        ''' where + maps to Y.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "+"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control67() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "-"
            item.Text = "-"
            Return item
        End Function

        ''' <summary>
        ''' Plano appears only in the sphere lists, which gives them four items; the cylinder and
        ''' near-vision lists stop at three.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control68() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Plano"
            item.Text = "Plano"
            Return item
        End Function

        ''' <summary>
        ''' Sphere sign list, in this order: blank (0), +, -, Plano.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control64(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control65()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control66()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control67()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control68()
            __ctrl.Add(item4)
        End Sub

        ''' <summary>
        ''' Sign for the right distant sphere. The template places the magnitude input,
        ''' txtDistantVisionSpherRight, in the next table cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlDistantVisionSpherRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlDistantVisionSpherRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlDistantVisionSpherRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control64(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' Free-text magnitude input. HtmlInputText applies no validation, so whatever is typed
        ''' posts as a string.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDistantVisionSpherRight() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDistantVisionSpherRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDistantVisionSpherRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "+"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "-"
            item.Text = "-"
            Return item
        End Function

        ''' <summary>
        ''' Cylinder sign list, with only blank (0), + and -.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control69(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control70()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control71()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control72()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' Cylinder sign for the right eye. Its magnitude goes into txtDistantVisionCylinRight, in
        ''' the following cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlDistantVisionCylinRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlDistantVisionCylinRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlDistantVisionCylinRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control69(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDistantVisionCylinRight() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDistantVisionCylinRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDistantVisionCylinRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' The axis has no sign dropdown, only this text input, set to 50% width against 60% for
        ''' the magnitude inputs.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDistantVisionAxisRight() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDistantVisionAxisRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDistantVisionAxisRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control74() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "+"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control76() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "-"
            item.Text = "-"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control73(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control74()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control75()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control76()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' The near-vision sign list uses the same three items as the cylinder list. It is given
        ''' 96% width, wider than the other sign lists.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlNearVisionRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlNearVisionRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlNearVisionRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:96%;")
            __BuildControl__control73(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' Free-text near-vision magnitude, placed in the cell after ddlNearVisionRight.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtNearVisionRight() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtNearVisionRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtNearVisionRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' txtIntraOccupressureRight is a free-text input with no list, set to 58% width.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtIntraOccupressureRight() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtIntraOccupressureRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIntraOccupressureRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 58%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        ''' <summary>
        ''' Shows Normal but posts Y; the Abnormal item posts N.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Y"
            item.Text = "Normal"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "Abnormal"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control77(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control78()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control79()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control80()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' ddlAnetChamberRight posts back on every change. Because the list sits inside updPanel1
        ''' and the page has a ScriptManager, that postback runs as an asynchronous update of the
        ''' panel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlAnetChamberRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlAnetChamberRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlAnetChamberRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%;")
            ' AutoPostBack adds client script that submits the form when the selection changes.
            ' The handlers in the base class decide what happens next.
            ctrl.AutoPostBack = True
            __BuildControl__control77(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' The remarks text area starts out disabled. OnPreRenderComplete carries its enabled state
        ''' over postbacks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRemarksRight() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            txtRemarksRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtRemarksRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:88%;")
            ' Browsers do not post a disabled textarea, so while it stays disabled its text does
            ' not come back with a postback.
            ctrl.Disabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control82() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control83() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Normal"
            item.Text = "Normal"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control84() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "NPDR"
            item.Text = "NPDR"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "PDR"
            item.Text = "PDR"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "ARMD"
            item.Text = "ARMD"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control87() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "CSR"
            item.Text = "CSR"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control88() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Early Papilledma"
            item.Text = "Early Papilledema"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control89() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Established Papilledema"
            item.Text = "Established Papilledema"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control90() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "RD"
            item.Text = "RD"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control91() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Hypertensive Rectinopathy"
            item.Text = "Hypertensive Rectinopathy"
            Return item
        End Function

        ''' <summary>
        ''' Ten items: blank (0), then nine findings. SelectedValue returns the Value strings set in
        ''' the item builders above, so comparisons must use those exact strings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control81(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control82()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control83()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control84()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control85()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control86()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control87()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control88()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control89()
            __ctrl.Add(item8)
            Dim item9 As ListItem = __BuildControl__control90()
            __ctrl.Add(item9)
            Dim item10 As ListItem = __BuildControl__control91()
            __ctrl.Add(item10)
        End Sub

        ''' <summary>
        ''' ddlTypeRight also posts back on change, the same way ddlAnetChamberRight does.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlTypeRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlTypeRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlTypeRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%;")
            ctrl.AutoPostBack = True
            __BuildControl__control81(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' ddlGradeRight is built with no items and disabled, so as built it offers nothing to
        ''' pick. Being a WebControl, it cannot go into the HtmlControl list of OnPreRenderComplete;
        ''' its Enabled value is held in view state instead.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlGradeRight() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlGradeRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlGradeRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%;")
            ' A list with Enabled False renders with the disabled attribute, and the browser does
            ' not post its value.
            ctrl.Enabled = False
            Return ctrl
        End Function

        ''' <summary>
        ''' Macula checkbox. The text box built next starts disabled, and only that text box is in
        ''' the OnPreRenderComplete list.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkMaculaRight() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            chkMaculaRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkMaculaRight"
            Return ctrl
        End Function

        ''' <summary>
        ''' Disabled when built. Browsers do not post a disabled input, so its value is not sent
        ''' back while it stays disabled.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMaculaRight() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtMaculaRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtMaculaRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 58%;")
            ctrl.Disabled = True
            Return ctrl
        End Function

        ''' <summary>
        ''' A checkbox posts only when it is checked, so an unchecked box sends nothing and reads as
        ''' False after a postback.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkHomorrhageRight() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            chkHomorrhageRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkHomorrhageRight"
            Return ctrl
        End Function

        ''' <summary>
        ''' Handled the same way as chkHomorrhageRight; unchecked means no posted value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkRetinalDetRight() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            chkRetinalDetRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkRetinalDetRight"
            Return ctrl
        End Function

        ''' <summary>
        ''' First half of a ratio pair. The template puts a label holding a colon between
        ''' txtcupRatioRight and txtDiscRatioRight, so entries 0.3 and 0.5 read as 0.3 : 0.5 on
        ''' screen.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtcupRatioRight() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtcupRatioRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtcupRatioRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' The style value contains a line break and indentation between width and margin-left. CSS
        ''' treats that whitespace as a space, so both declarations apply.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDiscRatioRight() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDiscRatioRight = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDiscRatioRight"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;" & vbCrLf & "                                                    margin-left: 2px;")
            Return ctrl
        End Function

        ''' <summary>
        ''' The retina diagnosis text area gets no size or style here, so its look comes from the
        ''' markup around it and the page's stylesheets.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRetinaDiagnosisRight() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            txtRetinaDiagnosisRight = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtRetinaDiagnosisRight"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control93() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control94() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Y"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control95() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "-"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control92(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control93()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control94()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control95()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' The left-eye section starts here. Its controls repeat the right-eye ones with their own
        ''' builders and fillers, so any change to the options must be made on both sides.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlPLLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlPLLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlPLLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 28%;")
            __BuildControl__control92(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control97() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control98() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Y"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control99() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "-"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control96(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control97()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control98()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control99()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' Same blank/+/- list as on the right eye, filled by control96.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlFCIMPLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlFCIMPLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlFCIMPLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 28%;")
            __BuildControl__control96(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control101() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control102() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "1/60"
            item.Text = "1/60"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control103() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "2/60"
            item.Text = "2/60"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control104() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "3/60"
            item.Text = "3/60"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control105() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "4/60"
            item.Text = "4/60"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control106() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "5/60"
            item.Text = "5/60"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control100(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control101()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control102()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control103()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control104()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control105()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control106()
            __ctrl.Add(item6)
        End Sub

        ''' <summary>
        ''' Left FCIMPVal list, again 1/60 to 5/60 and again with no inline width.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlFCIMPValLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlFCIMPValLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlFCIMPValLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control100(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control108() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control109() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Y"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control110() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "-"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control107(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control108()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control109()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control110()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' ddlHMCFLeft mirrors ddlHMCFRight, including the 28% width and the Y and N values.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlHMCFLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlHMCFLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlHMCFLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 28%;")
            __BuildControl__control107(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control112() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control113() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/6"
            item.Text = "6/6 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control114() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/9"
            item.Text = "6/9 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control115() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/12"
            item.Text = "6/12 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control116() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/18"
            item.Text = "6/18 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control117() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/24"
            item.Text = "6/24 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control118() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/36"
            item.Text = "6/36 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control119() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/60"
            item.Text = "6/60 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control111(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control112()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control113()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control114()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control115()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control116()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control117()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control118()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control119()
            __ctrl.Add(item8)
        End Sub

        ''' <summary>
        ''' Left counterpart of ddlWithglassRight, under the ID ddlWithNewGlassLeft, with the same
        ''' eight acuity options.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlWithNewGlassLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlWithNewGlassLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlWithNewGlassLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control111(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control121() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control122() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/6"
            item.Text = "6/6 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control123() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/9"
            item.Text = "6/9 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control124() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/12"
            item.Text = "6/12 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control125() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/18"
            item.Text = "6/18 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control126() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/24"
            item.Text = "6/24 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control127() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/36"
            item.Text = "6/36 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control128() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/60"
            item.Text = "6/60 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control120(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control121()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control122()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control123()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control124()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control125()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control126()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control127()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control128()
            __ctrl.Add(item8)
        End Sub

        ''' <summary>
        ''' Left counterpart of ddlWithoutGlassRight; its ID has a capital O.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlWithOutGlassLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlWithOutGlassLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlWithOutGlassLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control120(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control130() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control131() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/6"
            item.Text = "6/6 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control132() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/9"
            item.Text = "6/9 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control133() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/12"
            item.Text = "6/12 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control134() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/18"
            item.Text = "6/18 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control135() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/24"
            item.Text = "6/24 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control136() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/36"
            item.Text = "6/36 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control137() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/60"
            item.Text = "6/60 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control129(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control130()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control131()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control132()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control133()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control134()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control135()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control136()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control137()
            __ctrl.Add(item8)
        End Sub

        ''' <summary>
        ''' Left pinhole acuity, filled by control129 with the usual eight items.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlWithPinholeLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlWithPinholeLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlWithPinholeLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control129(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control139() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control140() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/6"
            item.Text = "6/6 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control141() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/9"
            item.Text = "6/9 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control142() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/12"
            item.Text = "6/12 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control143() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/18"
            item.Text = "6/18 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control144() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/24"
            item.Text = "6/24 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control145() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/36"
            item.Text = "6/36 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control146() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "6/60"
            item.Text = "6/60 P"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control138(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control139()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control140()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control141()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control142()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control143()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control144()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control145()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control146()
            __ctrl.Add(item8)
        End Sub

        ''' <summary>
        ''' Left present-glass acuity, the last acuity list on the left eye.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlWithPresentGlassLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlWithPresentGlassLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlWithPresentGlassLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control138(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control148() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control149() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "+"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control150() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "-"
            item.Text = "-"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control151() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Plano"
            item.Text = "Plano"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control147(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control148()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control149()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control150()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control151()
            __ctrl.Add(item4)
        End Sub

        ''' <summary>
        ''' Left sphere sign list, including Plano, mirroring ddlDistantVisionSpherRight.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlDistantVisionSpherLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlDistantVisionSpherLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlDistantVisionSpherLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control147(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' Left sphere magnitude, free text at 60% width like the right one.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDistantVisionSpherLeft() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDistantVisionSpherLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDistantVisionSpherLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control153() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control154() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "+"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control155() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "-"
            item.Text = "-"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control152(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control153()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control154()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control155()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' Left cylinder sign list, with no Plano item.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlDistantVisionCylinLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlDistantVisionCylinLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlDistantVisionCylinLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            __BuildControl__control152(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDistantVisionCylinLeft() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDistantVisionCylinLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDistantVisionCylinLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Left axis input, 50% wide, with no sign list, as on the right.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDistantVisionAxisLeft() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDistantVisionAxisLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDistantVisionAxisLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 50%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control157() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control158() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "+"
            item.Text = "+"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control159() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "-"
            item.Text = "-"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control156(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control157()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control158()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control159()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' Left near-vision sign list, 96% wide like the right one.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlNearVisionLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlNearVisionLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlNearVisionLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:96%;")
            __BuildControl__control156(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtNearVisionLeft() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtNearVisionLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtNearVisionLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 60%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' txtIntraOccupressureLeft is a free-text input, matching the right eye at 58% width.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtIntraOccupressureLeft() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtIntraOccupressureLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIntraOccupressureLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 58%;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control161() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control162() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Y"
            item.Text = "Normal"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control163() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "N"
            item.Text = "Abnormal"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control160(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control161()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control162()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control163()
            __ctrl.Add(item3)
        End Sub

        ''' <summary>
        ''' The left chamber list posts back on change, like the right one, as an asynchronous
        ''' update of updPanel1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlAnetChamberLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlAnetChamberLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlAnetChamberLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%;")
            ctrl.AutoPostBack = True
            __BuildControl__control160(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' Starts disabled and is covered by OnPreRenderComplete, just as txtRemarksRight is.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRemarksLeft() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            txtRemarksLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtRemarksLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width:88%;")
            ctrl.Disabled = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control165() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control166() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Normal"
            item.Text = "Normal"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control167() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "NPDR"
            item.Text = "NPDR"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control168() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "PDR"
            item.Text = "PDR"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control169() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "ARMD"
            item.Text = "ARMD"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control170() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "CSR"
            item.Text = "CSR"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control171() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Early Papilledma"
            item.Text = "Early Papilledema"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control172() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Established Papilledema"
            item.Text = "Established Papilledema"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control173() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "RD"
            item.Text = "RD"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control174() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "Hypertensive Rectinopathy"
            item.Text = "Hypertensive Rectinopathy"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control164(__ctrl As ListItemCollection)
            Dim item1 As ListItem = __BuildControl__control165()
            __ctrl.Add(item1)
            Dim item2 As ListItem = __BuildControl__control166()
            __ctrl.Add(item2)
            Dim item3 As ListItem = __BuildControl__control167()
            __ctrl.Add(item3)
            Dim item4 As ListItem = __BuildControl__control168()
            __ctrl.Add(item4)
            Dim item5 As ListItem = __BuildControl__control169()
            __ctrl.Add(item5)
            Dim item6 As ListItem = __BuildControl__control170()
            __ctrl.Add(item6)
            Dim item7 As ListItem = __BuildControl__control171()
            __ctrl.Add(item7)
            Dim item8 As ListItem = __BuildControl__control172()
            __ctrl.Add(item8)
            Dim item9 As ListItem = __BuildControl__control173()
            __ctrl.Add(item9)
            Dim item10 As ListItem = __BuildControl__control174()
            __ctrl.Add(item10)
        End Sub

        ''' <summary>
        ''' ddlTypeLeft posts back on change and offers the same ten items as ddlTypeRight.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlTypeLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlTypeLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlTypeLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%;")
            ctrl.AutoPostBack = True
            __BuildControl__control164(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' Like ddlGradeRight, it is built empty and disabled.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlddlGradeLeft() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ddlGradeLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlGradeLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "dropdownh")
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 70%;")
            ctrl.Enabled = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkMaculaLeft() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            chkMaculaLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkMaculaLeft"
            Return ctrl
        End Function

        ''' <summary>
        ''' Here Disabled is set before the style, the reverse of the right side. Both end up with
        ''' the same disabled state and style.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMaculaLeft() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtMaculaLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtMaculaLeft"
            ctrl.Disabled = True
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 58%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Left haemorrhage checkbox; as with every checkbox here, an unchecked box posts nothing.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkHomorrhageLeft() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            chkHomorrhageLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkHomorrhageLeft"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkRetinalDetLeft() As HtmlInputCheckBox
            Dim ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            chkRetinalDetLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkRetinalDetLeft"
            Return ctrl
        End Function

        ''' <summary>
        ''' Left cup entry of the ratio pair, 10% wide.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtcupRatioLeft() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtcupRatioLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtcupRatioLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' The ID is txtDiscratioLeft, with a lower-case r, against txtDiscRatioRight on the right.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDiscratioLeft() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDiscratioLeft = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDiscratioLeft"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;" & vbCrLf & "                                                    margin-left: 2px;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Left diagnosis text area, the last control the template creates.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtRetinaDiagnosisLeft() As HtmlTextArea
            Dim ctrl As HtmlTextArea = New HtmlTextArea()
            txtRetinaDiagnosisLeft = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "txtRetinaDiagnosisLeft"
            Return ctrl
        End Function

        ''' <summary>
        ''' Body of updPanel1's template. It runs when the panel instantiates its content and
        ''' creates the hidden fields and every right-eye then left-eye control, interleaved with
        ''' literal markup. Controls join the container in call order, which is also the order they
        ''' render, so each literal has to stay next to the control it surrounds.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Opens the MedTable div that holds the fields. Short literals are written inline, and
            ' the longer runs come from the resource.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""MedTable"" class=""InnTable"" style=""padding: 1px;"">" & vbCrLf & "                    "))
            Dim hdnkeyvalueControl As HtmlInputHidden = __BuildControlhdnkeyvalue()
            parser.AddParsedSubObject(hdnkeyvalueControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim hdnChangedControl As HtmlInputHidden = __BuildControlhdnChanged()
            parser.AddParsedSubObject(hdnChangedControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim hidModeControl As HtmlInputHidden = __BuildControlhidMode()
            parser.AddParsedSubObject(hidModeControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim hidEyeCodeControl As HtmlInputHidden = __BuildControlhidEyeCode()
            parser.AddParsedSubObject(hidEyeCodeControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim hdnPrevEyecodeControl As HtmlInputHidden = __BuildControlhdnPrevEyecode()
            parser.AddParsedSubObject(hdnPrevEyecodeControl)
            ' The template's first resource run starts at 9183 for 1442 characters, exactly where
            ' the head's runs ended. Each later run starts where the previous one stopped, so the
            ' next begins at 9183+1442 = 10625.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9183, 1442, True))
            Dim ddlPLRightControl As DropDownList = __BuildControlddlPLRight()
            parser.AddParsedSubObject(ddlPLRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10625, 453, True))
            Dim ddlFCIMPRightControl As DropDownList = __BuildControlddlFCIMPRight()
            parser.AddParsedSubObject(ddlFCIMPRightControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim ddlFCIMPValRightControl As DropDownList = __BuildControlddlFCIMPValRight()
            parser.AddParsedSubObject(ddlFCIMPValRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11078, 452, True))
            Dim ddlHMCFRightControl As DropDownList = __BuildControlddlHMCFRight()
            parser.AddParsedSubObject(ddlHMCFRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11530, 462, True))
            Dim ddlWithglassRightControl As DropDownList = __BuildControlddlWithglassRight()
            parser.AddParsedSubObject(ddlWithglassRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11992, 461, True))
            Dim ddlWithoutGlassRightControl As DropDownList = __BuildControlddlWithoutGlassRight()
            parser.AddParsedSubObject(ddlWithoutGlassRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12453, 460, True))
            Dim ddlWithPinholeRightControl As DropDownList = __BuildControlddlWithPinholeRight()
            parser.AddParsedSubObject(ddlWithPinholeRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12913, 466, True))
            Dim ddlWithPresentGlassRightControl As DropDownList = __BuildControlddlWithPresentGlassRight()
            parser.AddParsedSubObject(ddlWithPresentGlassRightControl)
            ' A longer run of 1874 characters comes before the sphere row; 13379+1874 = 15253,
            ' where the next run begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13379, 1874, True))
            Dim ddlDistantVisionSpherRightControl As DropDownList = __BuildControlddlDistantVisionSpherRight()
            parser.AddParsedSubObject(ddlDistantVisionSpherRightControl)
            ' Short inline cell breaks separate the five distant-vision inputs: sphere sign,
            ' sphere, cylinder sign, cylinder and axis, each in its own table cell.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim txtDistantVisionSpherRightControl As HtmlInputText = __BuildControltxtDistantVisionSpherRight()
            parser.AddParsedSubObject(txtDistantVisionSpherRightControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim ddlDistantVisionCylinRightControl As DropDownList = __BuildControlddlDistantVisionCylinRight()
            parser.AddParsedSubObject(ddlDistantVisionCylinRightControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim txtDistantVisionCylinRightControl As HtmlInputText = __BuildControltxtDistantVisionCylinRight()
            parser.AddParsedSubObject(txtDistantVisionCylinRightControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim txtDistantVisionAxisRightControl As HtmlInputText = __BuildControltxtDistantVisionAxisRight()
            parser.AddParsedSubObject(txtDistantVisionAxisRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15253, 585, True))
            Dim ddlNearVisionRightControl As DropDownList = __BuildControlddlNearVisionRight()
            parser.AddParsedSubObject(ddlNearVisionRightControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim txtNearVisionRightControl As HtmlInputText = __BuildControltxtNearVisionRight()
            parser.AddParsedSubObject(txtNearVisionRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15838, 612, True))
            Dim txtIntraOccupressureRightControl As HtmlInputText = __BuildControltxtIntraOccupressureRight()
            parser.AddParsedSubObject(txtIntraOccupressureRightControl)
            ' ddlAnetChamberRight follows the run at 16450 for 683 characters. Since it posts
            ' back, the rest of the panel re-renders with it.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16450, 683, True))
            Dim ddlAnetChamberRightControl As DropDownList = __BuildControlddlAnetChamberRight()
            parser.AddParsedSubObject(ddlAnetChamberRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17133, 552, True))
            Dim txtRemarksRightControl As HtmlTextArea = __BuildControltxtRemarksRight()
            parser.AddParsedSubObject(txtRemarksRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17685, 1104, True))
            Dim ddlTypeRightControl As DropDownList = __BuildControlddlTypeRight()
            parser.AddParsedSubObject(ddlTypeRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18789, 433, True))
            Dim ddlGradeRightControl As DropDownList = __BuildControlddlGradeRight()
            parser.AddParsedSubObject(ddlGradeRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19222, 369, True))
            Dim chkMaculaRightControl As HtmlInputCheckBox = __BuildControlchkMaculaRight()
            parser.AddParsedSubObject(chkMaculaRightControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim txtMaculaRightControl As HtmlInputText = __BuildControltxtMaculaRight()
            parser.AddParsedSubObject(txtMaculaRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19591, 447, True))
            Dim chkHomorrhageRightControl As HtmlInputCheckBox = __BuildControlchkHomorrhageRight()
            parser.AddParsedSubObject(chkHomorrhageRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20038, 475, True))
            Dim chkRetinalDetRightControl As HtmlInputCheckBox = __BuildControlchkRetinalDetRight()
            parser.AddParsedSubObject(chkRetinalDetRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20513, 377, True))
            Dim txtcupRatioRightControl As HtmlInputText = __BuildControltxtcupRatioRight()
            parser.AddParsedSubObject(txtcupRatioRightControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <label>" & vbCrLf & "                                                :</label>"))
            Dim txtDiscRatioRightControl As HtmlInputText = __BuildControltxtDiscRatioRight()
            parser.AddParsedSubObject(txtDiscRatioRightControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20890, 444, True))
            Dim txtRetinaDiagnosisRightControl As HtmlTextArea = __BuildControltxtRetinaDiagnosisRight()
            parser.AddParsedSubObject(txtRetinaDiagnosisRightControl)
            ' A run of 1218 characters sits between the right eye's diagnosis box and the left
            ' eye's first list; 21334+1218 = 22552.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21334, 1218, True))
            Dim ddlPLLeftControl As DropDownList = __BuildControlddlPLLeft()
            parser.AddParsedSubObject(ddlPLLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22552, 453, True))
            Dim ddlFCIMPLeftControl As DropDownList = __BuildControlddlFCIMPLeft()
            parser.AddParsedSubObject(ddlFCIMPLeftControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim ddlFCIMPValLeftControl As DropDownList = __BuildControlddlFCIMPValLeft()
            parser.AddParsedSubObject(ddlFCIMPValLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23005, 452, True))
            Dim ddlHMCFLeftControl As DropDownList = __BuildControlddlHMCFLeft()
            parser.AddParsedSubObject(ddlHMCFLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23457, 462, True))
            Dim ddlWithNewGlassLeftControl As DropDownList = __BuildControlddlWithNewGlassLeft()
            parser.AddParsedSubObject(ddlWithNewGlassLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23919, 461, True))
            Dim ddlWithOutGlassLeftControl As DropDownList = __BuildControlddlWithOutGlassLeft()
            parser.AddParsedSubObject(ddlWithOutGlassLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24380, 460, True))
            Dim ddlWithPinholeLeftControl As DropDownList = __BuildControlddlWithPinholeLeft()
            parser.AddParsedSubObject(ddlWithPinholeLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24840, 466, True))
            Dim ddlWithPresentGlassLeftControl As DropDownList = __BuildControlddlWithPresentGlassLeft()
            parser.AddParsedSubObject(ddlWithPresentGlassLeftControl)
            ' This run is 1544 characters, against 1874 at the same place on the right side, so
            ' the markup around the left half is not a byte-for-byte copy of the right half.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25306, 1544, True))
            Dim ddlDistantVisionSpherLeftControl As DropDownList = __BuildControlddlDistantVisionSpherLeft()
            parser.AddParsedSubObject(ddlDistantVisionSpherLeftControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim txtDistantVisionSpherLeftControl As HtmlInputText = __BuildControltxtDistantVisionSpherLeft()
            parser.AddParsedSubObject(txtDistantVisionSpherLeftControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim ddlDistantVisionCylinLeftControl As DropDownList = __BuildControlddlDistantVisionCylinLeft()
            parser.AddParsedSubObject(ddlDistantVisionCylinLeftControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim txtDistantVisionCylinLeftControl As HtmlInputText = __BuildControltxtDistantVisionCylinLeft()
            parser.AddParsedSubObject(txtDistantVisionCylinLeftControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim txtDistantVisionAxisLeftControl As HtmlInputText = __BuildControltxtDistantVisionAxisLeft()
            parser.AddParsedSubObject(txtDistantVisionAxisLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26850, 585, True))
            Dim ddlNearVisionLeftControl As DropDownList = __BuildControlddlNearVisionLeft()
            parser.AddParsedSubObject(ddlNearVisionLeftControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim txtNearVisionLeftControl As HtmlInputText = __BuildControltxtNearVisionLeft()
            parser.AddParsedSubObject(txtNearVisionLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27435, 567, True))
            Dim txtIntraOccupressureLeftControl As HtmlInputText = __BuildControltxtIntraOccupressureLeft()
            parser.AddParsedSubObject(txtIntraOccupressureLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28002, 683, True))
            Dim ddlAnetChamberLeftControl As DropDownList = __BuildControlddlAnetChamberLeft()
            parser.AddParsedSubObject(ddlAnetChamberLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28685, 552, True))
            Dim txtRemarksLeftControl As HtmlTextArea = __BuildControltxtRemarksLeft()
            parser.AddParsedSubObject(txtRemarksLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29237, 785, True))
            Dim ddlTypeLeftControl As DropDownList = __BuildControlddlTypeLeft()
            parser.AddParsedSubObject(ddlTypeLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30022, 433, True))
            Dim ddlGradeLeftControl As DropDownList = __BuildControlddlGradeLeft()
            parser.AddParsedSubObject(ddlGradeLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30455, 369, True))
            Dim chkMaculaLeftControl As HtmlInputCheckBox = __BuildControlchkMaculaLeft()
            parser.AddParsedSubObject(chkMaculaLeftControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim txtMaculaLeftControl As HtmlInputText = __BuildControltxtMaculaLeft()
            parser.AddParsedSubObject(txtMaculaLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30824, 447, True))
            Dim chkHomorrhageLeftControl As HtmlInputCheckBox = __BuildControlchkHomorrhageLeft()
            parser.AddParsedSubObject(chkHomorrhageLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31271, 475, True))
            Dim chkRetinalDetLeftControl As HtmlInputCheckBox = __BuildControlchkRetinalDetLeft()
            parser.AddParsedSubObject(chkRetinalDetLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31746, 377, True))
            Dim txtcupRatioLeftControl As HtmlInputText = __BuildControltxtcupRatioLeft()
            parser.AddParsedSubObject(txtcupRatioLeftControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            <label>" & vbCrLf & "                                                :</label>"))
            Dim txtDiscratioLeftControl As HtmlInputText = __BuildControltxtDiscratioLeft()
            parser.AddParsedSubObject(txtDiscratioLeftControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32123, 444, True))
            Dim txtRetinaDiagnosisLeftControl As HtmlTextArea = __BuildControltxtRetinaDiagnosisLeft()
            parser.AddParsedSubObject(txtRetinaDiagnosisLeftControl)
            ' Last template run: 32567+266 = 32833, where the form's own stored run continues.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32567, 266, True))
        End Sub

        ''' <summary>
        ''' Builds updPanel1. The fields for the controls inside it are set only when the panel
        ''' instantiates its template, so base-class code that touches them must run after that
        ''' happens.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlupdPanel1() As UpdatePanel
            Dim panel As UpdatePanel = New UpdatePanel()
            updPanel1 = panel
            ' CompiledTemplateBuilder wraps __BuildControl__control8 as an ITemplate, and the
            ' panel calls it with its own content container as the argument.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control8))
            panel.ID = "updPanel1"
            ' In conditional mode the panel refreshes on an asynchronous postback only when the
            ' postback comes from its own controls or a trigger, or when Update is called. The
            ' auto-postback lists inside it count as its own controls.
            panel.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return panel
        End Function

        ''' <summary>
        ''' divPrevData starts hidden and holds only whitespace. As a server control, anything added
        ''' to it renders inside this div.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivPrevData() As HtmlGenericControl
            Dim div As HtmlGenericControl = New HtmlGenericControl("div")
            divPrevData = div
            div.ID = "divPrevData"
            CType(div, IAttributeAccessor).SetAttribute("style", "display:none;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    " & vbCrLf & "    "))
            Return div
        End Function

        ''' <summary>
        ''' btnLoad is hidden by its inline style and reads View Previous. With type button, the
        ''' browser does not submit the form on its own, so any postback from it needs script.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnLoad() As HtmlInputButton
            Dim button As HtmlInputButton = New HtmlInputButton()
            btnLoad = button
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnLoad"
            button.Value = "View Previous"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("style", "width:100px; height:30px;display:none;")
            Return button
        End Function

        ''' <summary>
        ''' btnPrint is an HtmlButton whose inner literal is its label. It is built disabled and is
        ''' one of the five controls handled in OnPreRenderComplete.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPrint() As HtmlButton
            Dim button As HtmlButton = New HtmlButton()
            btnPrint = button
            button.ID = "btnPrint"
            ' accesskey p backs the Alt+P shown in the label.
            CType(button, IAttributeAccessor).SetAttribute("accesskey", "p")
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("style", "font-weight:bold;width:100px; height:30px;")
            button.Disabled = True
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            Print[Alt+P]"))
            Return button
        End Function

        ''' <summary>
        ''' btSave is a WebControl Button and, like the dropdowns, gets its skin applied before its
        ''' other properties.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim button As Button = New Button()
            btSave = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btSave"
            button.CssClass = "NewButton"
            button.Text = "Save & Continue [Alt+S]"
            CType(button, IAttributeAccessor).SetAttribute("Style", "margin-right: 40px; height: 30px;")
            ' UseSubmitBehavior False renders a button of type button whose click posts back
            ' through __doPostBack rather than a native form submit.
            button.UseSubmitBehavior = False
            Return button
        End Function

        ''' <summary>
        ''' Builds the form: the summary div, ScriptManager, title and updPanel1, then, outside the
        ''' panel, the hidden previous-data div and the button bar. A partial postback changes only
        ''' what is inside updPanel1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControleyeexamination() As HtmlForm
            Dim form As HtmlForm = New HtmlForm()
            eyeexamination = form
            form.ID = "eyeexamination"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""SummaryDiv"" style=""margin-bottom: 43px; width: 100%; box-sizing: border-box;" & vbCrLf & "        padding: 3px !important; margin-right: 0px; background-color: #F8F8F8;"">" & vbCrLf & "        "))
            ' The ScriptManager is added before updPanel1 because an UpdatePanel needs a
            ' ScriptManager that appears earlier on the page. Moving it after the panel raises an
            ' error.
            Dim scriptManagerControl As ScriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManagerControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""TitleDisplay"">" & vbCrLf & "            EYE EXAMINATION" & vbCrLf & "        </div>" & vbCrLf & "        "))
            Dim updatePanelControl As UpdatePanel = __BuildControlupdPanel1()
            parser.AddParsedSubObject(updatePanelControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Dim prevDataControl As HtmlGenericControl = __BuildControldivPrevData()
            parser.AddParsedSubObject(prevDataControl)
            ' Resource runs at 32833 for 447 and 33280 for 299 surround btnLoad; 33280+299 = 33579
            ' ends the stored text.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32833, 447, True))
            Dim loadButton As HtmlInputButton = __BuildControlbtnLoad()
            parser.AddParsedSubObject(loadButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33280, 299, True))
            Dim printButton As HtmlButton = __BuildControlbtnPrint()
            parser.AddParsedSubObject(printButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim saveButton As Button = __BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Return form
        End Function

        ''' <summary>
        ''' Builds the whole page in render order: doctype literal, Head1, body literal, the form,
        ''' then the closing literal.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As emr_eyeexaminationold_aspx)
            ' With event validation off, posted values are not checked against what was rendered,
            ' so client script can add dropdown options or change values without the postback
            ' being rejected.
            __ctrl.EnableEventValidation = False
            ' Culture is set up before any control is created, so the build sees the request's
            ' culture.
            InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE HTML>" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim headControl As HtmlHead = __BuildControlHead1()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim formControl As HtmlForm = __BuildControleyeexamination()
            parser.AddParsedSubObject(formControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Entry point for page set-up: base initialisation, then the string resource pointer, then
        ''' the tree, then the dependencies. The resource must be installed before
        ''' __BuildControlTree because the resource-based literals read from it as they are created.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Installs __stringResource starting at offset 0, so a run given as offset N reads
            ' from position N of this block.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Registers the .aspx and .aspx.vb paths, wrapped once in the constructor, as
            ' dependencies of this page.
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        ''' <summary>
        ''' These five are built disabled. Mono's HtmlControl.Disabled = False removes the attribute,
        ''' of which view state keeps no record, so the next postback built the control disabled
        ''' again; ASP.NET sets it to Nothing, which view state keeps. One that the page has enabled
        ''' gets that Nothing here.
        ''' </summary>
        Protected Overrides Sub OnPreRenderComplete(e As EventArgs)
            ' Only HtmlControls can go in this array. The five listed are exactly the ones built
            ' with Disabled = True above, while ddlGradeRight and ddlGradeLeft, disabled through
            ' WebControl.Enabled, keep their state in view state.
            For Each ctrl As HtmlControl In New HtmlControl() {txtRemarksRight, txtRemarksLeft, txtMaculaRight, txtMaculaLeft, btnPrint}
                ' Runs after postback events and PreRender and before view state is saved, so a
                ' control enabled anywhere earlier in the request has this attribute entry
                ' recorded. A control that is still disabled keeps its attribute untouched.
                If Not ctrl.Disabled Then ctrl.Attributes("disabled") = Nothing
            Next
            ' The base call comes last so that PreRenderComplete handlers see the adjusted
            ' attributes.
            MyBase.OnPreRenderComplete(e)
        End Sub

        ''' <summary>
        ''' Returns a fixed number for this page type. ASP.NET uses the type hash code when it
        ''' computes the view state MAC, so this page's view state is tied to it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -34107844
        End Function

        ''' <summary>
        ''' Hands the request straight to the base handler, which runs the page life cycle,
        ''' including FrameworkInitialize.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
