' Builds the server control tree for a print-preview page of a patient's physical examination and
' treatment plan. The page is an XHTML shell whose head links six stylesheets and whose form holds
' a title span, a patient header block and an entry block of ten labelled slots. The constructor
' loads a shared string resource and a file-dependency list once per type. FrameworkInitialize
' then points the page at that resource, calls __BuildControlTree, registers the dependencies and
' turns on request validation. __BuildControlTree nests the builder methods top-down (head, form,
' print area, entry block), and each builder for an element with an ID also stores its control in
' the member of that name so server code can fill it. Static markup comes from inline
' LiteralControls or from fixed slices of the string resource, and the order of AddParsedSubObject
' calls is the render order.
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
    ''' <summary>
    ''' Page class for ~/NS/PhysExamTreatmentPlan.aspx; it defines no event handlers, and everything
    ''' it adds is markup assembly and framework setup on top of NS_Default.
    ''' </summary>
    <CompilerGlobalScope()>
    Public Class ns_physexamtreatmentplan_aspx
        Inherits NS_Default

        ''' <summary>
        ''' Set to True only after the first constructor has filled the two shared fields below, so
        ''' later instances skip the resource read and the dependency wrapping.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' String resource shared by all instances; FrameworkInitialize hands it to
        ''' SetStringResourcePointer, and every CreateResourceBasedLiteralControl call reads its
        ''' static markup from it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the .aspx and .vb paths, built once and registered on every instance in
        ''' FrameworkInitialize as the page's file dependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' App-relative path the page answers to; it is also the first entry in the dependency
            ' list built below.
            Me.AppRelativeVirtualPath = "~/NS/PhysExamTreatmentPlan.aspx"
            ' Shared state is filled by whichever instance is constructed first, and the flag is
            ' set only after both shared fields have been assigned.
            If Not __initialized Then
                ' Read once per type; FrameworkInitialize later passes it to
                ' SetStringResourcePointer with offset 0.
                __stringResource = Me.ReadStringResource()
                ' VB sizes arrays by upper bound, so dependencies(1) has two slots, indexes 0 and
                ' 1.
                Dim dependencies(1) As String
                dependencies(0) = "~/NS/PhysExamTreatmentPlan.aspx"
                dependencies(1) = "~/NS/PhysExamTreatmentPlan.aspx.vb"
                ' GetWrappedFileDependencies turns the path array into the object kept in
                ' __fileDependencies, which AddWrappedFileDependencies consumes on each instance.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 is about 347 days (30000000 / 86400); it is
            ' assigned on every construction, not only the first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not attached by method name; any
        ''' handler has to be wired explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Title element with no children, so it renders empty unless its text is set at runtime.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Return ctrl
        End Function

        ''' <summary>
        ''' First of six stylesheet links, all built the same way: Href plus rel and type written as
        ''' raw attributes. The ../ prefix is relative to the page under ~/NS/, so these paths point
        ''' to folders at the application root.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/bluestyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../CSS/StyleReport.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/NSStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim ctrl As New HtmlLink()
            ' Added last among the six links, so its rules win over rules of equal specificity in
            ' the five sheets linked before it.
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Assembles the head in a fixed order: the title, the six links in sequence, then a
        ''' resource slice. Reordering the link calls can change which stylesheet rules win and so
        ''' how the printout looks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' The constructor argument is the tag name the head element renders with.
            Dim ctrl As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim link1, link2, link3, link4, link5, link6 As HtmlLink
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(title)
            link1 = __BuildControl__control4()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control5()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control6()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control7()
            parser.AddParsedSubObject(link4)
            link5 = __BuildControl__control8()
            parser.AddParsedSubObject(link5)
            link6 = __BuildControl__control9()
            parser.AddParsedSubObject(link6)
            ' Static head markup from the string resource at offset 0, length 698; it ends at 698,
            ' exactly where the first slice used by PrintAreaDiv begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 698, True))
            Return ctrl
        End Function

        ''' <summary>
        ''' Span for the page heading; its only child is the literal Print Preview, which is what
        ''' renders unless server code replaces the span's content.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlspTitle() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("span")
            spTitle = ctrl
            ctrl.ID = "spTitle"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl("Print Preview"))
            Return ctrl
        End Function

        ''' <summary>
        ''' Header value slot whose starting content is the literal *** with surrounding whitespace;
        ''' setting InnerHtml or InnerText on the div clears its child controls, so that literal is
        ''' replaced. The next four slots, and the patient name slot, follow the same pattern.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_pId() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divLbl_pId = ctrl
            ctrl.ID = "divLbl_pId"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' The line breaks and indentation in the literal collapse to single spaces in HTML, so
            ' only the asterisks show.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        ***" & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_IpNo() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divLbl_IpNo = ctrl
            ctrl.ID = "divLbl_IpNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        ***" & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_Doctor() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_Doctor = ctrl
            ctrl.ID = "div_Doctor"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        ***" & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divLbl_PatientName = ctrl
            ctrl.ID = "divLbl_PatientName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' This slot's starting literal holds two placeholders, the second inside a nested
            ' span, and both are one LiteralControl. That inner span is plain text, not a server
            ' control, so it cannot be reached by ID and is replaced along with the rest.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        *** , &nbsp; <span>***</span>" & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divLbl_AdmitDate = ctrl
            ctrl.ID = "divLbl_AdmitDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        ***" & vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_BedNo() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divLbl_BedNo = ctrl
            ctrl.ID = "divLbl_BedNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        ***" & vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' First entry section; this div and the eight others through div_docName start with only a
        ''' line break and indentation, so each renders empty unless content is written into it at
        ''' runtime.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_prsntComplaint() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_prsntComplaint = ctrl
            ctrl.ID = "div_prsntComplaint"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "div_SubCuntent")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_History() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_History = ctrl
            ctrl.ID = "div_History"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "div_SubCuntent")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_vitalSign() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_vitalSign = ctrl
            ctrl.ID = "div_vitalSign"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "div_SubCuntent")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_GenExam() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_GenExam = ctrl
            ctrl.ID = "div_GenExam"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "div_SubCuntent")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_LExm() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_LExm = ctrl
            ctrl.ID = "div_LExm"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "div_SubCuntent")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_AssemtDiag() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_AssemtDiag = ctrl
            ctrl.ID = "div_AssemtDiag"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "div_SubCuntent")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_admisPtPlan() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_admisPtPlan = ctrl
            ctrl.ID = "div_admisPtPlan"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "div_SubCuntent")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_AproxCost() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_AproxCost = ctrl
            ctrl.ID = "div_AproxCost"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "div_SubCuntent")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_docName() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_docName = ctrl
            ctrl.ID = "div_docName"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "div_SubCuntent")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Styled inline, unlike the section divs, so it sits on the same line as the inline Date
        ''' label added just before it in Div_Entry.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldiv_date() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            div_date = ctrl
            ctrl.ID = "div_date"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:inline")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the entry block as alternating static headings and server divs: each literal
        ''' closes the previous section with a Clear div and opens the next div_SubTitle heading,
        ''' and the matching section div follows it. Section order comes from the call order, not
        ''' the local declarations, so dateDiv is declared second but added last.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlDiv_Entry() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div_Entry = ctrl
            ctrl.ID = "Div_Entry"
            ' Locals only hold each built div long enough to add it; the member fields set inside
            ' the builders are what server code uses.
            Dim complaintDiv, dateDiv, historyDiv, vitalSignDiv, genExamDiv, localExamDiv, diagnosisDiv, carePlanDiv, costDiv, docNameDiv As HtmlGenericControl
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' The first literal has no Clear div, since no section precedes the present complaint
            ' heading.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf &
                "                    <div class=""div_SubTitle"">" & vbCrLf &
                "                    PRESENT COMPLAINT" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            complaintDiv = __BuildControldiv_prsntComplaint()
            parser.AddParsedSubObject(complaintDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf & vbCrLf &
                "                    <div class=""div_SubTitle"">" & vbCrLf &
                "                    HISTORY" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            historyDiv = __BuildControldiv_History()
            parser.AddParsedSubObject(historyDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf & vbCrLf &
                "                    <div class=""div_SubTitle"">" & vbCrLf &
                "                    PHYSICAL EXAMINATION" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            vitalSignDiv = __BuildControldiv_vitalSign()
            parser.AddParsedSubObject(vitalSignDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf & vbCrLf & vbCrLf &
                "                     <div class=""div_SubTitle"">" & vbCrLf &
                "                    GENERAL EXAMINATION" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            genExamDiv = __BuildControldiv_GenExam()
            parser.AddParsedSubObject(genExamDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf & vbCrLf &
                "                     <div class=""div_SubTitle"">" & vbCrLf &
                "                    LOCAL EXAMINATION" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            localExamDiv = __BuildControldiv_LExm()
            parser.AddParsedSubObject(localExamDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf & vbCrLf &
                "                    <div class=""div_SubTitle"">" & vbCrLf &
                "                    ASSESMENT/DIAGNOSIS" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            diagnosisDiv = __BuildControldiv_AssemtDiag()
            parser.AddParsedSubObject(diagnosisDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf & vbCrLf &
                "                    <div class=""div_SubTitle"">" & vbCrLf &
                "                    ADMISSION ORDER/PATIENT CARE PLAN" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            carePlanDiv = __BuildControldiv_admisPtPlan()
            parser.AddParsedSubObject(carePlanDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf & vbCrLf &
                "                    <div class=""div_SubTitle"">" & vbCrLf &
                "                    Approximate Cost has been explained to the patient/Relative" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            costDiv = __BuildControldiv_AproxCost()
            parser.AddParsedSubObject(costDiv)
            ' The signature heading gets 30px of inline top padding, separating the signature area
            ' from the cost section above it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf & vbCrLf & vbCrLf &
                "                    <div class=""div_SubTitle"" style=""padding-top:30px;"">" & vbCrLf &
                "                    Doctors Signature" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            docNameDiv = __BuildControldiv_docName()
            parser.AddParsedSubObject(docNameDiv)
            ' The Date label uses an inline style instead of the div_SubTitle class, so it and
            ' div_date share one line.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf & vbCrLf &
                "                      <div style=""display:inline"">" & vbCrLf &
                "                    Date" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            dateDiv = __BuildControldiv_date()
            parser.AddParsedSubObject(dateDiv)
            ' A final Clear div follows the last section, as it does after every other section in
            ' this block.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the printable area: resource slices and inline labels of class
        ''' bedshift_popup_txt1 alternate with the value slots of class bedshift_popup_txt2,
        ''' followed by a bedshift_lin divider and the entry block.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlPrintAreaDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            PrintAreaDiv = ctrl
            ctrl.ID = "PrintAreaDiv"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
            Dim patientIdDiv, ipNoDiv, doctorDiv, patientNameDiv, admitDateDiv, bedNoDiv, entryDiv As HtmlGenericControl
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            ' Resource slice at offset 698, length 439, continuing where the head slice ended (0 +
            ' 698 = 698); it ends at 1137.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(698, 439, True))
            patientIdDiv = __BuildControldivLbl_pId()
            parser.AddParsedSubObject(patientIdDiv)
            ' Each inline label literal is balanced: it closes a Clear div and opens and closes
            ' its label div before the next value slot is added.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    <div class=""bedshift_popup_txt1"">" & vbCrLf &
                "                        IP No:" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            ipNoDiv = __BuildControldivLbl_IpNo()
            parser.AddParsedSubObject(ipNoDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    <div class=""bedshift_popup_txt1"">" & vbCrLf &
                "                        Doctor" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    "))
            doctorDiv = __BuildControldiv_Doctor()
            parser.AddParsedSubObject(doctorDiv)
            ' Resource slice at offset 1137 (698 + 439), length 264, between the doctor slot and
            ' the patient name slot; it ends at 1401, where the form's slice begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1137, 264, True))
            patientNameDiv = __BuildControldivLbl_PatientName()
            parser.AddParsedSubObject(patientNameDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    <div class=""bedshift_popup_txt1"">" & vbCrLf &
                "                        Admission Date</div>" & vbCrLf &
                "                    "))
            admitDateDiv = __BuildControldivLbl_AdmitDate()
            parser.AddParsedSubObject(admitDateDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                    <div class=""Clear"">" & vbCrLf &
                "                    </div>" & vbCrLf &
                "                    <div class=""bedshift_popup_txt1"">" & vbCrLf &
                "                        Bed</div>" & vbCrLf &
                "                    "))
            bedNoDiv = __BuildControldivLbl_BedNo()
            parser.AddParsedSubObject(bedNoDiv)
            ' The leading </div> has no opening tag among this method's inline literals, so it
            ' pairs with a tag opened in the 698 or 1137 slice. Moving this literal, or the slots
            ' before it, changes which elements end up inside that div.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                </div>" & vbCrLf &
                "                <div class=""Clear"">" & vbCrLf &
                "                </div>" & vbCrLf &
                "                <div class=""bedshift_lin"">" & vbCrLf &
                "                </div>" & vbCrLf &
                "                "))
            entryDiv = __BuildControlDiv_Entry()
            parser.AddParsedSubObject(entryDiv)
            ' The trailing </div> is the second unmatched closing tag in this method's inline
            ' literals and likewise pairs with markup from a resource slice; PrintAreaDiv renders
            ' its own opening and closing tags itself.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf &
                "                <div class=""Clear"">" & vbCrLf &
                "                </div>" & vbCrLf &
                "            </div>" & vbCrLf &
                "        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the form: a TitleDisplay div opened inline, the title span, the resource slice at
        ''' 1401 (length 595, ending at 1996), the print area, then a closing tag.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlfrmPrintPreview() As HtmlForm
            Dim ctrl As New HtmlForm()
            frmPrintPreview = ctrl
            ctrl.ID = "frmPrintPreview"
            Dim titleSpan, printArea As HtmlGenericControl
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""TitleDisplay"">" & vbCrLf & "        "))
            titleSpan = __BuildControlspTitle()
            parser.AddParsedSubObject(titleSpan)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1401, 595, True))
            printArea = __BuildControlPrintAreaDiv()
            parser.AddParsedSubObject(printArea)
            ' The only closing tag among this method's inline literals; the TitleDisplay div is
            ' the only div they open.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Top of the tree: doctype and html opener, head, body opener, form, then the closing body
        ''' and html tags, all added to the page in render order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As ns_physexamtreatmentplan_aspx)
            ' Runs before any control is built, so culture settings applied by an override are
            ' already in place while the tree is assembled.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf &
                "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf &
                "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = __BuildControlfrmPrintPreview()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Order matters: the resource pointer must be set before __BuildControlTree because the
        ''' resource-based literals read from it, dependencies are added once the tree exists, and
        ''' request validation is switched on last.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput marks the request collections for checking, which takes place when
            ' they are first read, so markup-like form, query string or cookie values raise an
            ' error at that point.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Fixed value the framework reads as this page type's hash code; view state checks rely on
        ''' it, so it has to stay the same across requests.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1459801834
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
