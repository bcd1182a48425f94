Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Builds the parameter settings page on top of BloodBank_BloodBankParameterSetting. Each
    ''' builder creates one control and stores it in the inherited field of the same name, where
    ''' code in the base class can reach it.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class bloodbank_bloodbankparametersetting_aspx
        Inherits Global.BloodBank_BloodBankParameterSetting
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance of this page type in the application domain. It stays False
        ''' until one constructor has loaded both the string resource and the dependency list. Every
        ''' later construction skips that block and goes straight to the ScriptTimeout line.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Held as Object and passed on without inspection to SetStringResourcePointer in
        ''' FrameworkInitialize. Every CreateResourceBasedLiteralControl call in the builders reads
        ''' its markup out of this one resource by offset and length, so those numbers only have
        ''' meaning against this resource.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Filled once in the constructor from the two paths listed there. It is then passed to
        ''' AddWrappedFileDependencies on every request, so each response registers the same pair of
        ''' files.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' ASP.NET constructs a new page object for each request. MyBase.New runs the base class
        ''' constructor and field initializers first, so the inherited control fields all start as
        ''' Nothing. They are filled in later by the builders, which FrameworkInitialize starts.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The directory part, ~/BloodBank/, is the base that relative URLs on this page
            ' resolve against. For example, the icon href ../Img/favicon.ico resolves to
            ' ~/Img/favicon.ico.
            Me.AppRelativeVirtualPath = "~/BloodBank/BloodBankParameterSetting.aspx"
            ' The string resource and file dependencies are shared by all instances. They are read
            ' on the first construction only and reused by every later page object.
            If Not __initialized Then
                ' Only the first construction reaches this call. The resource is read once and
                ' then shared, and no later page object reloads it.
                __stringResource = Me.ReadStringResource()
                ' An upper bound of 1 gives a two-element array, indexes 0 and 1, one per listed
                ' file.
                Dim dependencies As String() = New String(1) {}
                ' Written as app-relative paths, the same form as AppRelativeVirtualPath above:
                ' first the markup file, then its code file.
                dependencies(0) = "~/BloodBank/BloodBankParameterSetting.aspx"
                dependencies(1) = "~/BloodBank/BloodBankParameterSetting.aspx.vb"
                ' The conversion of the path array into the wrapped form that
                ' AddWrappedFileDependencies takes happens here once, not on every request.
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                ' Set only after the three assignments above. If ReadStringResource or the
                ' wrapping throws, the flag stays False. The next construction then runs the whole
                ' block again instead of working with a half-filled resource.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds: 30,000,000 s ÷ 86,400 s per day is about 347 days.
            ' ASP.NET applies it only when debug compilation is off.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means Page_Load and other Page_ methods in the base class are not hooked
        ''' up by name. Such handlers run only if bound with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' These builders are marked so the debugger steps over them. Each returns a new control on
        ''' every call.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            ' Built without an ID and without a field, so no field gives base code a handle on it.
            ' The title text comes from the literal added below.
            Dim pageTitle As New HtmlTitle()
            Dim parser As IParserAccessor = pageTitle
            ' Through IParserAccessor the literal is handed over as though it had been parsed from
            ' markup. Its text, trailing space included, becomes the content between the title
            ' tags.
            parser.AddParsedSubObject(New LiteralControl("Jalvoria Blood Bank :: Parameter Settings "))
            Return pageTitle
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            ' HtmlLink has Href as its only typed attribute property. Rel and type therefore go
            ' through IAttributeAccessor and are written out exactly as given.
            CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            ' Resolved relative to the page directory. With the page at ~/BloodBank/, this points
            ' one level up into the Img folder.
            link.Href = "../Img/favicon.ico"
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            ' Resolved the same way as the icon's Href, one level above the page directory. All
            ' three stylesheet builders set both rel and type.
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            ' This is the second of four stylesheets added to the head. The order is EMRStyle,
            ' EMRPatientRecord, NSStyle and then the jQuery UI theme, and a later sheet overrides
            ' an earlier one on rules of equal specificity.
            link.Href = "../CSS/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/NSStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            ' Unlike the three stylesheet links above, this one sets no type attribute. With rel
            ' set to stylesheet, the browser still loads it as CSS.
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' As a server head control it becomes Page.Header. Page.Title and theme stylesheets
            ' write into that header, and setting Page.Title on a page with no server head throws.
            Dim pageHead As New HtmlHead("head")
            Dim pageTitle As HtmlTitle = __BuildControl__control3()
            Dim icon, emrStyle, patientRecordStyle, nsStyle, jqueryUiStyle As HtmlLink
            Dim parser As IParserAccessor = pageHead
            ' Children render in the order they are added. The title therefore comes first inside
            ' head, ahead of the icon link and the four stylesheets.
            parser.AddParsedSubObject(pageTitle)
            icon = __BuildControl__control4()
            parser.AddParsedSubObject(icon)
            emrStyle = __BuildControl__control5()
            parser.AddParsedSubObject(emrStyle)
            patientRecordStyle = __BuildControl__control6()
            parser.AddParsedSubObject(patientRecordStyle)
            nsStyle = __BuildControl__control7()
            parser.AddParsedSubObject(nsStyle)
            ' Stylesheets apply in the order added. The jQuery UI theme, added last, wins over the
            ' earlier sheets on rules of equal specificity.
            jqueryUiStyle = __BuildControl__control8()
            parser.AddParsedSubObject(jqueryUiStyle)
            ' The arguments are an offset and a length into the shared string resource. The slices
            ' run back to back in page order. This one covers 0 to 6714, and the divNoMH slice
            ' starts at 6714. The last slice, at 23223 with length 312, ends at 23535. Changing
            ' one length without shifting every later offset cuts off or repeats page markup.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 6714, True))
            Return pageHead
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlscripmanager1() As ScriptManager
            ' ASP.NET allows one ScriptManager per page. Adding a second one anywhere in the
            ' control tree throws during initialization.
            Dim manager As New ScriptManager()
            ' As in every named builder, the field is assigned before the control is configured
            ' and placed in the tree. Base class code therefore holds exactly this object, and
            ' anything it sets later applies to the control that renders.
            scripmanager1 = manager
            manager.ID = "scripmanager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidBilCounterpresent() As HtmlInputHidden
            ' The hidden input travels with the form. A value written into it by page script or by
            ' the base class returns on the next postback through hidBilCounterpresent.Value.
            Dim hidden As New HtmlInputHidden()
            hidBilCounterpresent = hidden
            ' Makes this page the control's owning template, which it uses to resolve relative
            ' URLs and reach page resources.
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidBilCounterpresent"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtpositiveExpiryDays() As HtmlInputText
            Dim input As New HtmlInputText()
            txtpositiveExpiryDays = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtpositiveExpiryDays"
            ' MaxLength 3 allows at most three characters, such as 999. Like the onkeypress
            ' filter, it acts only in the browser, so posted values can still hold any text.
            input.MaxLength = 3
            ' Returning the function's result lets it cancel the keypress by returning false.
            ' NumbersOnly must exist in the page's script, or every keypress raises a script
            ' error.
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            ' A fixed 55px width with right alignment keeps numbers lined up under each other. The
            ' age and weight fields use percentage widths instead, so they grow and shrink with
            ' their container.
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtHaemoupper() As HtmlInputText
            Dim input As New HtmlInputText()
            txtHaemoupper = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtHaemoupper"
            ' Five characters instead of three leave room for a value such as 12.50, provided the
            ' NumbersOnly handler lets the decimal point through.
            input.MaxLength = 5
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSbpUpperlimit() As HtmlInputText
            Dim input As New HtmlInputText()
            txtSbpUpperlimit = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtSbpUpperlimit"
            ' Three characters cap the typed value at 999. The other end of this range is
            ' txtSbpLowerLimit, which is built later and placed further down the panel.
            input.MaxLength = 3
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDbpUpperLimit() As HtmlInputText
            Dim input As New HtmlInputText()
            txtDbpUpperLimit = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtDbpUpperLimit"
            ' Uses the same three-character cap as the systolic field. txtDbpLowerLimit holds the
            ' other end of the range.
            input.MaxLength = 3
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTemperature() As HtmlInputText
            Dim input As New HtmlInputText()
            txtTemperature = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtTemperature"
            ' Five characters allow a value with a decimal part, such as 37.50 or 98.60, again
            ' only if NumbersOnly accepts the point.
            input.MaxLength = 5
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMinAge() As HtmlInputText
            Dim input As New HtmlInputText()
            txtMinAge = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtMinAge"
            ' A width of 9% is a share of the containing element, not a fixed size. This field and
            ' txtMaxAge therefore widen and narrow together.
            input.MaxLength = 3
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 9%; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMaxAge() As HtmlInputText
            Dim input As New HtmlInputText()
            txtMaxAge = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtMaxAge"
            input.MaxLength = 3
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 9%; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMinWeight() As HtmlInputText
            Dim input As New HtmlInputText()
            txtMinWeight = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtMinWeight"
            ' Six characters is the longest cap on the page, enough for a value such as 100.50.
            input.MaxLength = 6
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 10%; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtNegativeExpiryDays() As HtmlInputText
            Dim input As New HtmlInputText()
            txtNegativeExpiryDays = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtNegativeExpiryDays"
            ' Matches txtpositiveExpiryDays: the same three-character cap, width and keypress
            ' filter.
            input.MaxLength = 3
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtHemoLower() As HtmlInputText
            Dim input As New HtmlInputText()
            txtHemoLower = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtHemoLower"
            ' Five characters, like txtHaemoupper, so the lower and upper haemoglobin fields
            ' accept values of the same length.
            input.MaxLength = 5
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSbpLowerLimit() As HtmlInputText
            Dim input As New HtmlInputText()
            txtSbpLowerLimit = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtSbpLowerLimit"
            ' Counterpart of txtSbpUpperlimit, with the same cap of 999.
            input.MaxLength = 3
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDbpLowerLimit() As HtmlInputText
            Dim input As New HtmlInputText()
            txtDbpLowerLimit = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtDbpLowerLimit"
            ' Counterpart of txtDbpUpperLimit, with the same cap of 999.
            input.MaxLength = 3
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMaleWeightAbove55() As HtmlInputText
            Dim input As New HtmlInputText()
            txtMaleWeightAbove55 = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            ' This field and the next two are placed together after the 1367-character slice that
            ' starts at 16830. Each is capped at three characters, so the largest typed value is
            ' 999.
            input.ID = "txtMaleWeightAbove55"
            input.MaxLength = 3
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtMaleWeightBetween45To55() As HtmlInputText
            Dim input As New HtmlInputText()
            txtMaleWeightBetween45To55 = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtMaleWeightBetween45To55"
            input.MaxLength = 3
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFemaleWeightAbove45() As HtmlInputText
            Dim input As New HtmlInputText()
            txtFemaleWeightAbove45 = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtFemaleWeightAbove45"
            input.MaxLength = 3
            CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 55px; text-align: right;")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbDefaultBledType() As HtmlSelect
            ' No options are added here, unlike every other select on the page. It renders as an
            ' empty select until code adds items to cmbDefaultBledType. While it is empty,
            ' submitting the form posts no value for it.
            Dim combo As New HtmlSelect()
            cmbDefaultBledType = combo
            combo.TemplateControl = Me
            combo.ID = "cmbDefaultBledType"
            Return combo
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ListItem
            Dim item As New ListItem()
            item.Value = "AUTO"
            item.Text = "Automatic"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim item As New ListItem()
            item.Value = "TYPE1"
            item.Text = "Type 1"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim item As New ListItem()
            item.Value = "TYPE2"
            item.Text = "Type 2"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim item As New ListItem()
            item.Value = "TYPE3"
            item.Text = "Type 3"
            Return item
        End Function

        ''' <summary>
        ''' Posts AUTO, TYPE1, TYPE2 or TYPE3; the texts are for display only. With no item marked
        ''' selected, AUTO is the default shown.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbBagGenType() As HtmlSelect
            Dim combo As New HtmlSelect()
            cmbBagGenType = combo
            combo.TemplateControl = Me
            combo.Name = "select2"
            combo.ID = "cmbBagGenType"
            CType(combo, IAttributeAccessor).SetAttribute("style", "width: 91px;")
            ' The YesNo class is shared with the six Yes/No selects, so any stylesheet rule or
            ' script selector on .YesNo reaches this select too.
            CType(combo, IAttributeAccessor).SetAttribute("class", "YesNo")
            Dim autoItem As ListItem = __BuildControl__control10()
            Dim type1Item, type2Item, type3Item As ListItem
            Dim parser As IParserAccessor = combo
            parser.AddParsedSubObject(autoItem)
            type1Item = __BuildControl__control11()
            parser.AddParsedSubObject(type1Item)
            type2Item = __BuildControl__control12()
            parser.AddParsedSubObject(type2Item)
            type3Item = __BuildControl__control13()
            parser.AddParsedSubObject(type3Item)
            Return combo
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlspnBagFormatInfo() As HtmlGenericControl
            ' Rendered empty; any text it shows has to be set on spnBagFormatInfo. The negative
            ' top margin of 35px lifts it over the markup above it, so its position depends on
            ' that markup's height.
            Dim span As New HtmlGenericControl("span")
            spnBagFormatInfo = span
            span.TemplateControl = Me
            span.ID = "spnBagFormatInfo"
            CType(span, IAttributeAccessor).SetAttribute("style", "float: left; white-space: nowrap;" & vbCrLf & "                                    margin-top: -35px; color: rgba(137, 99, 99, 1);")
            Return span
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ListItem
            Dim item As New ListItem()
            item.Value = "Y"
            item.Text = "Yes"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbShowOnlyMarkedTech() As HtmlSelect
            Dim combo As New HtmlSelect()
            cmbShowOnlyMarkedTech = combo
            combo.TemplateControl = Me
            combo.Name = "cmbShowOnlyMarkedTech"
            ' A width of 52px matches the other Yes/No selects except cmbIssueAsService, which
            ' uses 14%.
            CType(combo, IAttributeAccessor).SetAttribute("style", "width: 52px;")
            combo.ID = "cmbShowOnlyMarkedTech"
            CType(combo, IAttributeAccessor).SetAttribute("class", "YesNo")
            Dim yesItem As ListItem = __BuildControl__control14()
            Dim noItem As ListItem
            Dim parser As IParserAccessor = combo
            parser.AddParsedSubObject(yesItem)
            noItem = __BuildControl__control15()
            parser.AddParsedSubObject(noItem)
            Return combo
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan1() As HtmlGenericControl
            Dim span As New HtmlGenericControl("span")
            ' Span1 and Span2 use the same style and are both rendered empty. Each is pulled 25px
            ' up and 95px to the right, next to the control placed just before it.
            Span1 = span
            span.TemplateControl = Me
            span.ID = "Span1"
            CType(span, IAttributeAccessor).SetAttribute("style", "float: left; white-space: nowrap; margin-left: 95px; margin-top: -25px;" & vbCrLf & "                                    color: rgba(137, 99, 99, 1);")
            Return span
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlOpCounter() As DropDownList
            ' A DropDownList rather than an HtmlSelect, so it takes part in themes and skins. No
            ' items are added here; they have to come from data binding or code on ddlOpCounter.
            Dim dropDown As New DropDownList()
            ddlOpCounter = dropDown
            dropDown.TemplateControl = Me
            ' Applies the page's style-sheet theme skin first, so any property set after this line
            ' overrides the skin.
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "ddlOpCounter"
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan2() As HtmlGenericControl
            Dim span As New HtmlGenericControl("span")
            ' Same style as Span1, placed after ddlOpCounter instead of after
            ' cmbShowOnlyMarkedTech.
            Span2 = span
            span.TemplateControl = Me
            span.ID = "Span2"
            CType(span, IAttributeAccessor).SetAttribute("style", "float: left; white-space: nowrap; margin-left: 95px; margin-top: -25px;" & vbCrLf & "                                    color: rgba(137, 99, 99, 1);")
            Return span
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ListItem
            Dim item As New ListItem()
            item.Value = "Y"
            item.Text = "Yes"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbDetailedTranfuseEnable() As HtmlSelect
            Dim combo As New HtmlSelect()
            cmbDetailedTranfuseEnable = combo
            combo.TemplateControl = Me
            combo.ID = "cmbDetailedTranfuseEnable"
            CType(combo, IAttributeAccessor).SetAttribute("style", "width: 52px;")
            CType(combo, IAttributeAccessor).SetAttribute("class", "YesNo")
            Dim yesItem As ListItem = __BuildControl__control16()
            Dim noItem As ListItem
            Dim parser As IParserAccessor = combo
            parser.AddParsedSubObject(yesItem)
            noItem = __BuildControl__control17()
            parser.AddParsedSubObject(noItem)
            Return combo
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDRPnoMhBBCounter() As DropDownList
            Dim dropDown As New DropDownList()
            ' Created only as a child of divNoMH, so it is built, shown and hidden together with
            ' that div.
            DRPnoMhBBCounter = dropDown
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "DRPnoMhBBCounter"
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivNoMH() As HtmlGenericControl
            ' As a server control, divNoMH can be dropped from the output by setting its Visible
            ' property to False. Hidden that way, it renders no markup at all, its dropdown
            ' included. A CSS display rule, by contrast, still sends the elements to the browser.
            Dim div As New HtmlGenericControl("div")
            divNoMH = div
            div.TemplateControl = Me
            div.ID = "divNoMH"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            Dim counterList As DropDownList
            Dim parser As IParserAccessor = div
            ' Starts at 6714, where the head slice ends (0 + 6714), and runs 352 characters to
            ' 7066, where the DivMultiTrans slice begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6714, 352, True))
            counterList = __BuildControlDRPnoMhBBCounter()
            parser.AddParsedSubObject(counterList)
            ' This closing div ends an element opened inside the 352-character slice. The slice
            ' and this literal have to stay paired, or the divs on the page no longer nest.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ListItem
            Dim item As New ListItem()
            item.Value = "Y"
            item.Text = "Yes"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            ' This list and SelInfectionParameter preselect No. The other Yes/No lists mark
            ' nothing selected, so the browser shows and posts their first option, Y.
            item.Selected = True
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMultiTransParameter() As HtmlSelect
            Dim combo As New HtmlSelect()
            MultiTransParameter = combo
            combo.ID = "MultiTransParameter"
            CType(combo, IAttributeAccessor).SetAttribute("style", "width: 52px;")
            CType(combo, IAttributeAccessor).SetAttribute("class", "YesNo")
            Dim yesItem As ListItem = __BuildControl__control18()
            Dim noItem As ListItem
            Dim parser As IParserAccessor = combo
            parser.AddParsedSubObject(yesItem)
            noItem = __BuildControl__control19()
            parser.AddParsedSubObject(noItem)
            Return combo
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivMultiTrans() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivMultiTrans = div
            div.TemplateControl = Me
            div.ID = "DivMultiTrans"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            ' The class bedshift_popup_rht is shared by DivMultiTrans, Div1, Div2 and Div3.
            ' divNoMH has only the width style.
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_rht")
            Dim combo As HtmlSelect
            Dim parser As IParserAccessor = div
            ' The slice starts at 7066, where divNoMH's slice ends (6714 + 352). Adding its
            ' length, 7066 + 329 = 7395, which is where Div1's slice begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7066, 329, True))
            combo = __BuildControlMultiTransParameter()
            parser.AddParsedSubObject(combo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As ListItem
            Dim item As New ListItem()
            item.Value = "Y"
            item.Text = "Yes"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            ' Preselects No, as MultiTransParameter does. Each list builds its own ListItem
            ' objects, so this Selected flag affects no other list.
            item.Selected = True
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSelInfectionParameter() As HtmlSelect
            Dim combo As New HtmlSelect()
            SelInfectionParameter = combo
            combo.ID = "SelInfectionParameter"
            CType(combo, IAttributeAccessor).SetAttribute("style", "width: 52px;")
            CType(combo, IAttributeAccessor).SetAttribute("class", "YesNo")
            Dim yesItem As ListItem = __BuildControl__control20()
            Dim noItem As ListItem
            Dim parser As IParserAccessor = combo
            parser.AddParsedSubObject(yesItem)
            noItem = __BuildControl__control21()
            parser.AddParsedSubObject(noItem)
            Return combo
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDiv1() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Div1 = div
            div.TemplateControl = Me
            div.ID = "Div1"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_rht")
            Dim combo As HtmlSelect
            Dim parser As IParserAccessor = div
            ' 7395 + 327 = 7722, the start of Div2's slice.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7395, 327, True))
            combo = __BuildControlSelInfectionParameter()
            parser.AddParsedSubObject(combo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlPatientType() As DropDownList
            Dim dropDown As New DropDownList()
            ddlPatientType = dropDown
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "ddlPatientType"
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDiv2() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Div2 = div
            div.TemplateControl = Me
            div.ID = "Div2"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_rht")
            Dim patientTypeList As DropDownList
            Dim parser As IParserAccessor = div
            ' 7722 + 335 = 8057, the start of Div3's slice.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7722, 335, True))
            patientTypeList = __BuildControlddlPatientType()
            parser.AddParsedSubObject(patientTypeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As ListItem
            Dim item As New ListItem()
            item.Value = "Y"
            item.Text = "Yes"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlSendOtp() As HtmlSelect
            Dim combo As New HtmlSelect()
            ddlSendOtp = combo
            ' An HtmlSelect with fixed Y and N options, built like the other Yes/No selects.
            ' Neither option is preselected.
            combo.ID = "ddlSendOtp"
            CType(combo, IAttributeAccessor).SetAttribute("style", "width: 52px;")
            CType(combo, IAttributeAccessor).SetAttribute("class", "YesNo")
            Dim yesItem As ListItem = __BuildControl__control22()
            Dim noItem As ListItem
            Dim parser As IParserAccessor = combo
            parser.AddParsedSubObject(yesItem)
            noItem = __BuildControl__control23()
            parser.AddParsedSubObject(noItem)
            Return combo
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDiv3() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Div3 = div
            div.TemplateControl = Me
            div.ID = "Div3"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_rht")
            Dim combo As HtmlSelect
            Dim parser As IParserAccessor = div
            ' 8057 + 345 = 8402, where the repeater's header slice starts.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8057, 345, True))
            combo = __BuildControlddlSendOtp()
            parser.AddParsedSubObject(combo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>" & vbCrLf & "                            "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDRPhospital() As DropDownList
            Dim dropDown As New DropDownList()
            DRPhospital = dropDown
            dropDown.TemplateControl = Me
            ' Skins are matched by control type and SkinID, not by ID. Setting the ID after the
            ' skin therefore does not change which skin applies.
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "DRPhospital"
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDRPBBCounter() As DropDownList
            Dim dropDown As New DropDownList()
            DRPBBCounter = dropDown
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "DRPBBCounter"
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnBBCounterAdd() As HtmlInputButton
            ' As type=button, it never submits the form by itself.
            Dim addButton As New HtmlInputButton()
            btnBBCounterAdd = addButton
            addButton.TemplateControl = Me
            addButton.Name = "btnBBCounterAdd"
            CType(addButton, IAttributeAccessor).SetAttribute("type", "button")
            addButton.ID = "btnBBCounterAdd"
            CType(addButton, IAttributeAccessor).SetAttribute("title", "Click to add counter")
            ' Value is the caption shown on the button. An input of type button never submits the
            ' form, so its value is not posted in a normal form submission.
            addButton.Value = "Add"
            CType(addButton, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(addButton, IAttributeAccessor).SetAttribute("style", "margin-top: 2px; width: 50px;")
            Return addButton
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The header slice runs 8402 + 1403 = 9805, where the counter panel's first slice
            ' begins. The header is instantiated once each time the repeater is data-bound, not
            ' once per row.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8402, 1403, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As DataBoundLiteralControl
            ' Two static strings around one data-bound slot. A row renders as static string 0,
            ' then the row number, then static string 1.
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Opens the row and a centred first cell. The row number is written between this
            ' string and static string 1.
            literal.SetStaticString(0, vbCrLf & "                                                    <tr class="""">" & vbCrLf & "                                                        <td style=""text-align: center;"">" & vbCrLf & "                                                            ")
            ' Closes the number cell and opens the hospital cell, where the item template then
            ' adds lblHospital and hidHospital.
            literal.SetStaticString(1, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""text-align: left;"">" & vbCrLf & "                                                            ")
            ' The item template builds a fresh literal for every row, so one handler is attached
            ' per row.
            AddHandler literal.DataBinding, AddressOf __DataBind__control27
            Return literal
        End Function

        ''' <summary>
        ''' Runs only while rptHospitalCounters is being data-bound. On a postback without a new
        ''' DataBind, the repeater rebuilds its rows from view state and this handler is not called.
        ''' The row numbers shown then come from the saved state.
        ''' </summary>
        Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' The cast assumes this literal lives in the rptHospitalCounters item template. Placed
            ' anywhere else, its binding container is not a RepeaterItem and the cast throws.
            container = CType(literal.BindingContainer, RepeaterItem)
            ' ItemIndex is zero-based, so the first row shows 1 and the fifth shows 5. The result
            ' fills the single bound slot between static strings 0 and 1.
            literal.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As Label
            Dim hospitalLabel As New Label()
            hospitalLabel.TemplateControl = Me
            hospitalLabel.ApplyStyleSheetSkin(Me)
            ' The same IDs repeat on every row. Each RepeaterItem is its own naming container, so
            ' client IDs stay unique, and FindControl has to be called on the item rather than the
            ' page.
            hospitalLabel.ID = "lblHospital"
            AddHandler hospitalLabel.DataBinding, AddressOf __DataBinding__control28
            Return hospitalLabel
        End Function

        ''' <summary>
        ''' The hospital text is fixed at binding time. The label then keeps it in its view state
        ''' across postbacks that do not rebind.
        ''' </summary>
        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim hospitalLabel As Label = CType(sender, Label)
            container = CType(hospitalLabel.BindingContainer, RepeaterItem)
            ' DataItem is indexed by column name at run time, so each bound row must expose
            ' MHC_DESC. A DBNull or Nothing value shows as an empty label.
            hospitalLabel.Text = Convert.ToString(container.DataItem("MHC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim hospitalHidden As New HtmlInputHidden()
            hospitalHidden.TemplateControl = Me
            ' Every row gets its own hidHospital, inside its own RepeaterItem. On postback, each
            ' row's value has to be read from the control found in that row's item.
            hospitalHidden.ID = "hidHospital"
            CType(hospitalHidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hospitalHidden.DataBinding, AddressOf __DataBinding__control29
            Return hospitalHidden
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim hospitalHidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(hospitalHidden.BindingContainer, RepeaterItem)
            ' The hidden field posts the MH_CODE of the row back with the form, while the label
            ' beside it shows only the description.
            hospitalHidden.Value = Convert.ToString(container.DataItem("MH_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As Label
            Dim counterLabel As New Label()
            counterLabel.TemplateControl = Me
            counterLabel.ApplyStyleSheetSkin(Me)
            counterLabel.ID = "lblCounter"
            AddHandler counterLabel.DataBinding, AddressOf __DataBinding__control30
            Return counterLabel
        End Function

        ''' <summary>
        ''' Reads BCC_DESC from the same row object that supplied MHC_DESC and MH_CODE. A data
        ''' source for this repeater therefore needs all five columns read here: MHC_DESC, MH_CODE,
        ''' BCC_DESC, OU_CODE and Checked.
        ''' </summary>
        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim counterLabel As Label = CType(sender, Label)
            container = CType(counterLabel.BindingContainer, RepeaterItem)
            counterLabel.Text = Convert.ToString(container.DataItem("BCC_DESC"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As HtmlInputHidden
            Dim counterHidden As New HtmlInputHidden()
            counterHidden.TemplateControl = Me
            counterHidden.ID = "hidCounter"
            CType(counterHidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler counterHidden.DataBinding, AddressOf __DataBinding__control31
            Return counterHidden
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim counterHidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(counterHidden.BindingContainer, RepeaterItem)
            ' Posts the OU_CODE of the row, paired with the BCC_DESC text shown in lblCounter.
            counterHidden.Value = Convert.ToString(container.DataItem("OU_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlInputCheckBox
            ' An HTML checkbox posts a value only when it is ticked. On postback, an unticked
            ' chkDMaking therefore reads Checked as False; there is no separate value for No.
            Dim makingCheck As New HtmlInputCheckBox()
            makingCheck.TemplateControl = Me
            makingCheck.ID = "chkDMaking"
            CType(makingCheck, IAttributeAccessor).SetAttribute("class", "chk")
            CType(makingCheck, IAttributeAccessor).SetAttribute("type", "checkbox")
            AddHandler makingCheck.DataBinding, AddressOf __DataBinding__control32
            Return makingCheck
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim makingCheck As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            container = CType(makingCheck.BindingContainer, RepeaterItem)
            ' Unlike the text bindings, CBool has no empty fallback. The Checked column must hold
            ' a value convertible to Boolean: DBNull throws InvalidCastException, and Nothing
            ' gives False.
            makingCheck.Checked = CBool(container.DataItem("Checked"))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control26(ByVal __ctrl As Control)
            ' Each row gets four cells in this order: row number, hospital label with its hidden
            ' code, counter label with its hidden code, and the checkbox. The header slice has to
            ' describe the same four columns for the table to line up.
            Dim rowStart As DataBoundLiteralControl = __BuildControl__control27()
            Dim hospitalLabel As Label
            Dim hospitalHidden As HtmlInputHidden
            Dim counterLabel As Label
            Dim counterHidden As HtmlInputHidden
            Dim makingCheck As HtmlInputCheckBox
            Dim parser As IParserAccessor = __ctrl
            ' Controls and literals alternate from here on. The literals after rowStart carry the
            ' td tags that close one cell and open the next, which rowStart's two static strings
            ' do not cover.
            parser.AddParsedSubObject(rowStart)
            hospitalLabel = __BuildControl__control28()
            parser.AddParsedSubObject(hospitalLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            hospitalHidden = __BuildControl__control29()
            parser.AddParsedSubObject(hospitalHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""text-align: left;"">" & vbCrLf & "                                                            "))
            counterLabel = __BuildControl__control30()
            parser.AddParsedSubObject(counterLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            counterHidden = __BuildControl__control31()
            parser.AddParsedSubObject(counterHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""text-align: center;"">" & vbCrLf & "                                                            "))
            makingCheck = __BuildControl__control32()
            parser.AddParsedSubObject(makingCheck)
            ' Closes the checkbox cell and the row, so each item renders as exactly one complete
            ' tr.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                    </tr>" & vbCrLf & "                                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The footer only closes the table, so the header slice (8402, 1403 characters) has to
            ' keep opening it. Each item row is a tr placed between the two.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptHospitalCounters() As Repeater
            Dim counterRepeater As New Repeater()
            rptHospitalCounters = counterRepeater
            counterRepeater.TemplateControl = Me
            ' CompiledTemplateBuilder calls the given method each time the template is
            ' instantiated. That is once for the header and once for the footer per binding, and
            ' once per data row for the item. With an empty data source, only the header and
            ' footer render, giving a table with no body rows.
            counterRepeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control25))
            counterRepeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control26))
            counterRepeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control33))
            ' The repeater is a naming container, so each row's controls get prefixed unique IDs.
            ' The header takes ctl00, so the first row's label has a UniqueID ending in
            ' ctl01$lblHospital, and the second row's ends in ctl02$lblHospital.
            counterRepeater.ID = "rptHospitalCounters"
            Return counterRepeater
        End Function

        ''' <summary>
        ''' Lays out the counter panel: hospital list, counter list, Add button, then the repeater
        ''' holding one row per hospital and counter.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim hospitalList, counterList As DropDownList
            Dim addButton As HtmlInputButton
            Dim counterRepeater As Repeater
            Dim parser As IParserAccessor = __ctrl
            ' 9805 + 448 = 10253, the start of the slice that follows the hospital list.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9805, 448, True))
            hospitalList = __BuildControlDRPhospital()
            parser.AddParsedSubObject(hospitalList)
            ' 10253 + 748 = 11001, the start of the slice that follows the Add button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10253, 748, True))
            counterList = __BuildControlDRPBBCounter()
            parser.AddParsedSubObject(counterList)
            ' Closes a div opened inside the 748-character slice, so the Add button is placed
            ' after that div rather than inside it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & "                                        "))
            addButton = __BuildControlbtnBBCounterAdd()
            parser.AddParsedSubObject(addButton)
            ' 11001 + 554 = 11555, the first offset used by the parameter panel's builder. This is
            ' therefore the last slice taken inside the counter panel.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11001, 554, True))
            counterRepeater = __BuildControlrptHospitalCounters()
            parser.AddParsedSubObject(counterRepeater)
            ' Closes two divs opened by the earlier slices of this template, so those slices and
            ' this literal have to stay matched.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & "                                    </div>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdHsptlCuntr() As UpdatePanel
            Dim panel As New UpdatePanel()
            ' Like UpdParameter, this panel sets neither UpdateMode nor triggers, so it keeps the
            ' defaults. Being nested, it is re-rendered whenever UpdParameter is.
            UpdHsptlCuntr = panel
            ' Template contents are built only when the panel instantiates its template. Until
            ' then DRPhospital, DRPBBCounter, btnBBCounterAdd and rptHospitalCounters stay
            ' Nothing.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control24))
            If TypeOf CObj(panel) Is IAttributeAccessor Then CType(CObj(panel), IAttributeAccessor).SetAttribute("style", "width: 98%;")
            panel.ID = "UpdHsptlCuntr"
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivHaveMH() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            ' Together with divNoMH, this gives code two server-side containers it can show or
            ' hide independently. Hiding divHaveMH also removes the Default Bill Counters heading
            ' and the bordered box, because both are literals inside it.
            divHaveMH = div
            div.TemplateControl = Me
            div.ID = "divHaveMH"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; margin-left: -10px;")
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = div
            ' The min-height of 175px keeps the bordered box at a fixed minimum size even while
            ' the repeater has no rows.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <h2 class="" LGBorder"">" & vbCrLf & "                            Default Bill Counters</h2>" & vbCrLf & "                        <div style=""min-height: 175px;"" class=""PTab LGBorder"">" & vbCrLf & "                            "))
            ' UpdHsptlCuntr is nested inside UpdParameter, so a refresh of the outer panel
            ' re-renders the counter section too.
            panel = __BuildControlUpdHsptlCuntr()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As ListItem
            Dim item As New ListItem()
            item.Value = "Y"
            item.Text = "Yes"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As ListItem
            Dim item As New ListItem()
            item.Value = "N"
            item.Text = "No"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlcmbIssueAsService() As HtmlSelect
            Dim combo As New HtmlSelect()
            cmbIssueAsService = combo
            combo.TemplateControl = Me
            combo.ID = "cmbIssueAsService"
            CType(combo, IAttributeAccessor).SetAttribute("class", "YesNo")
            ' A width of 14% makes this the only Yes/No select sized relative to its container;
            ' the others are a fixed 52px.
            CType(combo, IAttributeAccessor).SetAttribute("style", "width: 14%;")
            Dim yesItem As ListItem = __BuildControl__control34()
            Dim noItem As ListItem
            Dim parser As IParserAccessor = combo
            parser.AddParsedSubObject(yesItem)
            noItem = __BuildControl__control35()
            parser.AddParsedSubObject(noItem)
            Return combo
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHidBilCounter() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            ' HidBilCounter and hidBilCounterpresent are separate fields with separate inputs.
            ' This one sits near the end of the panel, between the slices that end at 23223 and
            ' just before btSave.
            HidBilCounter = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "HidBilCounter"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim saveButton As New Button()
            btSave = saveButton
            saveButton.TemplateControl = Me
            ' Unlike btnBBCounterAdd, a Button renders a submit input and posts the form. Because
            ' SupportAutoEvents is False, its Click reaches the base class only through Handles or
            ' AddHandler.
            saveButton.ApplyStyleSheetSkin(Me)
            saveButton.ID = "btSave"
            saveButton.Text = "Save [Alt+S]"
            saveButton.ToolTip = "Click to save"
            saveButton.CssClass = "NewButton"
            ' HTML attribute names are case-insensitive, so the browser reads Style as style.
            CType(saveButton, IAttributeAccessor).SetAttribute("Style", "padding: 5px; height: 37px; width: 100px; float: right;" & vbCrLf & "                            margin-right: 4px;")
            Return saveButton
        End Function

        ''' <summary>
        ''' Builds the UpdParameter content in page order. Each input is added between the markup
        ''' slices that surround it, so moving a control means moving its neighbouring slices with
        ''' it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' 11555 + 1088 = 12643, the next offset used in this method.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11555, 1088, True))
            Dim counterPresent As HtmlInputHidden = __BuildControlhidBilCounterpresent()
            parser.AddParsedSubObject(counterPresent)
            ' Plain LiteralControl strings do not use resource offsets. The slice after
            ' positiveExpiry starts at 12643, exactly where the previous slice ended, even though
            ' this literal lies between the two.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""bedshift_popup_txt2"" style=""border: none;"">" & vbCrLf & "                                "))
            Dim positiveExpiry As HtmlInputText = __BuildControltxtpositiveExpiryDays()
            parser.AddParsedSubObject(positiveExpiry)
            ' 12643 + 421 = 13064, the start of the slice before the systolic upper limit.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12643, 421, True))
            Dim haemoUpper As HtmlInputText = __BuildControltxtHaemoupper()
            parser.AddParsedSubObject(haemoUpper)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13064, 392, True))
            Dim sbpUpper As HtmlInputText = __BuildControltxtSbpUpperlimit()
            parser.AddParsedSubObject(sbpUpper)
            ' The two 392-character slices before the blood pressure upper limits run 13064 to
            ' 13456 and 13456 to 13848.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13456, 392, True))
            Dim dbpUpper As HtmlInputText = __BuildControltxtDbpUpperLimit()
            parser.AddParsedSubObject(dbpUpper)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13848, 384, True))
            Dim temperature As HtmlInputText = __BuildControltxtTemperature()
            parser.AddParsedSubObject(temperature)
            ' 14232 + 684 = 14916, where the slice before txtMinWeight starts.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14232, 684, True))
            Dim minAge As HtmlInputText = __BuildControltxtMinAge()
            parser.AddParsedSubObject(minAge)
            ' Puts txtMaxAge on the same line as txtMinAge, with the word Maximum between them.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                &nbsp;Maximum&nbsp;"))
            Dim maxAge As HtmlInputText = __BuildControltxtMaxAge()
            parser.AddParsedSubObject(maxAge)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14916, 283, True))
            Dim minWeight As HtmlInputText = __BuildControltxtMinWeight()
            parser.AddParsedSubObject(minWeight)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15199, 426, True))
            Dim negativeExpiry As HtmlInputText = __BuildControltxtNegativeExpiryDays()
            parser.AddParsedSubObject(negativeExpiry)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15625, 421, True))
            Dim hemoLower As HtmlInputText = __BuildControltxtHemoLower()
            parser.AddParsedSubObject(hemoLower)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16046, 392, True))
            Dim sbpLower As HtmlInputText = __BuildControltxtSbpLowerLimit()
            parser.AddParsedSubObject(sbpLower)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16438, 392, True))
            Dim dbpLower As HtmlInputText = __BuildControltxtDbpLowerLimit()
            parser.AddParsedSubObject(dbpLower)
            ' At 1367 characters, this is the longest slice in this panel. It runs from 16830 to
            ' 18197, right before the male weight field.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16830, 1367, True))
            Dim maleAbove55 As HtmlInputText = __BuildControltxtMaleWeightAbove55()
            parser.AddParsedSubObject(maleAbove55)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18197, 452, True))
            Dim maleBetween45To55 As HtmlInputText = __BuildControltxtMaleWeightBetween45To55()
            parser.AddParsedSubObject(maleBetween45To55)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18649, 553, True))
            Dim femaleAbove45 As HtmlInputText = __BuildControltxtFemaleWeightAbove45()
            parser.AddParsedSubObject(femaleAbove45)
            ' 19202 + 803 = 20005, the start of the slice that follows cmbDefaultBledType.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19202, 803, True))
            Dim defaultBledType As HtmlSelect = __BuildControlcmbDefaultBledType()
            parser.AddParsedSubObject(defaultBledType)
            ' 20005 + 340 = 20345, where the slice after cmbBagGenType begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20005, 340, True))
            Dim bagGenType As HtmlSelect = __BuildControlcmbBagGenType()
            parser.AddParsedSubObject(bagGenType)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20345, 358, True))
            Dim bagFormatInfo As HtmlGenericControl = __BuildControlspnBagFormatInfo()
            parser.AddParsedSubObject(bagFormatInfo)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20703, 468, True))
            Dim showOnlyMarkedTech As HtmlSelect = __BuildControlcmbShowOnlyMarkedTech()
            parser.AddParsedSubObject(showOnlyMarkedTech)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim firstSpan As HtmlGenericControl = __BuildControlSpan1()
            parser.AddParsedSubObject(firstSpan)
            ' 21171 + 349 = 21520, the start of the slice after ddlOpCounter.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21171, 349, True))
            Dim opCounter As DropDownList = __BuildControlddlOpCounter()
            parser.AddParsedSubObject(opCounter)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim secondSpan As HtmlGenericControl = __BuildControlSpan2()
            parser.AddParsedSubObject(secondSpan)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21520, 460, True))
            Dim detailedTransfuse As HtmlSelect = __BuildControlcmbDetailedTranfuseEnable()
            parser.AddParsedSubObject(detailedTransfuse)
            ' Closes a div and adds an empty div with class Clear before divNoMH. The same closing
            ' pattern repeats between each of the option divs that follow.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            <div class=""Clear"">" & vbCrLf & "                            </div>" & vbCrLf & "                            "))
            Dim noMhDiv As HtmlGenericControl = __BuildControldivNoMH()
            parser.AddParsedSubObject(noMhDiv)
            ' The HTML comment inside this string is part of the literal. It is sent to the
            ' browser with the output, not removed on the server.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""Clear"">" & vbCrLf & "                            </div>" & vbCrLf & "                            <!--Multi Transfusion raction prameter -->" & vbCrLf & "                            "))
            Dim multiTransDiv As HtmlGenericControl = __BuildControlDivMultiTrans()
            parser.AddParsedSubObject(multiTransDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""Clear"">" & vbCrLf & "                            </div>" & vbCrLf & "                            "))
            Dim infectionDiv As HtmlGenericControl = __BuildControlDiv1()
            parser.AddParsedSubObject(infectionDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""Clear"">" & vbCrLf & "                            </div>" & vbCrLf & "                            "))
            Dim patientTypeDiv As HtmlGenericControl = __BuildControlDiv2()
            parser.AddParsedSubObject(patientTypeDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""Clear"">" & vbCrLf & "                            </div>" & vbCrLf & "                            " & vbCrLf & "                            "))
            Dim sendOtpDiv As HtmlGenericControl = __BuildControlDiv3()
            parser.AddParsedSubObject(sendOtpDiv)
            ' Closes two divs, ending the parameter area before divHaveMH and its counter panel
            ' are added.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""Clear"">" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
            Dim haveMhDiv As HtmlGenericControl = __BuildControldivHaveMH()
            parser.AddParsedSubObject(haveMhDiv)
            ' 21980 + 640 = 22620, the start of the slice that follows cmbIssueAsService.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21980, 640, True))
            Dim issueAsService As HtmlSelect = __BuildControlcmbIssueAsService()
            parser.AddParsedSubObject(issueAsService)
            ' 22620 + 603 = 23223, the start of the final slice before btSave.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22620, 603, True))
            Dim billCounter As HtmlInputHidden = __BuildControlHidBilCounter()
            parser.AddParsedSubObject(billCounter)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23223, 312, True))
            ' btSave sits inside UpdParameter. Its click therefore posts back asynchronously, and
            ' only the panel content is re-rendered.
            Dim saveButton As Button = __BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            ' Closes the remaining divs opened by this template's slices, so the template's markup
            ' is balanced on its own.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                    " & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdParameter() As UpdatePanel
            Dim panel As New UpdatePanel()
            ' Neither UpdateMode nor triggers are set, so the UpdatePanel defaults apply. The
            ' panel refreshes on every asynchronous postback, and postbacks from controls inside
            ' it are asynchronous.
            UpdParameter = panel
            ' The same holds here: every field from hidBilCounterpresent through btSave is
            ' assigned only once this template is instantiated.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            If TypeOf CObj(panel) Is IAttributeAccessor Then CType(CObj(panel), IAttributeAccessor).SetAttribute("style", "width: 99%; height: 100%; box-sizing: border-box; margin-top: 0px !important;")
            panel.ID = "UpdParameter"
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            ' The ScriptManager, update panels and all posting controls sit inside this one server
            ' form.
            Dim pageForm As New HtmlForm()
            ' A page can hold only one visible server form; a second one would throw while the
            ' page renders.
            form1 = pageForm
            pageForm.ID = "form1"
            Dim manager As ScriptManager
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = pageForm
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ' The ScriptManager is added to the form ahead of UpdParameter. The update panels need
            ' it on the page, inside the server form, or they fail at initialization.
            manager = __BuildControlscripmanager1()
            parser.AddParsedSubObject(manager)
            ' SummaryDiv is plain markup, so server code cannot reach it by ID. Its fixed height
            ' of 535px and its border frame the area that UpdParameter renders into.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""SummaryDiv"" style=""width: 100%; height: 535px; box-sizing: border-box; margin-top: 36px;" & vbCrLf & "        padding: 3px; border: 1px solid lightgray;"">" & vbCrLf & "        "))
            panel = __BuildControlUpdParameter()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Return pageForm
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As bloodbank_bloodbankparametersetting_aspx)
            ' Restores the browser's scroll position after full postbacks.
            __ctrl.MaintainScrollPositionOnPostBack = True
            ' Runs before any control is created. Culture set by an InitializeCulture override is
            ' therefore already in effect for the CultureInfo.CurrentCulture conversions in the
            ' repeater bindings.
            InitializeCulture()
            Dim pageHead As HtmlHead
            Dim pageForm As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' Added first so that the doctype opens the output, ahead of the head and body.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            ' The head is built and added before the body literal and the form, matching the order
            ' of the rendered document.
            pageHead = __BuildControl__control2()
            parser.AddParsedSubObject(pageHead)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            pageForm = __BuildControlform1()
            parser.AddParsedSubObject(pageForm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base call runs first. The resource pointer, tree build, file dependencies and
            ' input validation then follow in that order.
            MyBase.FrameworkInitialize()
            ' Points the literal controls at the resource loaded in the constructor. This must run
            ' before __BuildControlTree, because every CreateResourceBasedLiteralControl call in
            ' the tree reads its markup from this resource by offset.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Registers the markup and code file paths collected in the constructor with this
            ' response.
            AddWrappedFileDependencies(__fileDependencies)
            ' Switches on request validation. From here on, reading Form, QueryString or Cookies
            ' values that look like markup raises HttpRequestValidationException, on partial
            ' postbacks from the update panels as well.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Identifies this page type. ASP.NET mixes the value into view-state validation, so
            ' view state posted from a different page type is rejected.
            Return -1725196394
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
