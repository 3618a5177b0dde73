Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class casualty_casettings_aspx
        Inherits Global.Casualty_CASettings

        ''' <summary>
        ''' Shared, so one flag serves every instance of this page class in the application domain.
        ''' It turns True only after __fileDependencies has been filled, and nothing here ever
        ''' resets it.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the value returned by GetWrappedFileDependencies. It is typed Object because the
        ''' page never reads it; it only hands it back to AddWrappedFileDependencies in
        ''' FrameworkInitialize on each instance.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' DebuggerNonUserCode marks this member, like every builder below that carries it, as code
        ''' the debugger steps over when only user code is shown. It has no effect on behaviour at
        ''' run time.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            ' The base constructor runs first, so the inherited page is fully set up before the
            ' virtual path and the shared dependency list are touched.
            MyBase.New()
            ' The app-relative path fixes where this page lives. It is also the folder that the
            ' "../" prefixes in the stylesheet and script URLs below climb out of when the browser
            ' resolves them.
            Me.AppRelativeVirtualPath = "~/Casualty/CASettings.aspx"
            ' The static flag means dependencies are computed once per application domain and
            ' shared by every later page instance.
            If Not __initialized Then
                ' New String(1) declares an upper bound of 1, so the array has two slots, index 0
                ' and index 1. Adding a third dependency means raising the bound to 2, or the
                ' extra assignment throws IndexOutOfRangeException.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/Casualty/CASettings.aspx"
                dependencies(1) = "~/Casualty/CASettings.aspx.vb"
                ' Lists the markup and its code file so that a change to either makes the cached
                ' page class stale.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Set only after __fileDependencies is assigned, so any instance that finds the
                ' flag True also finds the wrapped list ready for AddWrappedFileDependencies.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' False means Page_Load and similar handlers are not wired by name. Handlers in the
        ''' code-behind need explicit Handles clauses or they never run.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the title element, whose only child is the literal text. The text ends with a
        ''' space, so the DoCode suffix that the head script appends to document.title is kept apart
        ''' from the word Settings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            ' Passing a LiteralControl through IParserAccessor makes the text a child of the
            ' title, and HtmlTitle renders its children between its tags.
            parser.AddParsedSubObject(New LiteralControl("Casualty Settings "))
            Return title
        End Function

        ''' <summary>
        ''' Each stylesheet link is built by its own small method and returned unattached.
        ''' __BuildControlHead1 decides where it goes among the head's children, and that position
        ''' also fixes its rendering index.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As New HtmlLink()
            ' This URL is relative. From a page at ~/Casualty/CASettings.aspx the browser resolves
            ' "../" to the application root, so moving the page to another folder depth changes
            ' what this and the other "../" paths point at.
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            ' HtmlLink has no typed property for rel, so the attribute goes through
            ' IAttributeAccessor and is written onto the tag as given. Without rel="stylesheet"
            ' the browser would fetch nothing and apply no rules from the file.
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        ''' <summary>
        ''' This link adds type="text/css" as well, unlike the jQuery UI link. Browsers apply the
        ''' sheet either way, as long as rel is stylesheet.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            ' Loaded after the jQuery UI theme, so where rules have equal specificity this sheet
            ' overrides the theme.
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' The last of the three sheets, so its rules take precedence over both earlier sheets
        ''' wherever selectors tie.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            ' Together with EMRStyle.css this path climbs out of the Casualty folder; the two site
            ' sheets and the theme all resolve against the page URL, not against the application
            ' root symbol.
            link.Href = "../css/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Builds the head, stores it in Head1 and installs a render delegate. From then on, the
        ''' head's inner output is whatever __RenderHead1 writes, not the default rendering of its
        ''' child list.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            ' The constructor argument is the tag name the element renders with.
            Dim head As New HtmlHead("head")
            ' Assigning the field gives the code-behind a reference to the instance that actually
            ' ends up in the tree. The same holds for every Me.X = assignment in the builders
            ' below.
            Me.Head1 = head
            head.ID = "Head1"
            ' The title must be added first, because __RenderHead1 renders Controls(0) to
            ' Controls(3) by position and expects the title at index 0.
            Dim title As HtmlTitle = Me.__BuildControl__control2()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            Dim jqueryUiLink As HtmlLink = Me.__BuildControl__control3()
            ' The jQuery UI theme link lands at index 1, EMRStyle at 2 and EMRPatientRecord at 3.
            ' This is both the rendering order and the cascade order of the sheets.
            parser.AddParsedSubObject(jqueryUiLink)
            Dim styleLink As HtmlLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(styleLink)
            Dim patientRecordLink As HtmlLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(patientRecordLink)
            ' Head rendering goes through __RenderHead1. Children added above are only output
            ' because that method renders them by index.
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderHead1))
            ' The head is returned with its four children already attached. __BuildControlTree
            ' adds it to the page between the html open tag and the body literal.
            Return head
        End Function

        ''' <summary>
        ''' Replaces normal child rendering for the head, so only what is written here reaches the
        ''' page. Indices 0 to 3 are the title and the three stylesheet links, in the order
        ''' __BuildControlHead1 adds them. Inserting a child before them shifts every index, and a
        ''' fifth child is never rendered unless a line is added here.
        ''' </summary>
        Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' RenderControl writes each child's full tag with its own attributes. If fewer than
            ' four children existed, the ControlCollection indexer would throw
            ' ArgumentOutOfRangeException during rendering.
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            ' The script written here stops inside an open single-quoted JavaScript string. The
            ' two DoCode writes and the " - " separator go into that literal, and the "';" at the
            ' start of the next large write closes it.
            __w.Write(vbCrLf &
                "    <script type=""text/javascript"">" & vbCrLf &
                "        document.title = document.title + ' ")
            ' JavaScriptStringEncode escapes quotes, backslashes and line breaks, so the DoCode
            ' value cannot end the single-quoted script literal it is written into. A missing
            ' DoCode encodes as an empty string. With DoCode=A1 the browser title becomes
            ' "Casualty Settings A1 - A1". With no DoCode the title just ends in " - ".
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            ' Written as is, not encoded, because it is fixed text containing nothing that could
            ' end the string literal.
            __w.Write(" - ")
            ' The same request value is read and encoded a second time. Request's default indexer
            ' searches the query string, then posted form fields, cookies and server variables, so
            ' a DoCode in the query string wins over one posted in the form.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            ' Prototype loads before jQuery, so jQuery ends up owning $. The ready and keydown
            ' handlers below use $ as jQuery and depend on this order.
            __w.Write("';" & vbCrLf &
                "    </script>" & vbCrLf &
                "    <script type=""text/javascript"" src=""../Scripts/scriptaculous/prototype.js""></script>" & vbCrLf &
                "    <script src=""../Scripts/jquery-1.7.1.js""></script>" & vbCrLf &
                "    <script src=""../jqueryui/js/jquery-ui-1.10.0.custom.js""></script>" & vbCrLf &
                "    <script src=""../Scripts/General.js""></script>" & vbCrLf &
                "    <script src=""../js/common/common.js""></script>" & vbCrLf &
                "    <script src=""../js/common/Loadscripts.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"" src=""../Scripts/AjaxHelper.js""></script>" & vbCrLf &
                "    <script src=""../Scripts/json2.js""></script>" & vbCrLf &
                "    <script src=""../Scripts/CommonJquery.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"">" & vbCrLf &
                "        $(document).ready(function () {" & vbCrLf &
                "            loadShortCutScripts();" & vbCrLf &
                "        });" & vbCrLf &
                "    </script>" & vbCrLf &
                "    <script src=""Js/CASettings.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"">" & vbCrLf &
                "        $(document).keydown(function (e) {" & vbCrLf &
                "            if (e.altKey) {" & vbCrLf &
                "                if (e.keyCode == 83) {//S" & vbCrLf &
                vbCrLf &
                "                    if (document.getElementById('btSave').style.display != ""none"")" & vbCrLf &
                "                        SaveCASettings();" & vbCrLf &
                "                    else if (document.getElementById('btnSaveDefaultPharm').style.display != ""none"")" & vbCrLf &
                "                        EditCasualtyPharmacySettings();" & vbCrLf &
                vbCrLf &
                "                }" & vbCrLf &
                "                else if (e.keyCode == 79) {//O" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (e.keyCode == 67) {" & vbCrLf &
                "                }" & vbCrLf &
                "            }" & vbCrLf &
                "        });" & vbCrLf &
                "    </script>" & vbCrLf)
        End Sub

        ''' <summary>
        ''' Creates the page's ScriptManager. The UpdatePanels and the UpdateProgress depend on one
        ''' being on the page, and __BuildControlform1 adds it as the form's first server control,
        ''' ahead of all of them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            Me.ScriptManager1 = manager
            ' The ID is plain and sits directly under the form, so client script sees it as
            ' ScriptManager1 with no prefix from a naming container.
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        ''' <summary>
        ''' Template body for updateProgress1. It is called with the container the UpdateProgress
        ''' supplies, and adds a single literal holding the message markup.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The divLoadStatus class and the inline top offset are all the styling applied here.
            ' Showing and hiding is left to the UpdateProgress, which displays its template only
            ' while an asynchronous postback is in flight.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf &
                "                    Working...Please Wait..." & vbCrLf &
                "                </div>" & vbCrLf &
                "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            ' No AssociatedUpdatePanelID is set, so the "Working" message shows during an
            ' asynchronous postback from any panel on the page.
            Dim progress As New UpdateProgress()
            Me.updateProgress1 = progress
            ' The template is not built at this point. CompiledTemplateBuilder calls
            ' __BuildControl__control6 when the UpdateProgress instantiates its template, passing
            ' in the container to fill.
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
            progress.ID = "updateProgress1"
            Return progress
        End Function

        ''' <summary>
        ''' Builds the first of four tab headers. The li keeps a server ID so the code-behind can
        ''' reach it, while the anchor inside is plain markup with no server identity.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltabGeneral() As HtmlGenericControl
            Dim item As New HtmlGenericControl("li")
            Me.tabGeneral = item
            item.ID = "tabGeneral"
            ' Rendered hidden; the tab stays invisible unless client script changes its style. The
            ' other three tab items start the same way.
            CType(item, IAttributeAccessor).SetAttribute("style", "display: none")
            Dim parser As IParserAccessor = item
            ' The href must match the client ID of the tab1 div. Neither the page nor the form
            ' prefixes IDs here, so that client ID is the plain "tab1". Renaming either side
            ' breaks the link. The same applies to tab2, tab4 and tab5.
            parser.AddParsedSubObject(New LiteralControl("<a href='#tab1'>General</a>"))
            Return item
        End Function

        ''' <summary>
        ''' Doctor Marking header. Its anchor targets tab2, the body div built by
        ''' __BuildControltab2.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltabDocMarking() As HtmlGenericControl
            Dim item As New HtmlGenericControl("li")
            Me.tabDocMarking = item
            item.ID = "tabDocMarking"
            CType(item, IAttributeAccessor).SetAttribute("style", "display: none")
            Dim parser As IParserAccessor = item
            parser.AddParsedSubObject(New LiteralControl("<a href='#tab2'>Doctor Marking</a>"))
            Return item
        End Function

        ''' <summary>
        ''' Vitals header. Its anchor targets tab4, the div built by __BuildControltab4; no div with
        ''' the ID tab3 exists on this page, so the numbering skips from 2 to 4.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltabVitals() As HtmlGenericControl
            Dim item As New HtmlGenericControl("li")
            Me.tabVitals = item
            item.ID = "tabVitals"
            CType(item, IAttributeAccessor).SetAttribute("style", "display: none")
            Dim parser As IParserAccessor = item
            parser.AddParsedSubObject(New LiteralControl("<a href='#tab4'>Vitals</a>"))
            Return item
        End Function

        ''' <summary>
        ''' Pharmacy Marking header. Its anchor targets tab5, the div that holds the pharmacy
        ''' repeater inside UpdatePanel4.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltabDefaultPharmacy() As HtmlGenericControl
            Dim item As New HtmlGenericControl("li")
            Me.tabDefaultPharmacy = item
            item.ID = "tabDefaultPharmacy"
            CType(item, IAttributeAccessor).SetAttribute("style", "display: none")
            Dim parser As IParserAccessor = item
            parser.AddParsedSubObject(New LiteralControl("<a href='#tab5'>Pharmacy Marking</a>"))
            Return item
        End Function

        ''' <summary>
        ''' The checkbox builders here set no Checked value, so each box renders unchecked on a
        ''' first request. On a postback its state comes from the posted form: a box that is not
        ''' posted counts as unchecked.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkAutoVerification() As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            Me.chkAutoVerification = checkBox
            ' HtmlInputCheckBox is created with type "checkbox" already in its attributes, so this
            ' call writes the same value again and changes nothing in the output.
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "chkAutoVerification"
            Return checkBox
        End Function

        ''' <summary>
        ''' Same shape as chkAutoVerification. Its caption is the long prorate text that follows it
        ''' as a literal in tab11, not a label element.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkSowProRate() As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            Me.chkSowProRate = checkBox
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "chkSowProRate"
            Return checkBox
        End Function

        ''' <summary>
        ''' This box is the only one whose caption is a real label element. The label is plain
        ''' markup in tab11 and links to it through for="chkmultiplepharm".
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlchkmultiplepharm() As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            Me.chkmultiplepharm = checkBox
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "chkmultiplepharm"
            Return checkBox
        End Function

        ''' <summary>
        ''' Hidden inputs like this one render with an empty value on first load. On postback,
        ''' HtmlInputHidden loads the posted value, so whatever the client writes into the field
        ''' reaches the server.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnEnableMedReqtoPharm() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnEnableMedReqtoPharm = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnEnableMedReqtoPharm"
            Return hidden
        End Function

        ''' <summary>
        ''' Built like the other hidden fields. Nothing in the page class gives it a value, so it
        ''' renders and posts back an empty string unless the client fills it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDummy() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnDummy = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnDummy"
            Return hidden
        End Function

        ''' <summary>
        ''' ChkhideColumn is the only checkbox whose caption follows as &amp;nbsp;-prefixed text on
        ''' the same line, rather than after a line break or inside a label.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlChkhideColumn() As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            Me.ChkhideColumn = checkBox
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "ChkhideColumn"
            Return checkBox
        End Function

        ''' <summary>
        ''' The label builders here output a label element with a bold inline style and a fixed
        ''' caption. None sets a for attribute, so clicking the caption does not move focus to its
        ''' field.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblNS() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lblNS = label
            label.ID = "lblNS"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold")
            Dim parser As IParserAccessor = label
            ' The caption begins with a line break and indentation from the literal. HTML
            ' collapses that whitespace to a single space before the text.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Nursing Station"))
            Return label
        End Function

        ''' <summary>
        ''' Nursing station text box. MaxLength becomes the maxlength attribute, so the browser
        ''' stops typing at 100 characters; a value posted by other means is not cut to that length
        ''' by this control.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtNS() As HtmlInputText
            Dim textBox As New HtmlInputText()
            Me.txtNS = textBox
            CType(textBox, IAttributeAccessor).SetAttribute("type", "text")
            textBox.ID = "txtNS"
            textBox.MaxLength = 100
            CType(textBox, IAttributeAccessor).SetAttribute("style", "width: 90%")
            CType(textBox, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
            Return textBox
        End Function

        ''' <summary>
        ''' hdnNscode sits in the same cell right after txtNS. The cell therefore holds a visible
        ''' text value plus a separate hidden value, and both post back with the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnNscode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnNscode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnNscode"
            Return hidden
        End Function

        ''' <summary>
        ''' Caption cell for the admission outlet row. It follows the same bold label pattern as
        ''' lblNS.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllbladmissionoutlet() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lbladmissionoutlet = label
            label.ID = "lbladmissionoutlet"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Admission Outlet"))
            Return label
        End Function

        ''' <summary>
        ''' Configured exactly like txtNS: 100-character limit, 90% width and the same three class
        ''' names.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtAO() As HtmlInputText
            Dim textBox As New HtmlInputText()
            Me.txtAO = textBox
            CType(textBox, IAttributeAccessor).SetAttribute("type", "text")
            textBox.ID = "txtAO"
            textBox.MaxLength = 100
            CType(textBox, IAttributeAccessor).SetAttribute("style", "width: 90%")
            CType(textBox, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
            Return textBox
        End Function

        ''' <summary>
        ''' Paired with txtAO in the same cell, just as hdnNscode is paired with txtNS.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnAoucode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnAoucode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnAoucode"
            Return hidden
        End Function

        ''' <summary>
        ''' The style string here ends in a semicolon, unlike the other labels. The browser renders
        ''' both forms the same way.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblpgm() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lblpgm = label
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            label.ID = "lblpgm"
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                Pending Procedure Grace Minutes"))
            Return label
        End Function

        ''' <summary>
        ''' Grace-minutes box. Unlike the other text boxes it lacks the Mandatory and
        ''' jumpFocusToNext classes, and it adds a keypress filter.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtpgm() As HtmlInputText
            Dim textBox As New HtmlInputText()
            Me.txtpgm = textBox
            textBox.ID = "txtpgm"
            CType(textBox, IAttributeAccessor).SetAttribute("type", "text")
            CType(textBox, IAttributeAccessor).SetAttribute("class", "clsDictList")
            ' Three characters allow grace minutes up to 999 when only digits are entered.
            textBox.MaxLength = 3
            ' The handler returns the result of numericOnly, and a false return cancels the
            ' keypress, so only characters that function allows are typed in. Pasting does not
            ' raise keypress, so a pasted value is not filtered by this attribute.
            CType(textBox, IAttributeAccessor).SetAttribute("onkeypress", "return numericOnly(event);")
            CType(textBox, IAttributeAccessor).SetAttribute("style", "width: 90%")
            Return textBox
        End Function

        ''' <summary>
        ''' Caption for the billing pharmacy. Its literal carries four more spaces of indentation
        ''' than the earlier labels, which makes no visible difference once collapsed.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblPharm() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lblPharm = label
            label.ID = "lblPharm"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    Billing Pharmacy"))
            Return label
        End Function

        ''' <summary>
        ''' Billing pharmacy text box. MaxLength is 50, half of the 100 used by the other lookup
        ''' boxes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPharm() As HtmlInputText
            Dim textBox As New HtmlInputText()
            Me.txtPharm = textBox
            CType(textBox, IAttributeAccessor).SetAttribute("type", "text")
            textBox.ID = "txtPharm"
            CType(textBox, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
            ' The browser enforces the 50-character limit while typing. For example, a
            ' 60-character name pasted in is cut to its first 50 characters.
            textBox.MaxLength = 50
            CType(textBox, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            Return textBox
        End Function

        ''' <summary>
        ''' The first of two hidden fields that follow txtPharm in the same cell. The ID hdnphcode
        ''' is reused for the per-row hidden field in the pharmacy repeater.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnphcode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnphcode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnphcode"
            Return hidden
        End Function

        ''' <summary>
        ''' The second hidden field in the billing pharmacy cell. It posts back alongside hdnphcode.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnphoucode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnphoucode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnphoucode"
            Return hidden
        End Function

        ''' <summary>
        ''' Caption for the billing pharmacy counter.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblPhCn() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lblPhCn = label
            label.ID = "lblPhCn"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    Billing Pharmacy Counter"))
            Return label
        End Function

        ''' <summary>
        ''' Counter text box. It sets no MaxLength, so no maxlength attribute is rendered and the
        ''' browser accepts input of any length.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPhCn() As HtmlInputText
            Dim textBox As New HtmlInputText()
            Me.txtPhCn = textBox
            CType(textBox, IAttributeAccessor).SetAttribute("type", "text")
            textBox.ID = "txtPhCn"
            CType(textBox, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
            CType(textBox, IAttributeAccessor).SetAttribute("style", "width: 90%;")
            Return textBox
        End Function

        ''' <summary>
        ''' Hidden field paired with txtPhCn in the same cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnPhcncode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnPhcncode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnPhcncode"
            Return hidden
        End Function

        ''' <summary>
        ''' Caption for the outlet that medicine requests come from.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblOutlet() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lblOutlet = label
            label.ID = "lblOutlet"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    Medicine Request from Outlet"))
            Return label
        End Function

        ''' <summary>
        ''' Outlet text box. It uses the same 100-character limit and classes as txtNS.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtOU() As HtmlInputText
            Dim textBox As New HtmlInputText()
            Me.txtOU = textBox
            CType(textBox, IAttributeAccessor).SetAttribute("type", "text")
            textBox.ID = "txtOU"
            textBox.MaxLength = 100
            CType(textBox, IAttributeAccessor).SetAttribute("style", "width: 90%")
            CType(textBox, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
            Return textBox
        End Function

        ''' <summary>
        ''' Hidden field paired with txtOU.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnOuCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnOuCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnOuCode"
            Return hidden
        End Function

        ''' <summary>
        ''' The only caption here with a generic ID. Its text names the medicine-request-to-pharmacy
        ''' field that follows.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.Label1 = label
            label.ID = "Label1"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    Medicine Request to Pharmacy"))
            Return label
        End Function

        ''' <summary>
        ''' Text box for the medicine request target pharmacy. It is followed in its cell by two
        ''' hidden fields, the same layout as the billing pharmacy.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMedicineRqstoPharmacy() As HtmlInputText
            Dim textBox As New HtmlInputText()
            Me.txtMedicineRqstoPharmacy = textBox
            CType(textBox, IAttributeAccessor).SetAttribute("type", "text")
            textBox.ID = "txtMedicineRqstoPharmacy"
            textBox.MaxLength = 100
            CType(textBox, IAttributeAccessor).SetAttribute("style", "width: 90%")
            CType(textBox, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
            Return textBox
        End Function

        ''' <summary>
        ''' The first of the two hidden fields beside txtMedicineRqstoPharmacy.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMedReqToPhCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnMedReqToPhCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnMedReqToPhCode"
            Return hidden
        End Function

        ''' <summary>
        ''' The second hidden field beside txtMedicineRqstoPharmacy.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMedReqToOuCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnMedReqToOuCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnMedReqToOuCode"
            Return hidden
        End Function

        ''' <summary>
        ''' Caption for the bill outlet.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblBilloutlet() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lblBilloutlet = label
            label.ID = "lblBilloutlet"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    Bill Outlet"))
            Return label
        End Function

        ''' <summary>
        ''' Bill outlet text box. It uses the same limit and classes as the other outlet boxes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtBO() As HtmlInputText
            Dim textBox As New HtmlInputText()
            Me.txtBO = textBox
            CType(textBox, IAttributeAccessor).SetAttribute("type", "text")
            textBox.ID = "txtBO"
            textBox.MaxLength = 100
            CType(textBox, IAttributeAccessor).SetAttribute("style", "width: 90%")
            CType(textBox, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
            Return textBox
        End Function

        ''' <summary>
        ''' Hidden field paired with txtBO.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnBOCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnBOCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnBOCode"
            Return hidden
        End Function

        ''' <summary>
        ''' Caption for the bill counter, the last setting in the General table.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllblBillCounter() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lblBillCounter = label
            label.ID = "lblBillCounter"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    Bill Counter"))
            Return label
        End Function

        ''' <summary>
        ''' Bill counter text box. It differs from txtPhCn in having a 100-character limit.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtBC() As HtmlInputText
            Dim textBox As New HtmlInputText()
            Me.txtBC = textBox
            CType(textBox, IAttributeAccessor).SetAttribute("type", "text")
            textBox.ID = "txtBC"
            textBox.MaxLength = 100
            CType(textBox, IAttributeAccessor).SetAttribute("style", "width: 90%")
            CType(textBox, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
            Return textBox
        End Function

        ''' <summary>
        ''' Hidden field paired with txtBC. It is the last server control inside tab11.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnBCCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnBCCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnBCCode"
            Return hidden
        End Function

        ''' <summary>
        ''' Builds the General settings body: one table whose cells interleave literal markup with
        ''' the controls built above. Each control is added in exactly the position it takes in the
        ''' HTML.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltab11() As HtmlGenericControl
            ' Each control is added between literal fragments that open and close its table cells.
            ' Moving a control means moving the markup strings around it as well, or the table
            ' structure shifts.
            Dim container As New HtmlGenericControl("div")
            Me.tab11 = container
            ' tab11 is created inside UpdatePanel1's content template, so TemplateControl is set
            ' explicitly to this page instead of being left to the template's container.
            container.TemplateControl = Me
            container.ID = "tab11"
            ' display: block here, while the enclosing tab1 div starts with display: none. This
            ' content therefore stays hidden until tab1 itself is shown.
            CType(container, IAttributeAccessor).SetAttribute("style", "width: 94%; display: block;")
            Dim parser As IParserAccessor = container
            ' The table's cellspacing is given as "10px". The literal ends with an open cell, so
            ' the next control added renders inside it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                <table cellspacing=""10px"">" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                        <td class=""tblTdfirst"">" & vbCrLf &
                "                                            "))
            Dim autoVerificationBox As HtmlInputCheckBox = Me.__BuildControlchkAutoVerification()
            parser.AddParsedSubObject(autoVerificationBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            Auto Verification" & vbCrLf &
                "                                        </td>" & vbCrLf &
                vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim proRateBox As HtmlInputCheckBox = Me.__BuildControlchkSowProRate()
            parser.AddParsedSubObject(proRateBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            Prorate Consumables,Suppliers,Dressing and Sundries Price in Casualty Billing" & vbCrLf &
                "                                        </td>" & vbCrLf &
                vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim multiplePharmacyBox As HtmlInputCheckBox = Me.__BuildControlchkmultiplepharm()
            parser.AddParsedSubObject(multiplePharmacyBox)
            ' The for attribute names chkmultiplepharm literally. It links to the checkbox only
            ' while that box's client ID is exactly this string, so renaming the checkbox means
            ' changing this text too.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            <label for=""chkmultiplepharm"" class=""ChkBoxLabel"">Required Multiple pharmacy in Medicine Request</label>" & vbCrLf &
                "                                            "))
            ' Both hidden fields share the cell with the multiple-pharmacy checkbox and add
            ' nothing visible to it.
            Dim enableMedReqHidden As HtmlInputHidden = Me.__BuildControlhdnEnableMedReqtoPharm()
            parser.AddParsedSubObject(enableMedReqHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim dummyHidden As HtmlInputHidden = Me.__BuildControlhdnDummy()
            parser.AddParsedSubObject(dummyHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                        <td style=""width: 43%;"">" & vbCrLf &
                "                                            "))
            Dim hideColumnBox As HtmlInputCheckBox = Me.__BuildControlChkhideColumn()
            parser.AddParsedSubObject(hideColumnBox)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;Hide Column for NA in Physical Assessment Note" & vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                        <td class=""tblTdfirst"">" & vbCrLf &
                "                                            "))
            ' From here on, each setting takes a caption cell followed by an input cell. The input
            ' cell holds the text box and its hidden field or fields.
            Dim nursingStationLabel As HtmlGenericControl = Me.__BuildControllblNS()
            parser.AddParsedSubObject(nursingStationLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim nursingStationText As HtmlInputText = Me.__BuildControltxtNS()
            parser.AddParsedSubObject(nursingStationText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim nursingStationHidden As HtmlInputHidden = Me.__BuildControlhdnNscode()
            parser.AddParsedSubObject(nursingStationHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                        <td class=""tblTdfirst"">" & vbCrLf &
                "                                            "))
            Dim admissionOutletLabel As HtmlGenericControl = Me.__BuildControllbladmissionoutlet()
            parser.AddParsedSubObject(admissionOutletLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim admissionOutletText As HtmlInputText = Me.__BuildControltxtAO()
            parser.AddParsedSubObject(admissionOutletText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim admissionOutletHidden As HtmlInputHidden = Me.__BuildControlhdnAoucode()
            parser.AddParsedSubObject(admissionOutletHidden)
            ' This literal opens the last new row. From grace minutes on, no further tr is opened,
            ' so grace minutes and the six pharmacy, outlet and bill pairs after it share this one
            ' row, fourteen cells wide.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                        <td class=""tblTdfirst"">" & vbCrLf &
                "                                            "))
            Dim graceMinutesLabel As HtmlGenericControl = Me.__BuildControllblpgm()
            parser.AddParsedSubObject(graceMinutesLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim graceMinutesText As HtmlInputText = Me.__BuildControltxtpgm()
            parser.AddParsedSubObject(graceMinutesText)
            ' Closes the grace-minutes input cell and opens the next cell in the same row, rather
            ' than starting a new row.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim pharmacyLabel As HtmlGenericControl = Me.__BuildControllblPharm()
            parser.AddParsedSubObject(pharmacyLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            </td>" & vbCrLf &
                "                                            <td>" & vbCrLf &
                "                                                "))
            Dim pharmacyText As HtmlInputText = Me.__BuildControltxtPharm()
            parser.AddParsedSubObject(pharmacyText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim pharmacyHidden As HtmlInputHidden = Me.__BuildControlhdnphcode()
            parser.AddParsedSubObject(pharmacyHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim pharmacyOutletHidden As HtmlInputHidden = Me.__BuildControlhdnphoucode()
            parser.AddParsedSubObject(pharmacyOutletHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim pharmacyCounterLabel As HtmlGenericControl = Me.__BuildControllblPhCn()
            parser.AddParsedSubObject(pharmacyCounterLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            </td>" & vbCrLf &
                "                                            <td>" & vbCrLf &
                "                                                "))
            Dim pharmacyCounterText As HtmlInputText = Me.__BuildControltxtPhCn()
            parser.AddParsedSubObject(pharmacyCounterText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim pharmacyCounterHidden As HtmlInputHidden = Me.__BuildControlhdnPhcncode()
            parser.AddParsedSubObject(pharmacyCounterHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim outletLabel As HtmlGenericControl = Me.__BuildControllblOutlet()
            parser.AddParsedSubObject(outletLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            </td>" & vbCrLf &
                "                                            <td>" & vbCrLf &
                "                                                "))
            Dim outletText As HtmlInputText = Me.__BuildControltxtOU()
            parser.AddParsedSubObject(outletText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim outletHidden As HtmlInputHidden = Me.__BuildControlhdnOuCode()
            parser.AddParsedSubObject(outletHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim medicineRequestLabel As HtmlGenericControl = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(medicineRequestLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            </td>" & vbCrLf &
                "                                            <td>" & vbCrLf &
                "                                                "))
            Dim medicineRequestText As HtmlInputText = Me.__BuildControltxtMedicineRqstoPharmacy()
            parser.AddParsedSubObject(medicineRequestText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim medicineRequestPharmacyHidden As HtmlInputHidden = Me.__BuildControlhdnMedReqToPhCode()
            parser.AddParsedSubObject(medicineRequestPharmacyHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim medicineRequestOutletHidden As HtmlInputHidden = Me.__BuildControlhdnMedReqToOuCode()
            parser.AddParsedSubObject(medicineRequestOutletHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim billOutletLabel As HtmlGenericControl = Me.__BuildControllblBilloutlet()
            parser.AddParsedSubObject(billOutletLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            </td>" & vbCrLf &
                "                                            <td>" & vbCrLf &
                "                                                "))
            Dim billOutletText As HtmlInputText = Me.__BuildControltxtBO()
            parser.AddParsedSubObject(billOutletText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim billOutletHidden As HtmlInputHidden = Me.__BuildControlhdnBOCode()
            parser.AddParsedSubObject(billOutletHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td>" & vbCrLf &
                "                                            "))
            Dim billCounterLabel As HtmlGenericControl = Me.__BuildControllblBillCounter()
            parser.AddParsedSubObject(billCounterLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            </td>" & vbCrLf &
                "                                            <td>" & vbCrLf &
                "                                                "))
            Dim billCounterText As HtmlInputText = Me.__BuildControltxtBC()
            parser.AddParsedSubObject(billCounterText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim billCounterHidden As HtmlInputHidden = Me.__BuildControlhdnBCCode()
            parser.AddParsedSubObject(billCounterHidden)
            ' Closes the bill counter cell, the shared row and the table. Whitespace is left so
            ' that the div's closing tag lines up in the output.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                            </td>" & vbCrLf &
                "                                        </tr>" & vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                </table>" & vbCrLf &
                "                            "))
            Return container
        End Function

        ''' <summary>
        ''' Content template of UpdatePanel1. It wraps tab11 in the TabContent and divContent divs;
        ''' those divs are plain markup, so only tab11 and its descendants are server controls here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""TabContent"">" & vbCrLf &
                "                        <div id=""divContent"" style=""min-height: 350px; margin-left: 0%; float: left; margin-top: 10px; margin-bottom: 2px; width: 100%"">" & vbCrLf &
                "                            "))
            ' tab11 is built each time this template runs, which re-creates the whole General
            ' table inside the panel.
            Dim generalContent As HtmlGenericControl = Me.__BuildControltab11()
            parser.AddParsedSubObject(generalContent)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                        </div>" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            ' btSave sits in the fixed footer outside this panel, so this trigger is what lets its
            ' click refresh the General tab asynchronously instead of posting back the whole page.
            trigger.ControlID = "btSave"
            ' The trigger refers to btSave by its ID string. Renaming the button therefore
            ' requires changing this string and the matching one in __BuildControl__control21.
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As UpdatePanelTriggerCollection)
            ' This is the only trigger on UpdatePanel1. btnSaveDefaultPharm does not refresh the
            ' General tab.
            Dim saveTrigger As AsyncPostBackTrigger = Me.__BuildControl__control9()
            __ctrl.Add(saveTrigger)
        End Sub

        ''' <summary>
        ''' Builds UpdatePanel1, which holds the General tab body. Its content comes from the
        ''' template on demand, and the btSave trigger is attached after the ID is set.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            Me.UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control7))
            panel.ID = "UpdatePanel1"
            ' TryCast yields Nothing if the panel does not implement IAttributeAccessor, and the
            ' ?. operator then skips the call. In that case the style is dropped instead of an
            ' exception being thrown.
            TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "width: 100%; background-color: ''")
            Me.__BuildControl__control8(panel.Triggers)
            Return panel
        End Function

        ''' <summary>
        ''' Builds the General tab body div, the target of the tabGeneral anchor. It holds a heading
        ''' followed by UpdatePanel1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltab1() As HtmlGenericControl
            Dim tab As New HtmlGenericControl("div")
            Me.tab1 = tab
            tab.ID = "tab1"
            ' display: none keeps the tab body hidden on first render, matching the hidden tab
            ' header. It appears only when its inline display is changed.
            CType(tab, IAttributeAccessor).SetAttribute("style", "min-height: 380px; width: 98%; display: none; margin-top: 44px; margin-left: 18px; margin-bottom: 0px;")
            Dim parser As IParserAccessor = tab
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "            <h3 class=""TabStyle"" style=""margin-top: -31px; margin-bottom: 0px"">General Settings</h3>" & vbCrLf &
                "            "))
            Dim panel As UpdatePanel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return tab
        End Function

        ''' <summary>
        ''' Content template of UpdatePanel2: a scrollable div holding the doctor-marking table.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' No server control is placed inside tblDocx, so on the server this template always
            ' renders the same empty tbody, with no rows.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""TabContent"">" & vbCrLf &
                "                        <div id=""divDocMarking"" style=""max-height: 400px; width:99%; overflow: auto"">" & vbCrLf &
                "                            <table id=""tblDocx"" class=""TblRepeater"">" & vbCrLf &
                "                                <tbody>" & vbCrLf &
                "                                </tbody>" & vbCrLf &
                "                            </table>" & vbCrLf &
                "                        </div>" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                "))
        End Sub

        ''' <summary>
        ''' Builds UpdatePanel2 around the doctor-marking template. Only a width style is applied,
        ''' unlike UpdatePanel1 and UpdatePanel4, which also set a background colour.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim panel As New UpdatePanel()
            Me.UpdatePanel2 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            panel.ID = "UpdatePanel2"
            TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "width: 100%;")
            ' No triggers and the default UpdateMode of Always, so this panel is re-rendered on
            ' every asynchronous postback from the page.
            Return panel
        End Function

        ''' <summary>
        ''' Doctor-marking tab body. Unlike tab1 and tab5 it has no heading and no margins, only a
        ''' minimum height.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltab2() As HtmlGenericControl
            Dim tab As New HtmlGenericControl("div")
            Me.tab2 = tab
            tab.ID = "tab2"
            CType(tab, IAttributeAccessor).SetAttribute("style", "min-height: 380px; width: 100%; display: none;")
            Dim parser As IParserAccessor = tab
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim panel As UpdatePanel = Me.__BuildControlUpdatePanel2()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return tab
        End Function

        ''' <summary>
        ''' Content template of UpdatePanel3. It renders an empty vitals div with scrollbars and no
        ''' server controls inside.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""TabContent"">" & vbCrLf &
                "                        <div id=""divVitalsMarking"" style=""min-height: 380px; width: 100%; margin-top: 0%; overflow: scroll; text-align: left;"">" & vbCrLf &
                "                        </div>" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                "))
        End Sub

        ''' <summary>
        ''' Builds UpdatePanel3 around the vitals template. The height is set to 100%, which the
        ''' other panels do not set.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel3() As UpdatePanel
            Dim panel As New UpdatePanel()
            Me.UpdatePanel3 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            panel.ID = "UpdatePanel3"
            TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "width: 100%; height: 100%")
            ' Like UpdatePanel2, it has no triggers and refreshes on every asynchronous postback.
            Return panel
        End Function

        ''' <summary>
        ''' Vitals tab body, the target of the tabVitals anchor. Its ID is tab4.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltab4() As HtmlGenericControl
            Dim tab As New HtmlGenericControl("div")
            Me.tab4 = tab
            tab.ID = "tab4"
            CType(tab, IAttributeAccessor).SetAttribute("style", "min-height: 380px; height: 100%; width: 100%; display: none;")
            Dim parser As IParserAccessor = tab
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim panel As UpdatePanel = Me.__BuildControlUpdatePanel3()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return tab
        End Function

        ''' <summary>
        ''' Header template of rptPharmacy. It writes only whitespace, so the first item's tr
        ''' follows directly after the markup that precedes the repeater.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                    " & vbCrLf &
                "                                "))
        End Sub

        ''' <summary>
        ''' Builds the literal that opens each pharmacy row and shows its row number in the first
        ''' cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            ' Two static strings and one bound string render as static 0, bound 0, static 1. The
            ' row number therefore sits inside the first cell, before the pharmacy label.
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' The row id CallDetails is literal text, not a server ID. The naming container does
            ' not prefix it, so every row carries the same id.
            literal.SetStaticString(0, vbCrLf &
                "                                    <tr id=""CallDetails"">" & vbCrLf &
                "                                        <td style=""padding-left:15px"">" & vbCrLf &
                "                                            ")
            literal.SetStaticString(1, vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td style=""padding-left:15px"">" & vbCrLf &
                "                                            ")
            ' DataBinding fires for each row's copy of the literal when the repeater binds, so the
            ' number is set once per row.
            AddHandler literal.DataBinding, AddressOf Me.__DataBind__control15
            Return literal
        End Function

        ''' <summary>
        ''' Runs once for each repeater row during DataBind. If the repeater is never data-bound, no
        ''' rows are created and this handler does not run at all.
        ''' </summary>
        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As EventArgs)
            ' sender is the literal whose DataBinding event fired, that is, the copy belonging to
            ' the row being bound.
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' BindingContainer must be a RepeaterItem. This handler only works for the literal
            ' inside rptPharmacy's item template, and any other container throws
            ' InvalidCastException.
            Dim container As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            ' ItemIndex is zero-based, so the first row shows 1 and the row at index 2 shows 3.
            literal.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the per-row pharmacy name label. ApplyStyleSheetSkin runs first, so the CssClass
        ''' set after it replaces any CssClass a theme skin may supply.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As Label
            Dim pharmacyLabel As New Label()
            pharmacyLabel.TemplateControl = Me
            pharmacyLabel.ApplyStyleSheetSkin(Me)
            pharmacyLabel.CssClass = "Pharmacy"
            ' lblPharmacy repeats in every row. The RepeaterItem naming container prefixes each
            ' copy's client ID, so the copies do not collide.
            pharmacyLabel.ID = "lblPharmacy"
            AddHandler pharmacyLabel.DataBinding, AddressOf Me.__DataBinding__control16
            Return pharmacyLabel
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim pharmacyLabel As Label = CType(sender, Label)
            ' BindingContainer here is the RepeaterItem for the row. CType throws
            ' InvalidCastException if this handler is attached to a control bound in any other
            ' container.
            Dim container As RepeaterItem = CType(pharmacyLabel.BindingContainer, RepeaterItem)
            ' Reads PHC_NAME from the row's data item; every row of the bound source needs this
            ' column. Convert.ToString turns a null or DBNull value into an empty label.
            pharmacyLabel.Text = Convert.ToString(container.DataItem("PHC_NAME"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the per-row hidden field that carries the pharmacy code. It is placed in the
        ''' third cell, ahead of the selection checkbox.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            ' Same ID as the page-level hdnphcode in the General tab. RepeaterItem is a naming
            ' container, so each row's client ID is prefixed and does not clash with it.
            hidden.ID = "hdnphcode"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control17
            Return hidden
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            ' Carries PH_CODE back with the form post, so the selected row can be matched to its
            ' pharmacy code. The column must exist in every bound row.
            hidden.Value = Convert.ToString(container.DataItem("PH_CODE"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the per-row selection checkbox. Its initial state is set during data binding from
        ''' phc_casualtypharmacy, not here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            checkBox.TemplateControl = Me
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            ' One checkbox per row; the RepeaterItem naming container gives each copy a distinct
            ' client ID.
            checkBox.ID = "chkSelelectPharmcy"
            AddHandler checkBox.DataBinding, AddressOf Me.__DataBinding__control18
            Return checkBox
        End Function

        ''' <summary>
        ''' Runs for each row after the checkbox is created, and overwrites Checked with the value
        ''' derived from the row's data.
        ''' </summary>
        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim checkBox As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            Dim container As RepeaterItem = CType(checkBox.BindingContainer, RepeaterItem)
            ' The box is ticked only when phc_casualtypharmacy equals "Y". Any other value,
            ' including lowercase "y", leaves it clear. The comparison is late bound, so this file
            ' needs Option Strict Off.
            checkBox.Checked = CBool(IIf(container.DataItem("phc_casualtypharmacy") = "Y", True, False))
        End Sub

        ''' <summary>
        ''' Item template, called once per data row when the repeater binds. It lays out three
        ''' cells: the row number, the name label, and the hidden code with the checkbox.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As Control)
            Dim indexLiteral As DataBoundLiteralControl = Me.__BuildControl__control15()
            Dim parser As IParserAccessor = __ctrl
            ' The literal must come first. Its static strings open the row and the first two
            ' cells, so the label added next lands in the second cell.
            parser.AddParsedSubObject(indexLiteral)
            Dim pharmacyLabel As Label = Me.__BuildControl__control16()
            parser.AddParsedSubObject(pharmacyLabel)
            ' Closes the name cell and opens the third cell, which holds the hidden code and the
            ' checkbox.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                        <td style=""padding-left:15px"">" & vbCrLf &
                "                                            "))
            Dim pharmacyHidden As HtmlInputHidden = Me.__BuildControl__control17()
            parser.AddParsedSubObject(pharmacyHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim selectBox As HtmlInputCheckBox = Me.__BuildControl__control18()
            parser.AddParsedSubObject(selectBox)
            ' Closes the third cell and the row. Each data row therefore produces exactly one tr
            ' with three cells.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                        </td>" & vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                "))
        End Sub

        ''' <summary>
        ''' Footer template. It writes the closing tbody and table tags once, after the last row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                                    </tbody></table>" & vbCrLf &
                "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptPharmacy() As Repeater
            ' Header, item and footer templates are instantiated when the repeater is data-bound.
            ' With an empty data source only the header and footer render.
            Dim pharmacyRepeater As New Repeater()
            ' rptPharmacy is the only data-bound control on the page; every DataBinding handler
            ' above reads from its current RepeaterItem.
            Me.rptPharmacy = pharmacyRepeater
            pharmacyRepeater.TemplateControl = Me
            ' Header template: whitespace only.
            pharmacyRepeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            ' Each row holds a number, a name label, the hidden code and a selection checkbox, in
            ' that order.
            pharmacyRepeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control14))
            ' Footer template: the closing tags only.
            pharmacyRepeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19))
            pharmacyRepeater.ID = "rptPharmacy"
            Return pharmacyRepeater
        End Function

        ''' <summary>
        ''' Content template of UpdatePanel4. It wraps the pharmacy repeater in a TabContent div and
        ''' in divPharmcySetting, whose height is capped at 400px.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""TabContent"" style=""width: 100%"">" & vbCrLf &
                "                        " & vbCrLf &
                vbCrLf &
                "                        <div id=""divPharmcySetting"" style=""max-height: 400px; width: 99%;"">" & vbCrLf &
                "                            "))
            Dim pharmacyRepeater As Repeater = Me.__BuildControlrptPharmacy()
            ' The repeater is created fresh each time the template runs. Its rows exist only after
            ' the code-behind binds it.
            parser.AddParsedSubObject(pharmacyRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                        </div>" & vbCrLf &
                "                        " & vbCrLf &
                "                    </div>" & vbCrLf &
                "                "))
        End Sub

        ''' <summary>
        ''' A separate trigger object on btSave for UpdatePanel4. Each panel gets its own trigger
        ''' instances, so the one for UpdatePanel1 is not reused here.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btSave"
            trigger.EventName = "Click"
            Return trigger
        End Function

        ''' <summary>
        ''' Trigger on the pharmacy save button, so its click also updates this panel
        ''' asynchronously.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnSaveDefaultPharm"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As UpdatePanelTriggerCollection)
            ' The pharmacy list refreshes after either save button. The general Save also rebinds
            ' it, so both save paths must leave its data consistent.
            Dim saveTrigger As AsyncPostBackTrigger = Me.__BuildControl__control21()
            __ctrl.Add(saveTrigger)
            Dim savePharmacyTrigger As AsyncPostBackTrigger = Me.__BuildControl__control22()
            __ctrl.Add(savePharmacyTrigger)
        End Sub

        ''' <summary>
        ''' Builds UpdatePanel4, the only panel with two triggers. They are attached after the
        ''' content template and the ID are set.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel4() As UpdatePanel
            Dim panel As New UpdatePanel()
            Me.UpdatePanel4 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            panel.ID = "UpdatePanel4"
            TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "width: 100%; background-color: ''")
            ' Passes the panel's own trigger collection, so the two triggers become part of
            ' UpdatePanel4 and of no other panel.
            Me.__BuildControl__control20(panel.Triggers)
            Return panel
        End Function

        ''' <summary>
        ''' Pharmacy tab body, the target of the tabDefaultPharmacy anchor. It uses the same margins
        ''' and hidden start as tab1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltab5() As HtmlGenericControl
            Dim tab As New HtmlGenericControl("div")
            Me.tab5 = tab
            tab.ID = "tab5"
            CType(tab, IAttributeAccessor).SetAttribute("style", "min-height: 380px; width: 98%; display: none; margin-top: 44px; margin-left: 18px; margin-bottom: 0px;")
            Dim parser As IParserAccessor = tab
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "            <h3 class=""TabStyle"" style="""">Pharmacies for casualty</h3>" & vbCrLf &
                "            "))
            Dim panel As UpdatePanel = Me.__BuildControlUpdatePanel4()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return tab
        End Function

        ''' <summary>
        ''' Builds the General save button. Theme skin is applied first, then the explicit ID, class
        ''' and caption.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim saveButton As New Button()
            Me.btSave = saveButton
            saveButton.ApplyStyleSheetSkin(Me)
            saveButton.ID = "btSave"
            saveButton.CssClass = "NewButton eventSave"
            ' The Alt+S in the caption is handled by the keydown script in the head, not by an
            ' AccessKey. btSave is built with no inline display, so style.display is an empty
            ' string and Alt+S calls SaveCASettings until script sets btSave's display to "none".
            saveButton.Text = "Save[Alt+S]"
            ' Renders as type=button with a script postback. Pressing Enter in a text box does not
            ' fire this button.
            saveButton.UseSubmitBehavior = False
            Return saveButton
        End Function

        ''' <summary>
        ''' Builds the General close button. Unlike btSave, it gets its keyboard shortcut through
        ''' AccessKey.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtClose() As Button
            Dim closeButton As New Button()
            Me.btClose = closeButton
            closeButton.ApplyStyleSheetSkin(Me)
            closeButton.ID = "btClose"
            closeButton.CssClass = "NewButton"
            ' Alt+O reaches this button through AccessKey. The page keydown script only handles
            ' Alt+S. btnCloseDefaultpharm uses the same key.
            closeButton.AccessKey = "O"
            closeButton.Text = "Close[Alt+O]"
            ' The attribute key is written as "Style" and is applied to the rendered tag as the
            ' inline style.
            CType(closeButton, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px")
            closeButton.UseSubmitBehavior = False
            Return closeButton
        End Function

        ''' <summary>
        ''' Builds the pharmacy tab's save button. It starts hidden, so the Alt+S script falls
        ''' through to it only after btSave is hidden and this button is shown.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSaveDefaultPharm() As Button
            Dim saveButton As New Button()
            Me.btnSaveDefaultPharm = saveButton
            saveButton.ApplyStyleSheetSkin(Me)
            saveButton.ID = "btnSaveDefaultPharm"
            saveButton.CssClass = "NewButton eventSave "
            saveButton.Text = "Save[Alt+S]"
            ' Starts hidden through the inline style. Client script must change that inline
            ' display for Alt+S to reach EditCasualtyPharmacySettings.
            CType(saveButton, IAttributeAccessor).SetAttribute("Style", "display: none; width: 100px !important; height: 30px !important")
            saveButton.UseSubmitBehavior = False
            Return saveButton
        End Function

        ''' <summary>
        ''' Pharmacy tab close button. It starts hidden like btnSaveDefaultPharm, so on first load
        ''' the only visible close button is btClose.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCloseDefaultpharm() As Button
            Dim closeButton As New Button()
            Me.btnCloseDefaultpharm = closeButton
            closeButton.ApplyStyleSheetSkin(Me)
            closeButton.ID = "btnCloseDefaultpharm"
            closeButton.CssClass = "NewButton"
            closeButton.AccessKey = "O"
            closeButton.Text = "Close[Alt+O]"
            CType(closeButton, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; display: none; width: 100px !important; height: 30px !important;")
            closeButton.UseSubmitBehavior = False
            Return closeButton
        End Function

        ''' <summary>
        ''' The save and close buttons live in a fixed footer outside every UpdatePanel, which is
        ''' why the panels list them as triggers.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            ' Builds the form, which holds every interactive control on the page. It is the only
            ' HtmlForm, and the buttons, panels and inputs all post back through it.
            Dim form As New HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            ' The ScriptManager is the first server control in the form, ahead of the
            ' UpdateProgress and all four UpdatePanels that rely on it.
            Dim manager As ScriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            ' Added before any panel. With no panel association, it responds to asynchronous
            ' postbacks from all of them.
            Dim progress As UpdateProgress = Me.__BuildControlupdateProgress1()
            parser.AddParsedSubObject(progress)
            ' The ul opened here holds the four tab headers in order: General, Doctor Marking,
            ' Vitals and Pharmacy Marking. The tab bodies follow in the same order after the list
            ' closes.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "        <ul>" & vbCrLf &
                "            "))
            Dim generalTab As HtmlGenericControl = Me.__BuildControltabGeneral()
            parser.AddParsedSubObject(generalTab)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim docMarkingTab As HtmlGenericControl = Me.__BuildControltabDocMarking()
            parser.AddParsedSubObject(docMarkingTab)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim vitalsTab As HtmlGenericControl = Me.__BuildControltabVitals()
            parser.AddParsedSubObject(vitalsTab)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim defaultPharmacyTab As HtmlGenericControl = Me.__BuildControltabDefaultPharmacy()
            parser.AddParsedSubObject(defaultPharmacyTab)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "        </ul>" & vbCrLf &
                "        "))
            Dim generalPanel As HtmlGenericControl = Me.__BuildControltab1()
            parser.AddParsedSubObject(generalPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
            Dim docMarkingPanel As HtmlGenericControl = Me.__BuildControltab2()
            parser.AddParsedSubObject(docMarkingPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim vitalsPanel As HtmlGenericControl = Me.__BuildControltab4()
            parser.AddParsedSubObject(vitalsPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim pharmacyPanel As HtmlGenericControl = Me.__BuildControltab5()
            parser.AddParsedSubObject(pharmacyPanel)
            ' The footer div is position: fixed at the bottom and 52px tall, so it stays on screen
            ' over the tab content while the page scrolls.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "        " & vbCrLf &
                vbCrLf &
                "        <div id=""divFooterTools"" style=""background-color: #f1f1f1; box-sizing: border-box; height: 52px; width: 100%; padding: 17px; position: fixed; bottom: 0px; right: 0px; float: right; text-align: right;"">" & vbCrLf &
                "            "))
            ' The buttons are added in the order btSave, btClose, btnSaveDefaultPharm,
            ' btnCloseDefaultpharm. The pharmacy pair renders hidden, so only the General pair
            ' shows at first.
            Dim saveButton As Button = Me.__BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim closeButton As Button = Me.__BuildControlbtClose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim savePharmacyButton As Button = Me.__BuildControlbtnSaveDefaultPharm()
            parser.AddParsedSubObject(savePharmacyButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim closePharmacyButton As Button = Me.__BuildControlbtnCloseDefaultpharm()
            parser.AddParsedSubObject(closePharmacyButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "        </div>" & vbCrLf &
                "    "))
            ' The finished form is returned to __BuildControlTree, which places it between the
            ' body open and close literals.
            Return form
        End Function

        ''' <summary>
        ''' Builds the whole page tree. __ctrl is the page itself, so the doctype, head, body markup
        ''' and form become the page's direct children in document order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As casualty_casettings_aspx)
            ' Culture is set before any control is built, so the CurrentCulture used when
            ' formatting row numbers is the page's culture.
            Me.InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            ' The doctype and the html open tag are plain literals. At this level only the head
            ' and the form are server controls.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                vbCrLf &
                "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf &
                "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = Me.__BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "<body>" & vbCrLf &
                "    "))
            Dim form As HtmlForm = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "</body>" & vbCrLf &
                "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Runs during page construction, after the constructor. This is where the control tree for
        ''' each request is built from the builders above.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The control tree is built only after the base initialization, and file dependencies
            ' are added after the tree exists. ValidateInput runs last, before any request value
            ' is read.
            Me.__BuildControlTree(Me)
            ' __fileDependencies was filled by the constructor, which always runs before
            ' FrameworkInitialize, so it is already set here even on the very first request.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for values read later, including the Request("DoCode")
            ' read while the head renders. Content that fails validation throws before it is
            ' written out.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a literal constant rather than computing one, so every instance and every
        ''' application restart reports the same value.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' The value stays fixed for this page type; changing it makes view state already
            ' issued for this page fail validation.
            Return 1948139256
        End Function

        ''' <summary>
        ''' Delegates to the base Page, which runs the full lifecycle for the request. That includes
        ''' FrameworkInitialize, the code-behind's event handlers and rendering, with the head
        ''' output going through __RenderHead1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
