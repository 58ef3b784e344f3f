Namespace ASP

    ''' <summary>
    ''' Page type served for the URL set in the constructor. Besides the builders it declares only
    ''' three shared fields; control fields such as form1, SaveButton and Rptr_DamageList are
    ''' inherited and only assigned here. Each builder sets the field and the control ID separately,
    ''' so renaming one does not rename the other.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()>
    Public Class cssd_cssddamagerequest_aspx
        Inherits Global.CSSD_CSSDDamageRequest

        ''' <summary>
        ''' Shared by every instance in the application domain. Once it is True, later constructors
        ''' skip re-reading the resource and the dependency list and reuse the two fields below.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Handle to the page's embedded markup text. FrameworkInitialize passes it to
        ''' SetStringResourcePointer, and every CreateResourceBasedLiteralControl and
        ''' WriteUTF8ResourceString call then reads a slice of it by start offset and length.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Wrapped form of the two paths listed in the constructor. Each page instance registers it
        ''' through AddWrappedFileDependencies in FrameworkInitialize, which adds the files as
        ''' response file dependencies used by output caching.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs for every request because each request gets a new page object. Only the block
        ''' guarded by the shared flag is one-time work; the app-relative path and the script
        ''' timeout are set on every instance.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub New()
            MyBase.New()
            Dim dependencies() As String
            Me.AppRelativeVirtualPath = "~/CSSD/CSSDDamageRequest.aspx"
            ' Plain check of the shared flag. The flag becomes True only after both shared fields
            ' hold values, so any instance that sees True finds the resource and the dependencies
            ' ready.
            If (Global.ASP.cssd_cssddamagerequest_aspx.__initialized = False) Then
                Global.ASP.cssd_cssddamagerequest_aspx.__stringResource = Me.ReadStringResource()
                ' New String(1) gives upper bound 1, that is two slots, which match the two paths
                ' assigned next. Adding a third dependency means raising this bound, or the next
                ' assignment fails with an index error.
                dependencies = New String(1) {}
                dependencies(0) = "~/CSSD/CSSDDamageRequest.aspx"
                dependencies(1) = "~/CSSD/CSSDDamageRequest.aspx.vb"
                Global.ASP.cssd_cssddamagerequest_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                Global.ASP.cssd_cssddamagerequest_aspx.__initialized = True
            End If
            ' ScriptTimeout is measured in seconds, so 30000000 is about 347 days (30000000 /
            ' 86400 ≈ 347.2). It is set outside the one-time block because Server is per request,
            ' and ASP.NET enforces the limit only when compilation debugging is off.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based event wiring. A base-class method called Page_Load
        ''' or Page_Init therefore runs only if it is attached with Handles or AddHandler. In this
        ''' class AddHandler is used only for DataBinding events.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the head's title element. HtmlTitle renders its parsed children, so the single
        ''' literal added here becomes the title text in the browser.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlTitle
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTitle
            __ctrl = New System.Web.UI.HtmlControls.HtmlTitle()
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Damage Request"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' First stylesheet link. The ../ path is left unchanged in the output, and the browser
        ''' resolves it against the page URL under /CSSD/, so it reaches the css folder at the
        ''' application root. rel and type go through IAttributeAccessor because HtmlLink offers
        ''' only Href as a typed property.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control4() As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
            __ctrl = New System.Web.UI.HtmlControls.HtmlLink()
            __ctrl.Href = "../css/EMRPatientRecord.css"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Second stylesheet, using the same link pattern. Its position among the head children is
        ''' what __Render__control2 relies on, so add order matters as much as the path.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control5() As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
            __ctrl = New System.Web.UI.HtmlControls.HtmlLink()
            __ctrl.Href = "../css/NSStyle.css"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Third stylesheet, index 3 of the head's children when rendered.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control6() As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
            __ctrl = New System.Web.UI.HtmlControls.HtmlLink()
            __ctrl.Href = "../css/EMRStyle.css"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Stylesheet for the jQuery UI theme. The file name includes a version segment that has to
        ''' match the deployed file, because the path is written to the browser exactly as given.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control7() As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
            __ctrl = New System.Web.UI.HtmlControls.HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Added last of the links, so among equally specific CSS rules its rules come after, and
        ''' override, those from the four stylesheets before it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control8() As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
            __ctrl = New System.Web.UI.HtmlControls.HtmlLink()
            __ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Assembles the head. It creates the title and five links, adds them through
        ''' IParserAccessor in the order title, then links 4 to 8, and replaces normal child
        ''' rendering with __Render__control2, which looks children up by position rather than by
        ''' reference.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlHead
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlHead
            __ctrl = New System.Web.UI.HtmlControls.HtmlHead("head")
            Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlTitle
            __ctrl3 = Me.__BuildControl__control3()
            Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlLink
            Dim __ctrl8 As System.Web.UI.HtmlControls.HtmlLink
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(__ctrl3)
            __ctrl4 = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl4)
            __ctrl5 = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl5)
            __ctrl6 = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(__ctrl6)
            __ctrl7 = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(__ctrl7)
            __ctrl8 = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(__ctrl8)
            ' From this point the head no longer renders its Controls collection by itself.
            ' __Render__control2 alone decides what is written and in what order, including the
            ' inline head markup that lives in the string resource rather than in child controls.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__Render__control2))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Render delegate for the head. It writes the six children by index, then the inline head
        ''' markup from the string resource in two slices, and calls InitializeRepeater between the
        ''' slices. That call therefore happens in the render stage of every request, after load and
        ''' postback events, not while the tree is built.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            ' Indices 0 to 5 follow the add order in __BuildControl__control2: 0 is the title and
            ' 1 to 5 are the stylesheet links in source order. Inserting or removing a head child
            ' there without updating these calls shifts or drops rendered elements.
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            parameterContainer.Controls(5).RenderControl(__w)
            ' Writes resource offset 0, length 17816. The next slice starts at 17816 (0 + 17816),
            ' and the one after that at 24116 (17816 + 6300), which is the offset used by the
            ' Rptr_DamageList header. The slices tile the resource end to end with no gaps.
            Me.WriteUTF8ResourceString(__w, 0, 17816, True)
            ' Inherited method invoked at this point of the head's output. It runs after the first
            ' head slice is written and before the second, so anything it changes on the page is
            ' in place for the rest of rendering.
            InitializeRepeater()
            Me.WriteUTF8ResourceString(__w, 17816, 6300, True)
        End Sub

        ''' <summary>
        ''' Creates the page's ScriptManager and stores it in the inherited field.
        ''' __BuildControlform1 adds it ahead of the UpdateProgress and the UpdatePanel, both of
        ''' which expect a ScriptManager already on the page when they initialize.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlDamageAspx_ScriptManager() As System.Web.UI.ScriptManager
            Dim __ctrl As System.Web.UI.ScriptManager
            __ctrl = New System.Web.UI.ScriptManager()
            Me.DamageAspx_ScriptManager = __ctrl
            __ctrl.ID = "DamageAspx_ScriptManager"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Body of the UpdateProgress template: one literal holding a div with the waiting text.
        ''' The UpdateProgress instantiates it when it builds its template, not at tree-building
        ''' time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control9(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' No AssociatedUpdatePanelID is set, so this progress display applies to asynchronous
        ''' postbacks from any UpdatePanel on the page and appears only after the control's default
        ''' display delay.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldivLoadMessage() As System.Web.UI.UpdateProgress
            Dim __ctrl As System.Web.UI.UpdateProgress
            __ctrl = New System.Web.UI.UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.ProgressTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Page-level hidden input kept in an inherited field so server code can read and set it
        ''' directly. Value starts empty, and on postback the posted value replaces it.
        ''' TemplateControl = Me ties it to this page even though it is created inside the
        ''' UpdatePanel's content template.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlhdn_pageState() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdn_pageState = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdn_pageState"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Same pattern as hdn_pageState. It starts empty, and the empty Value set here applies
        ''' only to a fresh page before any postback or server code changes it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlhfDecimalCount() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hfDecimalCount = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hfDecimalCount"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field with ID hdn_outLetCode, kept in a page field, starting empty and updated
        ''' from the posted form on each postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlhdn_outLetCode() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdn_outLetCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdn_outLetCode"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field with ID hdn_damageCode. Like the others in div_PageStateValues it is posted
        ''' on every submit, so its value round-trips through the browser, not only through view
        ''' state.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlhdn_damageCode() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdn_damageCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdn_damageCode"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field with ID hdn_UserCode, the last of the five page-state inputs added before
        ''' the first resource slice of the header block.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlhdn_UserCode() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            Me.hdn_UserCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdn_UserCode"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Display-only text box. readonly stops typing in the browser, but readonly inputs are
        ''' still posted, so the value seen on postback is whatever the browser sends. The 60% width
        ''' is relative to its table cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldiv_DamageId() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            Me.div_DamageId = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "div_DamageId"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width:60%;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Read-only box with ID div_outLetName, built the same way as div_DamageId and followed by
        ''' an inline Date caption instead of a resource slice.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldiv_outLetName() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            Me.div_outLetName = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "div_outLetName"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width:60%;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Read-only box with ID div_systemDate. It starts with no Value, so it shows empty until
        ''' server code or page script fills it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldiv_systemDate() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            Me.div_systemDate = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "div_systemDate"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width:60%;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Read-only box with ID div_UserName, placed between resource slices 31544 and 31894 in
        ''' the header block.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldiv_UserName() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            Me.div_UserName = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "div_UserName"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width:60%;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Starts at 0.00 and is Disabled. Browsers do not post disabled inputs, so on the server
        ''' this field keeps the value the server last set rather than anything client script wrote
        ''' into it. The class decimalCount is shared with the other money fields on the page.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltxt_Totalamount() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            Me.txt_Totalamount = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txt_Totalamount"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "decimalCount")
            __ctrl.Value = "0.00"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right;width:60%; ")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' maxlength 40 on a textarea is enforced only by the browser; nothing in this control
        ''' limits length on the server. tabindex 1 makes it the first stop, ahead of the entry
        ''' row's 2 to 6. Rows = 1 keeps it a single visible line.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControltxt_desc() As System.Web.UI.HtmlControls.HtmlTextArea
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTextArea
            __ctrl = New System.Web.UI.HtmlControls.HtmlTextArea()
            Me.txt_desc = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txt_desc"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "40")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "1")
            __ctrl.Rows = 1
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 95%;height:20px;")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Rptr_DamageList header: one resource slice at 24116, length 1853. It ends at 25969
        ''' (24116 + 1853), exactly where the rptDamageReqItems header slice begins.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control11(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24116, 1853, True))
        End Sub

        ''' <summary>
        ''' Per-row hidden input. Every RepeaterItem is a naming container, so each row gets its own
        ''' copy with a distinct client name even though the ID repeats. Its Value is set only when
        ''' the row is data-bound.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control13() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnItemId"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control13
            Return __ctrl
        End Function

        ''' <summary>
        ''' Runs when the repeater binds a row. BindingContainer is the RepeaterItem, and DataItem
        ''' is indexed by column name through late binding, so the bound object must expose ItemSlno
        ''' (for a DataRowView, a column of that name) or binding throws. Convert.ToString turns
        ''' DBNull or Nothing into an empty string, so a missing value renders as an empty hidden
        ''' field.
        ''' </summary>
        Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control14() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnDBSerialNo"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control14
            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies the row's DbSerialNo into hdnDBSerialNo with the current culture. Rows coming
        ''' from an unsaved list can carry DBNull here, which becomes an empty string rather than an
        ''' error.
        ''' </summary>
        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("DbSerialNo"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control15() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnItemCancel"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control15
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnItemCancel from the ItemCancel column as text. Whatever codes that column holds
        ''' reach the browser unchanged.
        ''' </summary>
        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("ItemCancel"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control16() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnItemOrder"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control16
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnItemOrder from ItemOrder. A numeric value is written in the current culture's
        ''' format, for example with digit grouping if the culture's default format includes it.
        ''' </summary>
        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("ItemOrder"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control17() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnMedCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnMedCode from MedCode. rptDamageReqItems binds the same column into its own
        ''' hidden field, hdnReqItemCode.
        ''' </summary>
        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("MedCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control18() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnMedName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnMedName from MedName as plain text. The visible MedName cell of the same row
        ''' gets the HtmlEncoded form through the merged literal.
        ''' </summary>
        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("MedName"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control19() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnBatchCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control19
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnBatchCode from BatchCode. The visible cell shows the same column, encoded.
        ''' </summary>
        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("BatchCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control20() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnExpDate"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies ExpDate with Convert.ToString and no date pattern, so a DateTime renders in the
        ''' current culture's default date-and-time form. This differs from the dd/MM/yyyy string
        ''' used in the other repeaters.
        ''' </summary>
        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("ExpDate"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control21() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnBatchQty"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnBatchQty from BatchQty. The visible cell shows the same number in red after the
        ''' slash, next to Qty.
        ''' </summary>
        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("BatchQty"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control22() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnQty"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnQty from Qty, formatted with the current culture, so a decimal quantity such as
        ''' 2.5 is written as 2,5 under a culture whose decimal separator is a comma.
        ''' </summary>
        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("Qty"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control23() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnTypeCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnTypeCode from TypeCode. Only Type, not TypeCode, appears in a visible cell.
        ''' </summary>
        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("TypeCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control24() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnType"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control24
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnType from Type. The same column is HtmlEncoded into the sixth bound slot of the
        ''' merged literal.
        ''' </summary>
        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("Type"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control25() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnRate"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnRate from Rate with the current culture. A Rate of 12.5 becomes 12,5 under a
        ''' comma-decimal culture, so script that parses this field has to expect that format.
        ''' </summary>
        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("Rate"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control26() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnAmount"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills hdnAmount from Amount, the last of the fourteen hidden fields in the first cell of
        ''' the row.
        ''' </summary>
        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("Amount"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Merges the row's plain text cells into one literal: 7 static strings and 6 bound strings
        ''' render alternately, static 0, bound 0, static 1 and so on up to bound 5, then static 6.
        ''' Static 0 continues the first cell, so Slno sits beside the hidden fields, and static 6
        ''' opens the right-aligned cell that lblRateVal then fills.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control27() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = New System.Web.UI.DataBoundLiteralControl(7, 6)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: Left;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: left; "">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: left;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: right; "">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: right; "">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(6, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: right; "">" & vbCrLf & "                                          " & vbCrLf & "                                           ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control27
            Return __ctrl
        End Function

        ''' <summary>
        ''' Fills the six bound slots. Slots 1 to 5 pass through Server.HtmlEncode because the
        ''' literal writes its strings as raw markup. Slot 4 combines two columns: Qty 5 and
        ''' BatchQty 20 give 5 / &lt;span style='color: Red;'&gt;20&lt;/span&gt;, with only the two
        ''' numbers encoded and the span left as markup.
        ''' </summary>
        Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(1, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("MedName"))), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(2, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("BatchCode"))), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(3, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("ExpDate"))), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(4, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("Qty"))) & " / <span style='color: Red;'>" & Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("BatchQty"))) & "</span>", System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(5, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("Type"))), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Label bound to Rate. ApplyStyleSheetSkin runs before the property assignments, so a
        ''' stylesheet theme can supply defaults that the ID and CssClass set explicitly here then
        ''' override.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control28() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = New System.Web.UI.WebControls.Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ID = "lblRateVal"
            __ctrl.CssClass = "decimalCount"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return __ctrl
        End Function

        ''' <summary>
        ''' Sets the label text from the Rate column with the current culture. An empty string
        ''' results when the column is DBNull.
        ''' </summary>
        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = CType(sender, System.Web.UI.WebControls.Label)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Text = System.Convert.ToString(Container.DataItem("Rate"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Despite its ID, this label's DataBinding handler binds it to Amount, while lblRateVal
        ''' carries Rate. Code that finds these labels by ID must use those pairings.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control29() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = New System.Web.UI.WebControls.Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ID = "lblRate"
            __ctrl.CssClass = "decimalCount"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return __ctrl
        End Function

        ''' <summary>
        ''' Writes Amount into the label with ID lblRate, formatted with the current culture.
        ''' </summary>
        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = CType(sender, System.Web.UI.WebControls.Label)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Text = System.Convert.ToString(Container.DataItem("Amount"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Row edit button. A click posts back and bubbles a command to the repeater's ItemCommand
        ''' with CommandName EditRow and the CommandArgument set at bind time. Because it sits
        ''' inside the UpdatePanel, whose ChildrenAsTriggers defaults to True, the postback is
        ''' asynchronous.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control30() As System.Web.UI.WebControls.ImageButton
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = New System.Web.UI.WebControls.ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ImageUrl = "../Img/Edit.png"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            __ctrl.CommandName = "EditRow"
            __ctrl.CssClass = "NewButton listingBtn"
            __ctrl.ID = "ListingEdit"
            __ctrl.ToolTip = "Edit Item"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control30
            Return __ctrl
        End Function

        ''' <summary>
        ''' CommandArgument becomes the row's ItemSlno. Button arguments are kept in view state, so
        ''' the value survives postbacks without rebinding.
        ''' </summary>
        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(sender, System.Web.UI.WebControls.ImageButton)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.CommandArgument = System.Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Row delete button. It uses the same command route as the edit button but with
        ''' CommandName DeleteRow. Both buttons carry ItemSlno, so a handler tells them apart only
        ''' by CommandName.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control31() As System.Web.UI.WebControls.ImageButton
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = New System.Web.UI.WebControls.ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ID = "ListingDelete"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Clear")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 0px; cursor: pointer;")
            __ctrl.CssClass = "NewButton listingBtn"
            __ctrl.ImageUrl = "../Img/Clear.png"
            __ctrl.ToolTip = "Delete Row"
            __ctrl.CommandName = "DeleteRow"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return __ctrl
        End Function

        ''' <summary>
        ''' Sets the delete argument to the same ItemSlno as the edit button in the same row.
        ''' </summary>
        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(sender, System.Web.UI.WebControls.ImageButton)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.CommandArgument = System.Convert.ToString(Container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item builder for Rptr_DamageList, called once per data row. It builds, in order, the
        ''' opening literal, fourteen hidden fields carrying row columns, the merged text literal,
        ''' the two labels and the two command buttons. That order is also the order of the item's
        ''' Controls collection and of the HTML.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control12(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            ' Opens the row and its first cell. That cell is closed by static string 1 of the
            ' merged literal built below, not by any literal in this method.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                <tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td class='' style=""text-align: left;"">" & vbCrLf & "                                            "))
            Dim __ctrl13 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl13 = Me.__BuildControl__control13()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl14 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl14 = Me.__BuildControl__control14()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl15 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl15 = Me.__BuildControl__control15()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl16 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl16 = Me.__BuildControl__control16()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl17 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl17 = Me.__BuildControl__control17()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl18 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl18 = Me.__BuildControl__control18()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl19 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl19 = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(__ctrl19)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl20 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl20 = Me.__BuildControl__control20()
            __parser.AddParsedSubObject(__ctrl20)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl21 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl21 = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(__ctrl21)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl22 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl22 = Me.__BuildControl__control22()
            __parser.AddParsedSubObject(__ctrl22)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl23 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl23 = Me.__BuildControl__control23()
            __parser.AddParsedSubObject(__ctrl23)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl24 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl24 = Me.__BuildControl__control24()
            __parser.AddParsedSubObject(__ctrl24)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl25 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl25 = Me.__BuildControl__control25()
            __parser.AddParsedSubObject(__ctrl25)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl26 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl26 = Me.__BuildControl__control26()
            __parser.AddParsedSubObject(__ctrl26)
            ' No whitespace literal comes between hdnAmount and this control, because static
            ' string 0 of the merged literal supplies the line break.
            Dim __ctrl27 As System.Web.UI.DataBoundLiteralControl
            __ctrl27 = Me.__BuildControl__control27()
            __parser.AddParsedSubObject(__ctrl27)
            Dim __ctrl28 As System.Web.UI.WebControls.Label
            __ctrl28 = Me.__BuildControl__control28()
            __parser.AddParsedSubObject(__ctrl28)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: right; "">" & vbCrLf & "                                         " & vbCrLf & "                                               "))
            Dim __ctrl29 As System.Web.UI.WebControls.Label
            __ctrl29 = Me.__BuildControl__control29()
            __parser.AddParsedSubObject(__ctrl29)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=''>" & vbCrLf & "                                            "))
            Dim __ctrl30 As System.Web.UI.WebControls.ImageButton
            __ctrl30 = Me.__BuildControl__control30()
            __parser.AddParsedSubObject(__ctrl30)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=''>" & vbCrLf & "                                            "))
            Dim __ctrl31 As System.Web.UI.WebControls.ImageButton
            __ctrl31 = Me.__BuildControl__control31()
            __parser.AddParsedSubObject(__ctrl31)
            ' Closes the last cell and the two tr tags opened at the top, so each item's markup
            ' ends where it started.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Footer fields are not stored in page fields. Server code reaches them through the footer
        ''' RepeaterItem, for example with FindControl on the ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control33() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootItemSlno"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Each footer built from this template starts with the literal string NIL, so comparisons
        ''' against this field must use that exact text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control34() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFooterDbSerialNo"
            __ctrl.Value = "NIL"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control35() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFooterItemCancel"
            __ctrl.Value = "I"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Starts empty on each fresh footer. Note the capital H in the ID when looking it up by
        ''' name.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control36() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "HidFooterItemOrder"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Entry box with ID txt_MedList and tabindex 2, right after the description. Its classes
        ''' are plain CSS class names that styles or page script can select on.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control37() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txt_MedList"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory clsDictList jumpFocusToNext")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 94%;")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "2")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field sharing the cell with txt_MedList, starting empty. Unlike the text box it
        ''' is not visible, so only script or server code sets it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control38() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnFooterMedCode"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Entry box with ID txt_batchCode and tabindex 3, in the cell after txt_MedList.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control39() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txt_batchCode"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory clsBatchDictList jumpFocusToNext")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 93%;")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "3")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field sharing the batch cell, starting empty.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control40() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnFooterBatchCode"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        ''' <summary>
        ''' Disabled, so it is not posted and only server or script assignments change it. Setting
        ''' class to an empty string renders an empty class attribute.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control41() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txt_expDate"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 94%;")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' The only editable numeric field in the row. onkeypress returns the result of numDotOnly,
        ''' and in the browser a false return cancels the key; onkeyup calls CalcAmount after every
        ''' key release. Both run only in the browser, and tabindex 4 comes after the batch box.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control42() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txt_qty"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("onkeyup", "CalcAmount();")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: right; width: 25%;")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("tabindex", "4")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Despite its ID, this is an input element, disabled and borderless, shown after the slash
        ''' in the quantity cell. Being disabled, it is not posted; hdnFooterBatchQty beside it is
        ''' not disabled and is posted.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control43() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "span_batchQty"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "text-align: left; color: Red; width: 25%; border-style: hidden;")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Unlike most footer hidden fields, it gets no starting Value assignment.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control44() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnFooterBatchQty"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Disabled text box with ID txt_type, not posted. It has an empty class, like txt_expDate.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control45() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txt_type"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 94%;")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Hidden field with ID hdnFootertypeCode and no starting Value. Note the lower-case t when
        ''' looking it up by ID.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control46() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnFootertypeCode"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Disabled, right-aligned rate box carrying the shared decimalCount class. It is not
        ''' posted, so the server sees only what it set itself.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control47() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txt_rate"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "decimalCount")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 94%; text-align: right;")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Disabled amount box with the same setup as txt_rate, the last input cell before the two
        ''' buttons.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control48() As System.Web.UI.HtmlControls.HtmlInputText
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txt_amount"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "decimalCount")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 94%; text-align: right;")
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        ''' <summary>
        ''' Footer add button. CommandName AddRow bubbles to the repeater's ItemCommand, and
        ''' TabIndex 5 follows txt_qty's 4. No CommandArgument is set, so a handler has only the
        ''' footer fields to go on.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control49() As System.Web.UI.WebControls.ImageButton
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = New System.Web.UI.WebControls.ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ImageUrl = "../Img/OK.png"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            __ctrl.CommandName = "AddRow"
            __ctrl.CssClass = "NewButton listingBtn"
            __ctrl.ID = "StoreReqImagebtnAdd"
            __ctrl.ToolTip = "Add Item"
            __ctrl.TabIndex = CShort(5)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Footer clear button with CommandName ClearTxt and TabIndex 6, the last stop in the entry
        ''' row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control50() As System.Web.UI.WebControls.ImageButton
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = New System.Web.UI.WebControls.ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ImageUrl = "../Img/Clear.png"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            __ctrl.CommandName = "ClearTxt"
            __ctrl.CssClass = "NewButton listingBtn"
            __ctrl.ID = "StoreReqImagebtnClear"
            __ctrl.ToolTip = "Clear"
            __ctrl.TabIndex = CShort(6)
            Return __ctrl
        End Function

        ''' <summary>
        ''' Footer builder for Rptr_DamageList: one entry row whose cells line up with the item
        ''' columns (list name, batch, expiry, quantity over batch quantity, type, rate, amount),
        ''' plus the add and clear buttons, and then the closing table tag.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control32(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                <tr>" & vbCrLf & "                                    <td  style=""width:3%;   text-align: left;"">" & vbCrLf & "                                        "))
            Dim __ctrl33 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl33 = Me.__BuildControl__control33()
            __parser.AddParsedSubObject(__ctrl33)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl34 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl34 = Me.__BuildControl__control34()
            __parser.AddParsedSubObject(__ctrl34)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl35 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl35 = Me.__BuildControl__control35()
            __parser.AddParsedSubObject(__ctrl35)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl36 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl36 = Me.__BuildControl__control36()
            __parser.AddParsedSubObject(__ctrl36)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:10%;"">" & vbCrLf & "                                        "))
            Dim __ctrl37 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl37 = Me.__BuildControl__control37()
            __parser.AddParsedSubObject(__ctrl37)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl38 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl38 = Me.__BuildControl__control38()
            __parser.AddParsedSubObject(__ctrl38)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:10%;"">" & vbCrLf & "                                        "))
            Dim __ctrl39 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl39 = Me.__BuildControl__control39()
            __parser.AddParsedSubObject(__ctrl39)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl40 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl40 = Me.__BuildControl__control40()
            __parser.AddParsedSubObject(__ctrl40)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:10%;"">" & vbCrLf & "                                        "))
            Dim __ctrl41 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl41 = Me.__BuildControl__control41()
            __parser.AddParsedSubObject(__ctrl41)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:10%; text-align: right;"">" & vbCrLf & "                                        "))
            Dim __ctrl42 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl42 = Me.__BuildControl__control42()
            __parser.AddParsedSubObject(__ctrl42)
            ' Slash between txt_qty and span_batchQty, matching the Qty / BatchQty layout of item
            ' slot 4.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        /" & vbCrLf & "                                        "))
            Dim __ctrl43 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl43 = Me.__BuildControl__control43()
            __parser.AddParsedSubObject(__ctrl43)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl44 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl44 = Me.__BuildControl__control44()
            __parser.AddParsedSubObject(__ctrl44)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:10%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim __ctrl45 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl45 = Me.__BuildControl__control45()
            __parser.AddParsedSubObject(__ctrl45)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
            Dim __ctrl46 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl46 = Me.__BuildControl__control46()
            __parser.AddParsedSubObject(__ctrl46)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:10%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim __ctrl47 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl47 = Me.__BuildControl__control47()
            __parser.AddParsedSubObject(__ctrl47)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:10%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim __ctrl48 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl48 = Me.__BuildControl__control48()
            __parser.AddParsedSubObject(__ctrl48)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:1%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim __ctrl49 As System.Web.UI.WebControls.ImageButton
            __ctrl49 = Me.__BuildControl__control49()
            __parser.AddParsedSubObject(__ctrl49)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width:1%;text-align: right;"">" & vbCrLf & "                                        "))
            Dim __ctrl50 As System.Web.UI.WebControls.ImageButton
            __ctrl50 = Me.__BuildControl__control50()
            __parser.AddParsedSubObject(__ctrl50)
            ' Closes the entry row and the table. No literal in this repeater's item or footer
            ' opens the table; the only other markup in the repeater is its header slice.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Wires the three builders as delegates. The repeater calls them when it creates its
        ''' header, each item and its footer, during DataBind or when it rebuilds from view state on
        ''' postback.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlRptr_DamageList() As System.Web.UI.WebControls.Repeater
            Dim __ctrl As System.Web.UI.WebControls.Repeater
            __ctrl = New System.Web.UI.WebControls.Repeater()
            Me.Rptr_DamageList = __ctrl
            __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control32))
            __ctrl.ID = "Rptr_DamageList"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Server-side div wrapping Rptr_DamageList, so the div_DamageList field lets server code
        ''' show, hide or restyle the whole list at once.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControldiv_DamageList() As System.Web.UI.HtmlControls.HtmlGenericControl
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
            __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
            Me.div_DamageList = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "div_DamageList"
            Dim __ctrl51 As System.Web.UI.WebControls.Repeater
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            __ctrl51 = Me.__BuildControlRptr_DamageList()
            __parser.AddParsedSubObject(__ctrl51)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Header check box with a class but no ID, so styles and scripts can address it only
        ''' through the chkAllApproved class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control52() As System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "chkAllApproved")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Matching header check box for the Rejected column, addressable only through its class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control53() As System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "chkAllRejected")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Header for rptDamageReqItems: resource slice at 25969, length 1684, ending at 27653
        ''' where the Rptr_DamageItemView header begins. Then come the approve-all box, a literal
        ''' that closes that th and opens the Rejected heading, the reject-all box, and the end of
        ''' the header row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control51(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25969, 1684, True))
            Dim __ctrl52 As System.Web.UI.HtmlControls.HtmlInputCheckBox
            __ctrl52 = Me.__BuildControl__control52()
            __parser.AddParsedSubObject(__ctrl52)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </th>" & vbCrLf & "                                        <th align='left' rowspan='1' colspan='1' style=""width: 200px; padding-right: 10px"">Rejected" & vbCrLf & "                                          "))
            Dim __ctrl53 As System.Web.UI.HtmlControls.HtmlInputCheckBox
            __ctrl53 = Me.__BuildControl__control53()
            __parser.AddParsedSubObject(__ctrl53)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </th>" & vbCrLf & "                                    </tr>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Row-number cell: two static strings around one bound slot, rendered as static 0, the
        ''' number, static 1.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control55() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td class='' style=""text-align: left; padding-right: 4px;"">" & vbCrLf & vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control55
            Return __ctrl
        End Function

        ''' <summary>
        ''' Uses ItemIndex, which counts data items from 0 and does not include the header or
        ''' footer, so the third row shows 3 (2 + 1). No column is read.
        ''' </summary>
        Public Sub __DataBind__control55(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Per-row hidden field holding the item code. Its DataBinding handler reads MedCode, so
        ''' this repeater's data source must provide that column too.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control56() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnReqItemCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control56
            Return __ctrl
        End Function

        ''' <summary>
        ''' Copies MedCode as text into hdnReqItemCode, giving an empty string for DBNull.
        ''' </summary>
        Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("MedCode"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Per-row hidden field with ID hdnReqOutletCode, filled from OU_CODE at bind time.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlInputHidden
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnReqOutletCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control57
            Return __ctrl
        End Function

        ''' <summary>
        ''' Reads OU_CODE. The upper-case name differs from the other columns this repeater uses, so
        ''' the data source mixes naming styles.
        ''' </summary>
        Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Value = System.Convert.ToString(Container.DataItem("OU_CODE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Merged text for the name, batch, expiry and quantity cells: 5 static strings and 4 bound
        ''' slots, rendered alternately, with static 4 opening the cell that lblreqItemRate fills.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control58() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = New System.Web.UI.DataBoundLiteralControl(5, 4)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: Left; padding-left: 10px; width: 33%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: left; padding-right: 20px;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: left; padding-right: 20px;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: right; padding-right: 10px;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        " & vbCrLf & "                                        <td class='' style=""text-align: right; padding-right: 10px;"">" & vbCrLf & "                                        " & vbCrLf & "                                                 ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control58
            Return __ctrl
        End Function

        ''' <summary>
        ''' Slot 2 requires ExpDate to be convertible by CDate. A DBNull or unparseable value throws
        ''' InvalidCastException during binding and stops the whole DataBind. A new GenFunction is
        ''' created for each row just for the dd/MM/yyyy call.
        ''' </summary>
        Public Sub __DataBind__control58(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.SetDataBoundString(0, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("MedName"))), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(1, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("BatchCode"))), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(2, System.Convert.ToString(New GenFunction().GetDateString(CDate(Container.DataItem("ExpDate")), "dd/MM/yyyy"), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("Qty"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Rate label for each requested item, using the shared decimalCount class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control59() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = New System.Web.UI.WebControls.Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ID = "lblreqItemRate"
            __ctrl.CssClass = "decimalCount"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control59
            Return __ctrl
        End Function

        ''' <summary>
        ''' Writes Rate with the current culture, giving an empty string for DBNull.
        ''' </summary>
        Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = CType(sender, System.Web.UI.WebControls.Label)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Text = System.Convert.ToString(Container.DataItem("Rate"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Amount label for each requested item, in the right-aligned cell after the rate.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control60() As System.Web.UI.WebControls.Label
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = New System.Web.UI.WebControls.Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ID = "lblreqItemAmt"
            __ctrl.CssClass = "decimalCount"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control60
            Return __ctrl
        End Function

        ''' <summary>
        ''' Writes Amount with the current culture into the label with ID lblreqItemAmt.
        ''' </summary>
        Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.WebControls.Label
            __ctrl = CType(sender, System.Web.UI.WebControls.Label)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.Text = System.Convert.ToString(Container.DataItem("Amount"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Per-row approve box. Its fixed ID is made unique per RepeaterItem, so server code reads
        ''' Checked item by item. An unchecked box is not posted, which the server reads as Checked
        ''' = False.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control61() As System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkApproved"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "chkboxAppClass")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Per-row reject box, built like chkApproved. Nothing in this builder links the two boxes,
        ''' so both can be checked at once.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control62() As System.Web.UI.HtmlControls.HtmlInputCheckBox
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputCheckBox
            __ctrl = New System.Web.UI.HtmlControls.HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkRejected"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "chkboxRejClass")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Item builder for rptDamageReqItems: the number literal, the two hidden code fields, the
        ''' merged text for name, batch, expiry and quantity, the rate and amount labels, and the
        ''' approve and reject boxes, each in its own cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control54(ByVal __ctrl As System.Web.UI.Control)
            Dim __ctrl55 As System.Web.UI.DataBoundLiteralControl
            __ctrl55 = Me.__BuildControl__control55()
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(__ctrl55)
            Dim __ctrl56 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl56 = Me.__BuildControl__control56()
            __parser.AddParsedSubObject(__ctrl56)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            "))
            Dim __ctrl57 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl57 = Me.__BuildControl__control57()
            __parser.AddParsedSubObject(__ctrl57)
            Dim __ctrl58 As System.Web.UI.DataBoundLiteralControl
            __ctrl58 = Me.__BuildControl__control58()
            __parser.AddParsedSubObject(__ctrl58)
            Dim __ctrl59 As System.Web.UI.WebControls.Label
            __ctrl59 = Me.__BuildControl__control59()
            __parser.AddParsedSubObject(__ctrl59)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: right; padding-right: 50px;"">" & vbCrLf & "                                         " & vbCrLf & "                                             "))
            Dim __ctrl60 As System.Web.UI.WebControls.Label
            __ctrl60 = Me.__BuildControl__control60()
            __parser.AddParsedSubObject(__ctrl60)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: right; padding-right: 64px;"">" & vbCrLf & "                                            "))
            Dim __ctrl61 As System.Web.UI.HtmlControls.HtmlInputCheckBox
            __ctrl61 = Me.__BuildControl__control61()
            __parser.AddParsedSubObject(__ctrl61)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: right; padding-right: 64px;"">" & vbCrLf & "                                            "))
            Dim __ctrl62 As System.Web.UI.HtmlControls.HtmlInputCheckBox
            __ctrl62 = Me.__BuildControl__control62()
            __parser.AddParsedSubObject(__ctrl62)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Footer for rptDamageReqItems, which only closes the table.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control63(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Repeater for the request items, with TemplateControl set to the page and the three
        ''' builders above as header, item and footer.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlrptDamageReqItems() As System.Web.UI.WebControls.Repeater
            Dim __ctrl As System.Web.UI.WebControls.Repeater
            __ctrl = New System.Web.UI.WebControls.Repeater()
            Me.rptDamageReqItems = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control51))
            __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control54))
            __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control63))
            __ctrl.ID = "rptDamageReqItems"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Header for Rptr_DamageItemView: slice at 27653, length 1557, ending at 29210 where the
        ''' RptrDamageHistory header starts.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control64(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27653, 1557, True))
        End Sub

        ''' <summary>
        ''' The whole row as one literal: 8 static strings and 7 bound slots. Static 0 opens the row
        ''' and the number cell, and static 7 closes both tr tags.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control66() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = New System.Web.UI.DataBoundLiteralControl(8, 7)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td class='' style=""text-align: left; padding-right: 4px;"">" & vbCrLf & vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: Left; padding-left: 10px"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: left; padding-right: 20px;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: left; padding-right: 20px;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: right; padding-right: 10px;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                        " & vbCrLf & "                                        <td class='' style=""text-align: right; padding-right: 10px;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(6, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class='' style=""text-align: right; padding-right: 10px;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(7, vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                    </tr>" & vbCrLf & "                                </tr>" & vbCrLf & "                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control66
            Return __ctrl
        End Function

        ''' <summary>
        ''' Reads prefixed column names (ITC_DESC, DRC_BATCHNO, DRD_EXPDATE, DRN_QTY, DRN_PRATE,
        ''' DRN_AMOUNT), so its data source is shaped differently from the other item repeaters.
        ''' Only the two text columns are encoded. DRD_EXPDATE goes through CDate and throws on
        ''' DBNull, and the three numbers use current-culture formatting.
        ''' </summary>
        Public Sub __DataBind__control66(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(1, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("ITC_DESC"))), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(2, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("DRC_BATCHNO"))), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(3, System.Convert.ToString(New GenFunction().GetDateString(CDate(Container.DataItem("DRD_EXPDATE")), "dd/MM/yyyy"), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(4, System.Convert.ToString(Container.DataItem("DRN_QTY"), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(5, System.Convert.ToString(Container.DataItem("DRN_PRATE"), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(6, System.Convert.ToString(Container.DataItem("DRN_AMOUNT"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' The item holds only the merged literal, with no inputs or buttons. A data-bound literal
        ''' keeps its bound strings in view state, so rows re-render on postback without rebinding.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control65(ByVal __ctrl As System.Web.UI.Control)
            Dim __ctrl66 As System.Web.UI.DataBoundLiteralControl
            __ctrl66 = Me.__BuildControl__control66()
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(__ctrl66)
        End Sub

        ''' <summary>
        ''' Footer for Rptr_DamageItemView, which closes the table.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control67(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Repeater for item details, rendered inside div_DamageItemHistDetails. That div starts
        ''' with display: none, so its rows are rendered but hidden until the style changes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlRptr_DamageItemView() As System.Web.UI.WebControls.Repeater
            Dim __ctrl As System.Web.UI.WebControls.Repeater
            __ctrl = New System.Web.UI.WebControls.Repeater()
            Me.Rptr_DamageItemView = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control64))
            __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control65))
            __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control67))
            __ctrl.ID = "Rptr_DamageItemView"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Header for RptrDamageHistory: slice at 29210, length 1482, ending at 30692 where the
        ''' first slice of the panel content begins.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control68(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(29210, 1482, True))
        End Sub

        ''' <summary>
        ''' History row text: 6 static strings around 5 bound slots. Static 5 opens the narrow cell
        ''' that holds the view button.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control70() As System.Web.UI.DataBoundLiteralControl
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = New System.Web.UI.DataBoundLiteralControl(6, 5)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td class='' style=""padding-left: 10px"">" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""padding-left: 10px"">" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(2, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""padding-left: 10px"">" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(3, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""padding-left: 10px"">" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(4, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""text-align: right; padding-right: 20px"">" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(5, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""width: 1px"">" & vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control70
            Return __ctrl
        End Function

        ''' <summary>
        ''' DMD_DATE is encoded from Convert.ToString, not passed through CDate. A DBNull date
        ''' therefore shows as an empty cell instead of throwing, and a DateTime appears in the
        ''' current culture's default form. DMN_AMOUNT is not encoded.
        ''' </summary>
        Public Sub __DataBind__control70(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.DataBoundLiteralControl
            __ctrl = CType(sender, System.Web.UI.DataBoundLiteralControl)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("RowSlno"), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(1, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("DM_NO"))), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(2, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("DMC_DESCRIPTION"))), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(3, System.Convert.ToString(Me.Server.HtmlEncode(System.Convert.ToString(Container.DataItem("DMD_DATE"))), System.Globalization.CultureInfo.CurrentCulture))
            __ctrl.SetDataBoundString(4, System.Convert.ToString(Container.DataItem("DMN_AMOUNT"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' View button reusing CommandName EditRow and ID ListingEdit from the Rptr_DamageList
        ''' items. IDs only need to be unique within a RepeaterItem, and the command goes to this
        ''' repeater's own ItemCommand, so the two do not collide.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control71() As System.Web.UI.WebControls.ImageButton
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = New System.Web.UI.WebControls.ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ImageUrl = "../img/Eye16.png"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            __ctrl.CommandName = "EditRow"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "ListingEdit"
            __ctrl.ToolTip = "View Request"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control71
            Return __ctrl
        End Function

        ''' <summary>
        ''' CommandArgument is DMC_SLNO, not ItemSlno, so a handler receives the request's serial
        ''' from this column.
        ''' </summary>
        Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(sender, System.Web.UI.WebControls.ImageButton)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.CommandArgument = System.Convert.ToString(Container.DataItem("DMC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Delete button for a history row, with CommandName DeleteRow and the same DMC_SLNO
        ''' argument as the view button.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control72() As System.Web.UI.WebControls.ImageButton
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = New System.Web.UI.WebControls.ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ID = "ListingDelete"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("title", "Clear")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 0px; cursor: pointer;")
            __ctrl.CssClass = "NewButton"
            __ctrl.ImageUrl = "../Img/Clear.png"
            __ctrl.ToolTip = "Delete Request"
            __ctrl.CommandName = "DeleteRow"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control72
            Return __ctrl
        End Function

        ''' <summary>
        ''' Uses the same DMC_SLNO as the view button, so the view and delete handlers receive the
        ''' same key for a row.
        ''' </summary>
        Public Sub __DataBinding__control72(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim __ctrl As System.Web.UI.WebControls.ImageButton
            __ctrl = CType(sender, System.Web.UI.WebControls.ImageButton)
            Dim Container As System.Web.UI.WebControls.RepeaterItem
            Container = CType(__ctrl.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
            __ctrl.CommandArgument = System.Convert.ToString(Container.DataItem("DMC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item builder for RptrDamageHistory: the merged text cells, then the view button, a
        ''' literal that closes its cell and opens the next, and the delete button.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control69(ByVal __ctrl As System.Web.UI.Control)
            Dim __ctrl70 As System.Web.UI.DataBoundLiteralControl
            __ctrl70 = Me.__BuildControl__control70()
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(__ctrl70)
            Dim __ctrl71 As System.Web.UI.WebControls.ImageButton
            __ctrl71 = Me.__BuildControl__control71()
            __parser.AddParsedSubObject(__ctrl71)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class='' style=""width: 1px"">" & vbCrLf & "                                        "))
            Dim __ctrl72 As System.Web.UI.WebControls.ImageButton
            __ctrl72 = Me.__BuildControl__control72()
            __parser.AddParsedSubObject(__ctrl72)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' Footer for RptrDamageHistory, which closes the table.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control73(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' History repeater, placed inside div_damageHist, which starts hidden with display: none.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlRptrDamageHistory() As System.Web.UI.WebControls.Repeater
            Dim __ctrl As System.Web.UI.WebControls.Repeater
            __ctrl = New System.Web.UI.WebControls.Repeater()
            Me.RptrDamageHistory = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control68))
            __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control69))
            __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control73))
            __ctrl.ID = "RptrDamageHistory"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Server Button that posts back. Inside the UpdatePanel its click causes an asynchronous
        ''' postback because ChildrenAsTriggers defaults to True. class is set as a raw attribute,
        ''' not through CssClass.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlbtnViewPrevious() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            __ctrl = New System.Web.UI.WebControls.Button()
            Me.btnViewPrevious = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ID = "btnViewPrevious"
            __ctrl.Text = "View Requests"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 5px; height: 30px; width: 100px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' AccessKey S renders as an accesskey attribute, which most browsers trigger with Alt+S,
        ''' matching the button text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlSaveButton() As System.Web.UI.WebControls.Button
            Dim __ctrl As System.Web.UI.WebControls.Button
            __ctrl = New System.Web.UI.WebControls.Button()
            Me.SaveButton = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me.Page)
            __ctrl.ID = "SaveButton"
            __ctrl.Text = "Save[Alt+S]"
            __ctrl.AccessKey = "S"
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 5px; height: 30px; width: 100px;")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Content builder for the UpdatePanel. It adds the five page-state hidden fields, the
        ''' header block of read-only details, the total and description, then the four repeaters in
        ''' their divs, and finally the View and Save buttons. Resource slices here run from 30692
        ''' to 33154 in control order, so inserting a control changes the slice boundaries.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControl__control10(ByVal __ctrl As System.Web.UI.Control)
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            " & vbCrLf & "                 " & vbCrLf & "             " & vbCrLf & "                    <div id=""div_PageStateValues"">" & vbCrLf & "                        "))
            Dim __ctrl3 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl3 = Me.__BuildControlhdn_pageState()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                         "))
            Dim __ctrl4 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl4 = Me.__BuildControlhfDecimalCount()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim __ctrl5 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl5 = Me.__BuildControlhdn_outLetCode()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim __ctrl6 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl6 = Me.__BuildControlhdn_damageCode()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim __ctrl7 As System.Web.UI.HtmlControls.HtmlInputHidden
            __ctrl7 = Me.__BuildControlhdn_UserCode()
            __parser.AddParsedSubObject(__ctrl7)
            ' Slice 30692, length 561, ends at 31253, where the slice after div_DamageId starts.
            ' Each resource literal in this method begins where the previous one ended.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30692, 561, True))
            Dim __ctrl8 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl8 = Me.__BuildControldiv_DamageId()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31253, 291, True))
            Dim __ctrl9 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl9 = Me.__BuildControldiv_outLetName()
            __parser.AddParsedSubObject(__ctrl9)
            ' Inline literal rather than a resource slice. It carries the Date caption between
            ' div_outLetName and div_systemDate.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                          " & vbCrLf & "                            </td>" & vbCrLf & "                             <td>" & vbCrLf & "    Date" & vbCrLf & "                            </td>" & vbCrLf & "                             <td>" & vbCrLf & "                                 " & vbCrLf & "                                        "))
            Dim __ctrl10 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl10 = Me.__BuildControldiv_systemDate()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31544, 350, True))
            Dim __ctrl11 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl11 = Me.__BuildControldiv_UserName()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31894, 277, True))
            Dim __ctrl12 As System.Web.UI.HtmlControls.HtmlInputText
            __ctrl12 = Me.__BuildControltxt_Totalamount()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32171, 323, True))
            Dim __ctrl13 As System.Web.UI.HtmlControls.HtmlTextArea
            __ctrl13 = Me.__BuildControltxt_desc()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            " & vbCrLf & "                            </td>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "                        </tr>" & vbCrLf & vbCrLf & vbCrLf & "                        </table>" & vbCrLf & "                                </div>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "              " & vbCrLf & "                    "))
            Dim __ctrl14 As System.Web.UI.HtmlControls.HtmlGenericControl
            __ctrl14 = Me.__BuildControldiv_DamageList()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <div id=""divDamageReqItems"">" & vbCrLf & "                        "))
            Dim __ctrl15 As System.Web.UI.WebControls.Repeater
            __ctrl15 = Me.__BuildControlrptDamageReqItems()
            __parser.AddParsedSubObject(__ctrl15)
            ' div_DamageItemHistDetails starts with display: none, so Rptr_DamageItemView is built
            ' and rendered but not visible until its style changes.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                    </div>" & vbCrLf & vbCrLf & vbCrLf & "                    <div id=""div_DamageItemHistDetails"" style=""display: none"">" & vbCrLf & "                        "))
            Dim __ctrl16 As System.Web.UI.WebControls.Repeater
            __ctrl16 = Me.__BuildControlRptr_DamageItemView()
            __parser.AddParsedSubObject(__ctrl16)
            ' div_damageHist also starts hidden, holding RptrDamageHistory.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                    </div>" & vbCrLf & "                    <div id=""div_damageHist"" style=""display: none"">" & vbCrLf & "                        "))
            Dim __ctrl17 As System.Web.UI.WebControls.Repeater
            __ctrl17 = Me.__BuildControlRptrDamageHistory()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32494, 377, True))
            Dim __ctrl18 As System.Web.UI.WebControls.Button
            __ctrl18 = Me.__BuildControlbtnViewPrevious()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim __ctrl19 As System.Web.UI.WebControls.Button
            __ctrl19 = Me.__BuildControlSaveButton()
            __parser.AddParsedSubObject(__ctrl19)
            ' Last slice of the panel content: 32871 + 283 = 33154, the offset of the form's own
            ' slice.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(32871, 283, True))
        End Sub

        ''' <summary>
        ''' Only ContentTemplate and ID are set, so UpdateMode stays at its default Always and
        ''' ChildrenAsTriggers at True. Any asynchronous postback on the page refreshes this panel.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlDamageAspx_UpdatePanel() As System.Web.UI.UpdatePanel
            Dim __ctrl As System.Web.UI.UpdatePanel
            __ctrl = New System.Web.UI.UpdatePanel()
            Me.DamageAspx_UpdatePanel = __ctrl
            ' Page fields assigned inside __BuildControl__control10, such as hdn_pageState and
            ' SaveButton, stay Nothing until the panel instantiates this template.
            __ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            __ctrl.ID = "DamageAspx_UpdatePanel"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the single server form: the ScriptManager first, an error-message div, the
        ''' UpdateProgress, one resource slice, then the UpdatePanel. The ScriptManager must come
        ''' before the other two because they look for it on the page when they initialize.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlForm
            __ctrl = New System.Web.UI.HtmlControls.HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __ctrl1 As System.Web.UI.ScriptManager
            Dim __ctrl2 As System.Web.UI.UpdateProgress
            Dim __ctrl3 As System.Web.UI.UpdatePanel
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "         "))
            __ctrl1 = Me.__BuildControlDamageAspx_ScriptManager()
            __parser.AddParsedSubObject(__ctrl1)
            ' divErrorMessage is plain HTML outside the UpdatePanel, so asynchronous postbacks do
            ' not re-render it.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "       " & vbCrLf & "        <div id=""divErrorMessage"">" & vbCrLf & "        </div>" & vbCrLf & "          "))
            __ctrl2 = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(__ctrl2)
            ' Slice at 33154, length 451, ending at 33605. It lies after every panel-content slice
            ' even though it renders before the panel, because the resource holds the innermost
            ' template markup first (repeater headers from 24116, panel content from 30692), so
            ' resource order is not render order.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(33154, 451, True))
            __ctrl3 = Me.__BuildControlDamageAspx_UpdatePanel()
            __parser.AddParsedSubObject(__ctrl3)
            ' Closes a div whose opening tag is in none of this method's inline literals.
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "             </div>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Root of the build. It calls InitializeCulture before creating any control, then appends
        ''' the DOCTYPE and html opening, the head, the body opening, the form and the closing tags
        ''' to the page's own Controls collection, in document order.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControlTree(ByVal __ctrl As cssd_cssddamagerequest_aspx)
            Me.InitializeCulture()
            Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlHead
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlForm
            Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            __ctrl2 = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            __ctrl1 = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters here. The resource pointer must be set before __BuildControlTree because
        ''' the builders and renderers read slices from it. File dependencies are added once the
        ''' tree exists. ValidateInput comes last and turns on request validation, so a later read
        ''' of form, query string or cookie values that contain markup-like text throws
        ''' HttpRequestValidationException.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(Global.ASP.cssd_cssddamagerequest_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(Global.ASP.cssd_cssddamagerequest_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Fixed number identifying this page type. ASP.NET feeds it into view state checks, so
        ''' view state posted by another page type fails validation.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1613930358
        End Function

        ''' <summary>
        ''' Hands the request straight to the base, which runs the whole page life cycle, starting
        ''' with FrameworkInitialize and ending with rendering.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
