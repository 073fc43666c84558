' Builds the server control tree for a medication error reporting page and renders its head.
' FrameworkInitialize points the page at a shared UTF-8 string resource, then __BuildControlTree
' assembles the document: a head whose custom render method mixes resource slices with button
' client IDs, request values and today's date, and a form with a script manager, a progress
' indicator and two update panels. The entry panel holds patient details, medication inputs,
' error-type checkboxes, free-text areas and buttons. The search panel holds a repeater of past
' records plus two hidden buttons that act as its asynchronous triggers. The order of the
' AddParsedSubObject calls sets the order of the rendered HTML.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
''' <summary>
''' Inherits NS_MedicationErrorForm, so each builder below stores its control in a field of that
''' base class, where the base class's own code can reach it. IRequiresSessionState is a marker
''' interface: it makes the runtime load read-write session state before the page runs.
''' </summary>
Public Class ns_medicationerrorform_aspx
    Inherits NS_MedicationErrorForm
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance in the application domain. It is set once the first constructor has
    ''' filled the two cached values below, so later instances skip that loading block.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' The string resource read by the first constructor. FrameworkInitialize hands it to every
    ''' instance through SetStringResourcePointer, and all CreateResourceBasedLiteralControl and
    ''' WriteUTF8ResourceString calls read their byte slices from it.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' The wrapped list of the two files this page depends on. It is built once and registered with
    ''' every instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' The app-relative path places the page in the ~/NS/ folder. The "../" stylesheet links in
        ' the head therefore point up from ~/NS/ to the site's css folders.
        Me.AppRelativeVirtualPath = "~/NS/MedicationErrorForm.aspx"
        ' Only the first construction loads the resource and dependencies. The flag is set last,
        ' after both shared fields hold their values.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' Two entries, at indexes 0 and 1: the markup file and its code-behind file, so a
            ' change to either one counts as a change to this page's dependencies.
            Dim dependencies(1) As String
            dependencies(0) = "~/NS/MedicationErrorForm.aspx"
            dependencies(1) = "~/NS/MedicationErrorForm.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic binding of Page_* methods by their names. Page event
    ''' handlers in the base class run only if they are wired explicitly, for example with Handles
    ''' clauses.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim pageTitle As New HtmlTitle()
        Dim parser As IParserAccessor = pageTitle
        ' The title text is added as a parsed literal child, so it renders as the content of the
        ' title element.
        parser.AddParsedSubObject(New LiteralControl("Medication Error Reporting Form"))
        Return pageTitle
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim link As New HtmlLink()
        ' A relative href. With the page in ~/NS/, "../css/" reaches the css folder at the
        ' application root.
        link.Href = "../css/EMRPatientRecord.css"
        ' rel and type are set as raw attributes through IAttributeAccessor and render exactly as
        ' given. A link with no rel value is not applied as a stylesheet.
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/NSStyle.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../css/EMRStyle.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim link As New HtmlLink()
        ' The jQuery UI theme comes after the three site stylesheets. When selectors tie on
        ' specificity, its rules override theirs.
        link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim link As New HtmlLink()
        link.Href = "../CSS/jquery.datetimepicker.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlLink
        Dim link As New HtmlLink()
        ' The pagination stylesheet is the last of the six links. Its rules win ties against all
        ' earlier sheets in the head.
        link.Href = "../CSS/jquery-DT-pagination.css"
        CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
        Return link
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        ' The head is built with the ID "head". Its content is produced by __Render__control2, not
        ' by the normal rendering of its children.
        Dim head As New HtmlHead("head")
        ' The title is built first and added first, which makes it child index 0. The render
        ' method below depends on that position.
        Dim pageTitle As HtmlTitle = Me.__BuildControl__control3()
        Dim patientRecordCss As HtmlLink
        Dim nsCss As HtmlLink
        Dim emrCss As HtmlLink
        Dim jqueryUiCss As HtmlLink
        Dim dateTimePickerCss As HtmlLink
        Dim paginationCss As HtmlLink
        Dim parser As IParserAccessor = head
        parser.AddParsedSubObject(pageTitle)
        ' Each link is added right after it is built, so the six stylesheets become children 1 to
        ' 6 in this order: patient record, NS, EMR, jQuery UI, date-time picker, pagination.
        patientRecordCss = Me.__BuildControl__control4()
        parser.AddParsedSubObject(patientRecordCss)
        nsCss = Me.__BuildControl__control5()
        parser.AddParsedSubObject(nsCss)
        emrCss = Me.__BuildControl__control6()
        parser.AddParsedSubObject(emrCss)
        jqueryUiCss = Me.__BuildControl__control7()
        parser.AddParsedSubObject(jqueryUiCss)
        dateTimePickerCss = Me.__BuildControl__control8()
        parser.AddParsedSubObject(dateTimePickerCss)
        paginationCss = Me.__BuildControl__control9()
        parser.AddParsedSubObject(paginationCss)
        ' This swaps the head's normal child rendering for __Render__control2. Only what that
        ' method writes appears inside the head element, in the order it writes it.
        head.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
        Return head
    End Function

    ''' <summary>
    ''' Renders the head's content. The seven child controls come first, then resource slices
    ''' written in order, with five values spliced in between them: btnsave's client ID,
    ''' SearchLoad's client ID, the Pt_No and IpNo request values, and the server's current date.
    ''' </summary>
    Private Sub __Render__control2(ByVal writer As HtmlTextWriter, ByVal parameterContainer As Control)
        ' Indexes 0 to 6 are the title and the six links, in the order __BuildControl__control2
        ' added them. Adding, removing or reordering a head child without changing these indexes
        ' renders the wrong control, or throws for an index past the end of the collection.
        parameterContainer.Controls(0).RenderControl(writer)
        parameterContainer.Controls(1).RenderControl(writer)
        parameterContainer.Controls(2).RenderControl(writer)
        parameterContainer.Controls(3).RenderControl(writer)
        parameterContainer.Controls(4).RenderControl(writer)
        parameterContainer.Controls(5).RenderControl(writer)
        parameterContainer.Controls(6).RenderControl(writer)
        ' Writes resource bytes 0 to 13467 (offset 0, length 13468). The slices are contiguous,
        ' each offset being the previous offset plus its length: 0 + 13468 = 13468, 13468 + 1110 =
        ' 14578, 14578 + 345 = 14923. The chain continues through the body's literal controls, so
        ' changing one length moves every later offset.
        Me.WriteUTF8ResourceString(writer, 0, 13468, True)
        ' btnsave sits inside the search panel's template. Its client ID is the one the browser
        ' will see, and writing it here lets the head output refer to that hidden button. The
        ' panel's content exists because the whole tree is built in FrameworkInitialize, before
        ' rendering starts.
        writer.Write(btnsave.ClientID)
        Me.WriteUTF8ResourceString(writer, 13468, 1110, True)
        ' The same for the hidden SearchLoad button: its client ID goes between slices 13468
        ' (length 1110) and 14578 (length 345).
        writer.Write(SearchLoad.ClientID)
        Me.WriteUTF8ResourceString(writer, 14578, 345, True)
        ' Request(...) looks in the query string, then the form, cookies and server variables.
        ' JavaScriptStringEncode escapes quotes, backslashes and line breaks, so the value cannot
        ' end the JavaScript string it is written into.
        writer.Write(HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
        ' The leading quote closes the string that holds Pt_No. The text then opens the ipno
        ' string, and the next resource slice supplies its closing quote. These writes must stay
        ' paired with the slices on either side of them.
        writer.Write("'" & vbCrLf & "            var ipno = '")
        ' IpNo uses the same combined request lookup and the same JavaScript string escaping as
        ' Pt_No.
        writer.Write(HttpUtility.JavaScriptStringEncode(Request("IpNo")))
        Me.WriteUTF8ResourceString(writer, 14923, 5772, True)
        ' Uses the server clock, not the browser's. The invariant culture keeps the separator a
        ' literal slash whatever the thread culture is, so day 5 of month 3 prints as 05/03
        ' followed by the four-digit year.
        writer.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
        ' The last head slice starts at 20695 = 14923 + 5772 and runs 2245 bytes to 22940. That is
        ' exactly where the first body slice, inside div_patInfo, begins.
        Me.WriteUTF8ResourceString(writer, 20695, 2245, True)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        ' The update panels and the update progress control need a ScriptManager on the page. It
        ' is built and added first inside the form, ahead of all of them.
        Dim manager As New ScriptManager()
        ScriptManager1 = manager
        manager.ID = "ScriptManager1"
        Return manager
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnBedCode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        ' Stored in the inherited field. The base class can then read the value the browser posts
        ' back, or set the value that is rendered next.
        hdnBedCode = hidden
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnBedCode"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnInpatNo() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        ' Like hdnBedCode, this sits in the div_pageState block, outside both update panels.
        ' Asynchronous postbacks therefore do not re-render it.
        hdnInpatNo = hidden
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnInpatNo"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal container As Control)
        Dim parser As IParserAccessor = container
        ' The progress template's markup: a status box with a 40px top offset, shown while an
        ' asynchronous postback is running.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                        Working...Please Wait..." & vbCrLf & "                    </div>" & vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdateProgress1() As UpdateProgress
        Dim progress As New UpdateProgress()
        UpdateProgress1 = progress
        ' The template is built lazily. __BuildControl__control10 runs when UpdateProgress
        ' instantiates its template, not now. With no AssociatedUpdatePanelID set, the indicator
        ' reacts to asynchronous postbacks from either update panel.
        progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
        progress.ID = "UpdateProgress1"
        Return progress
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnPageSaveState() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        ' One of six hidden fields built at the top of the entry panel's template. An asynchronous
        ' postback of that panel re-renders them together with its other content.
        hdnPageSaveState = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnPageSaveState"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnHospitalSettingTimeFrame() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        ' The value starts empty on a fresh request. After that it makes the round trip through
        ' the form post, so each postback sees whatever the browser last sent.
        hdnHospitalSettingTimeFrame = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnHospitalSettingTimeFrame"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnDrugMarking24Hrs() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnDrugMarking24Hrs = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnDrugMarking24Hrs"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnDatePickerDateTimeFormat() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnDatePickerDateTimeFormat = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnDatePickerDateTimeFormat"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnShowAllPatient() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnShowAllPatient = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnShowAllPatient"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidVerify() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidVerify = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidVerify"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_pId() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        ' One of nine bold value holders in the patient header table. All are built without
        ' content of their own, except the nursing station holder, which gets a whitespace child.
        divLbl_pId = div
        div.ID = "divLbl_pId"
        CType(div, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divLbl_PatientName = div
        div.ID = "divLbl_PatientName"
        CType(div, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv_Doctor() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        div_Doctor = div
        div.ID = "div_Doctor"
        CType(div, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_IpNo() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divLbl_IpNo = div
        div.ID = "divLbl_IpNo"
        CType(div, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divLbl_AdmitDate = div
        div.ID = "divLbl_AdmitDate"
        CType(div, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_NursingStation() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divLbl_NursingStation = div
        div.ID = "divLbl_NursingStation"
        CType(div, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Dim parser As IParserAccessor = div
        ' Only this header div gets a child literal. Setting its InnerText or InnerHtml later
        ' replaces that child rather than adding to it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_RoomType() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divLbl_RoomType = div
        div.ID = "divLbl_RoomType"
        CType(div, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDiv_Room() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        Div_Room = div
        div.ID = "Div_Room"
        CType(div, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLbl_BedNo() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divLbl_BedNo = div
        div.ID = "divLbl_BedNo"
        CType(div, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldiv_patInfo() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        div_patInfo = div
        div.TemplateControl = Me
        div.ID = "div_patInfo"
        ' The grey header box. Its patient table is opened by the first resource slice below and
        ' closed by the last literal in this method.
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; background-color: rgb(240,240,240); color: black; padding: 10px;")
        CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder")
        Dim patientIdDiv As HtmlGenericControl
        Dim patientNameDiv As HtmlGenericControl
        Dim doctorDiv As HtmlGenericControl
        Dim ipNoDiv As HtmlGenericControl
        Dim admitDateDiv As HtmlGenericControl
        Dim nursingStationDiv As HtmlGenericControl
        Dim roomTypeDiv As HtmlGenericControl
        Dim roomDiv As HtmlGenericControl
        Dim bedNoDiv As HtmlGenericControl
        Dim parser As IParserAccessor = div
        ' The table's opening markup comes from resource slice 22940, 261 bytes long. It follows
        ' straight on from the head's last slice.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(22940, 261, True))
        patientIdDiv = Me.__BuildControldivLbl_pId()
        parser.AddParsedSubObject(patientIdDiv)
        ' Closes the patient-id cell and opens the label and value cells for the patient name. The
        ' literal strings and the value divs alternate to form one table row.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Patient Name" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        patientNameDiv = Me.__BuildControldivLbl_PatientName()
        parser.AddParsedSubObject(patientNameDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & vbCrLf & "                                <td>Doctor" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        doctorDiv = Me.__BuildControldiv_Doctor()
        parser.AddParsedSubObject(doctorDiv)
        ' Slice 23201 = 22940 + 261, 265 bytes long. It sits between the doctor cell and the IP
        ' number cell.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23201, 265, True))
        ipNoDiv = Me.__BuildControldivLbl_IpNo()
        parser.AddParsedSubObject(ipNoDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Admission Date" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        admitDateDiv = Me.__BuildControldivLbl_AdmitDate()
        parser.AddParsedSubObject(admitDateDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & "                                <td>Nursing Station" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        nursingStationDiv = Me.__BuildControldivLbl_NursingStation()
        parser.AddParsedSubObject(nursingStationDiv)
        ' Slice 23466 = 23201 + 265, 343 bytes long. It sits between the nursing station cell and
        ' the room type cell.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23466, 343, True))
        roomTypeDiv = Me.__BuildControldivLbl_RoomType()
        parser.AddParsedSubObject(roomTypeDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & "                                <td>Room" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        roomDiv = Me.__BuildControlDiv_Room()
        parser.AddParsedSubObject(roomDiv)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Bed" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        bedNoDiv = Me.__BuildControldivLbl_BedNo()
        parser.AddParsedSubObject(bedNoDiv)
        ' Closes the row and the table opened by slice 22940. That slice and this literal must
        ' change together, or the markup nests wrongly.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                </td>" & vbCrLf & vbCrLf & "                            </tr>" & vbCrLf & vbCrLf & "                        </table>" & vbCrLf & vbCrLf & "                    "))
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnPageState() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnPageState = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnPageState"
        ' Every fresh render starts at "I". Because the hidden value makes the round trip through
        ' the form post, later requests see the last value the browser posted.
        hidden.Value = "I"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnDbserialNo() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnDbserialNo = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnDbserialNo"
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnrow() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnrow = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnrow"
        ' Set to an empty string in the same way as hdnDbserialNo. Both start with no value on a
        ' fresh render.
        hidden.Value = ""
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxt_Date() As HtmlInputText
        Dim input As New HtmlInputText()
        txt_Date = input
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txt_Date"
        ' jumpFocusToNext is only a class attribute here. The server attaches no behaviour to it.
        CType(input, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 50%; box-sizing: border-box")
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtmedication() As HtmlInputText
        Dim input As New HtmlInputText()
        txtmedication = input
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtmedication"
        ' The same three class markers are used on the medication, frequency and dosage inputs.
        ' Mandatory is only a CSS class and does nothing on the server, so any required-field
        ' check happens outside these builders.
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 50%; box-sizing: border-box")
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnitcode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnitcode = hidden
        ' Built just after txtmedication and together with hdnMedDesc, so the two hidden values
        ' share the medication input's table cell.
        hidden.ID = "hdnitcode"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnMedDesc() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnMedDesc = hidden
        hidden.ID = "hdnMedDesc"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtfrequency() As HtmlInputText
        Dim input As New HtmlInputText()
        txtfrequency = input
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtfrequency"
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 50%; box-sizing: border-box")
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnfreq() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnfreq = hidden
        ' hdnfreq and hdnfreqdesc share the frequency input's cell, in the same way the item code
        ' and description sit beside the medication input.
        hidden.ID = "hdnfreq"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnfreqdesc() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnfreqdesc = hidden
        hidden.ID = "hdnfreqdesc"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtdosage() As HtmlInputText
        Dim input As New HtmlInputText()
        txtdosage = input
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtdosage"
        CType(input, IAttributeAccessor).SetAttribute("class", "Mandatory jumpFocusToNext clsDictList")
        ' MaxLength becomes the input's maxlength attribute. Only the browser enforces it, so
        ' longer values can still arrive in a post.
        input.MaxLength = 20
        ' The inline handler returns NumbersOnly's result. A false return cancels the keystroke,
        ' but text that is pasted or posted directly is not filtered by this.
        CType(input, IAttributeAccessor).SetAttribute("onkeypress", "return NumbersOnly(event);")
        ' The 41px left margin lines this input up with the labelled inputs above it. The
        ' drop-down uses 26px and the others field 21px for the same purpose.
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 50%; box-sizing: border-box; margin-left: 41px;")
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As ListItem
        Dim item As New ListItem()
        ' The placeholder's value is "S". As the first item it is what the list reports until
        ' something else is chosen, so code that needs a real type has to treat "S" as no choice.
        item.Value = "S"
        item.Text = "--Select--"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As ListItem
        Dim item As New ListItem()
        item.Value = "I"
        item.Text = "Injectable"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As ListItem
        Dim item As New ListItem()
        item.Value = "L"
        item.Text = "Liquid"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As ListItem
        Dim item As New ListItem()
        item.Value = "O"
        item.Text = "Ointment/Cream"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As ListItem
        Dim item As New ListItem()
        item.Value = "T"
        item.Text = "Tablet/Capsule"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control12(ByVal listItems As ListItemCollection)
        Dim selectItem As ListItem = Me.__BuildControl__control13()
        listItems.Add(selectItem)
        Dim injectableItem As ListItem = Me.__BuildControl__control14()
        listItems.Add(injectableItem)
        Dim liquidItem As ListItem = Me.__BuildControl__control15()
        listItems.Add(liquidItem)
        Dim ointmentItem As ListItem = Me.__BuildControl__control16()
        listItems.Add(ointmentItem)
        Dim tabletItem As ListItem = Me.__BuildControl__control17()
        listItems.Add(tabletItem)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlDRPrequirementType() As DropDownList
        Dim dropDown As New DropDownList()
        DRPrequirementType = dropDown
        ' The skin is applied before any property is set. Values assigned afterwards, such as
        ' ToolTip and ID, override what the skin supplies.
        dropDown.ApplyStyleSheetSkin(Me)
        dropDown.ToolTip = "Requirement Type"
        dropDown.ID = "DRPrequirementType"
        CType(dropDown, IAttributeAccessor).SetAttribute("Style", "width: 50%; box-sizing: border-box; margin-left: 26px;")
        ' Items go straight into dropDown.Items before the list joins the tree. They therefore
        ' exist before view state and the posted selection are applied.
        Me.__BuildControl__control12(dropDown.Items)
        Return dropDown
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtothers() As HtmlInputText
        Dim input As New HtmlInputText()
        txtothers = input
        CType(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtothers"
        CType(input, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext ")
        ' A 50-character limit, enforced only by the browser through the maxlength attribute.
        input.MaxLength = 50
        CType(input, IAttributeAccessor).SetAttribute("style", "width: 50%; box-sizing: border-box; margin-left: 21px;")
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlFilterDiv() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        FilterDiv = div
        div.TemplateControl = Me
        div.ID = "FilterDiv"
        CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        ' The bordered, shadowed box for the date and medication details. Its tables open and
        ' close inside the resource slices and literals added below.
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; margin-top: 4px; color: black; padding: 5px")
        Dim dateInput As HtmlInputText
        Dim othersInput As HtmlInputText
        Dim medicationInput As HtmlInputText
        Dim itemCodeField As HtmlInputHidden
        Dim medDescField As HtmlInputHidden
        Dim frequencyInput As HtmlInputText
        Dim frequencyField As HtmlInputHidden
        Dim frequencyDescField As HtmlInputHidden
        Dim dosageInput As HtmlInputText
        Dim requirementTypeList As DropDownList
        Dim parser As IParserAccessor = div
        ' Slice 23809 = 23466 + 343, 426 bytes long. It opens the detail layout ahead of the date
        ' input.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(23809, 426, True))
        dateInput = Me.__BuildControltxt_Date()
        parser.AddParsedSubObject(dateInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24235, 423, True))
        medicationInput = Me.__BuildControltxtmedication()
        parser.AddParsedSubObject(medicationInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        itemCodeField = Me.__BuildControlhdnitcode()
        parser.AddParsedSubObject(itemCodeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        medDescField = Me.__BuildControlhdnMedDesc()
        parser.AddParsedSubObject(medDescField)
        ' The slices in this method follow the same contiguous chain: 24235 = 23809 + 426, 24658 =
        ' 24235 + 423, 25081 = 24658 + 423, 25571 = 25081 + 490, 25993 = 25571 + 422.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(24658, 423, True))
        frequencyInput = Me.__BuildControltxtfrequency()
        parser.AddParsedSubObject(frequencyInput)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        frequencyField = Me.__BuildControlhdnfreq()
        parser.AddParsedSubObject(frequencyField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
        frequencyDescField = Me.__BuildControlhdnfreqdesc()
        parser.AddParsedSubObject(frequencyDescField)
        ' Slice 25081 opens the cell for the dosage input. At 490 bytes it is the longest slice in
        ' this method.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25081, 490, True))
        dosageInput = Me.__BuildControltxtdosage()
        parser.AddParsedSubObject(dosageInput)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25571, 422, True))
        requirementTypeList = Me.__BuildControlDRPrequirementType()
        parser.AddParsedSubObject(requirementTypeList)
        ' Slice 25993, 419 bytes long, sits between the requirement-type list and the others
        ' input. It ends at 26412, where divdrpadm's first slice begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(25993, 419, True))
        othersInput = Me.__BuildControltxtothers()
        parser.AddParsedSubObject(othersInput)
        ' Closes the inner div, cell, row and table opened by this method's earlier slices.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                    </div>" & vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & vbCrLf & "                    "))
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivsubhead() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divsubhead = div
        div.TemplateControl = Me
        div.ID = "divsubhead"
        CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder")
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; color: black; margin-top: 10px;")
        Dim parser As IParserAccessor = div
        ' A heading only. It introduces the three boxes of checkboxes that follow in the entry
        ' template.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <h2 style=""margin: 0px; padding: 0px; padding-left: 10px !important"">Type of Medication Error</h2>" & vbCrLf & "                    "))
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlchkwrongpatient() As CheckBox
        Dim box As New CheckBox()
        chkwrongpatient = box
        ' As with the drop-down, the skin is applied before the ID and style are set.
        box.ApplyStyleSheetSkin(Me)
        box.ID = "chkwrongpatient"
        CType(box, IAttributeAccessor).SetAttribute("Style", "")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkwrongmedication() As CheckBox
        Dim box As New CheckBox()
        Chkwrongmedication = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chkwrongmedication"
        CType(box, IAttributeAccessor).SetAttribute("Style", "")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkwrongdose() As CheckBox
        Dim box As New CheckBox()
        Chkwrongdose = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chkwrongdose"
        CType(box, IAttributeAccessor).SetAttribute("Style", "")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkwrongtime() As CheckBox
        Dim box As New CheckBox()
        Chkwrongtime = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chkwrongtime"
        CType(box, IAttributeAccessor).SetAttribute("Style", "")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkwrongroute() As CheckBox
        Dim box As New CheckBox()
        Chkwrongroute = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chkwrongroute"
        CType(box, IAttributeAccessor).SetAttribute("Style", "")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivdrpadm() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divdrpadm = div
        div.TemplateControl = Me
        div.ID = "divdrpadm"
        CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; margin-top: 2px; color: black; padding: 5px")
        Dim wrongPatientBox As CheckBox
        Dim wrongMedicationBox As CheckBox
        Dim wrongDoseBox As CheckBox
        Dim wrongTimeBox As CheckBox
        Dim wrongRouteBox As CheckBox
        Dim parser As IParserAccessor = div
        ' Slice 26412 = 25993 + 419, 360 bytes long. It opens the table whose cells hold the five
        ' checkboxes.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26412, 360, True))
        wrongPatientBox = Me.__BuildControlchkwrongpatient()
        parser.AddParsedSubObject(wrongPatientBox)
        ' The label's for value is the literal string "chkwrongpatient". Renaming a checkbox's ID
        ' without editing its label string breaks the click-on-label toggle.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <label for=""chkwrongpatient"">" & vbCrLf & "                                        Wrong Patient</label>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        wrongMedicationBox = Me.__BuildControlChkwrongmedication()
        parser.AddParsedSubObject(wrongMedicationBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <label for=""Chkwrongmedication"">" & vbCrLf & "                                        Wrong Medication</label>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        wrongDoseBox = Me.__BuildControlChkwrongdose()
        parser.AddParsedSubObject(wrongDoseBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <label for=""Chkwrongdose"">" & vbCrLf & "                                        Wrong Dose</label>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        wrongTimeBox = Me.__BuildControlChkwrongtime()
        parser.AddParsedSubObject(wrongTimeBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <label for=""Chkwrongtime"">" & vbCrLf & "                                        Wrong Time</label>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
        wrongRouteBox = Me.__BuildControlChkwrongroute()
        parser.AddParsedSubObject(wrongRouteBox)
        ' Slice 26772 = 26412 + 360, 258 bytes long. It closes the checkbox table and ends at
        ' 27030, where divtext's first slice begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(26772, 258, True))
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChktransactionerror() As CheckBox
        Dim box As New CheckBox()
        Chktransactionerror = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chktransactionerror"
        ' Unlike the administration checkboxes, which get an empty style, these four carry a 5px
        ' left margin.
        CType(box, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkprescribingerror() As CheckBox
        Dim box As New CheckBox()
        Chkprescribingerror = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chkprescribingerror"
        CType(box, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkdispensingerror() As CheckBox
        Dim box As New CheckBox()
        Chkdispensingerror = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chkdispensingerror"
        CType(box, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkothers() As CheckBox
        Dim box As New CheckBox()
        Chkothers = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chkothers"
        CType(box, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivdrptrans() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divdrptrans = div
        div.TemplateControl = Me
        div.ID = "divdrptrans"
        CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; margin-top: 2px; color: black; padding: 5px")
        Dim transcriptionBox As CheckBox
        Dim prescribingBox As CheckBox
        Dim dispensingBox As CheckBox
        Dim othersBox As CheckBox
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                        "))
        transcriptionBox = Me.__BuildControlChktransactionerror()
        parser.AddParsedSubObject(transcriptionBox)
        ' The label text reads "Transcription Error" while the ID reads Chktransactionerror. Code
        ' refers to the box by its ID.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label for=""Chktransactionerror"">" & vbCrLf & "                            Transcription Error</label>" & vbCrLf & "                        "))
        prescribingBox = Me.__BuildControlChkprescribingerror()
        parser.AddParsedSubObject(prescribingBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label for=""Chkprescribingerror"">" & vbCrLf & "                            Prescribing Error</label>" & vbCrLf & "                        "))
        dispensingBox = Me.__BuildControlChkdispensingerror()
        parser.AddParsedSubObject(dispensingBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label for=""Chkdispensingerror"">" & vbCrLf & "                            Dispensing Error</label>" & vbCrLf & "                        "))
        othersBox = Me.__BuildControlChkothers()
        parser.AddParsedSubObject(othersBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label for=""Chkothers"">" & vbCrLf & "                            Others</label>" & vbCrLf & "                    "))
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChknearmess() As CheckBox
        Dim box As New CheckBox()
        Chknearmess = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chknearmess"
        CType(box, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChkadverseevent() As CheckBox
        Dim box As New CheckBox()
        Chkadverseevent = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chkadverseevent"
        CType(box, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChksentinelevent() As CheckBox
        Dim box As New CheckBox()
        Chksentinelevent = box
        box.ApplyStyleSheetSkin(Me)
        box.ID = "Chksentinelevent"
        CType(box, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px;")
        Return box
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivdrpreq() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divdrpreq = div
        div.TemplateControl = Me
        div.ID = "divdrpreq"
        CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; color: black; margin-top: 2px; padding: 5px")
        Dim nearMissBox As CheckBox
        Dim adverseEventBox As CheckBox
        Dim sentinelEventBox As CheckBox
        Dim parser As IParserAccessor = div
        ' An inline bold "Outcome:" caption. It comes before the three outcome checkboxes on the
        ' same line.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div style=""display: inline; padding-left: 5px;"">" & vbCrLf & "                            <b>Outcome:</b>" & vbCrLf & "                        </div>" & vbCrLf & "                        "))
        nearMissBox = Me.__BuildControlChknearmess()
        parser.AddParsedSubObject(nearMissBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label for=""Chknearmess"">" & vbCrLf & "                            Near Miss</label>" & vbCrLf & "                        "))
        adverseEventBox = Me.__BuildControlChkadverseevent()
        parser.AddParsedSubObject(adverseEventBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label for=""Chkadverseevent"">" & vbCrLf & "                            Adverse Event</label>" & vbCrLf & "                        "))
        sentinelEventBox = Me.__BuildControlChksentinelevent()
        parser.AddParsedSubObject(sentinelEventBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <label for=""Chksentinelevent"">" & vbCrLf & "                            Sentinel Event</label>" & vbCrLf & vbCrLf & "                    "))
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtincident() As HtmlTextArea
        Dim textArea As New HtmlTextArea()
        txtincident = textArea
        textArea.ID = "txtincident"
        CType(textArea, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 70%; box-sizing: border-box; resize: none; height: 50px;")
        ' A maxlength of 100 on a textarea is enforced only by the browser. The same limit is set
        ' on all four text areas.
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "100")
        Return textArea
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtimmediateaction() As HtmlTextArea
        Dim textArea As New HtmlTextArea()
        txtimmediateaction = textArea
        textArea.ID = "txtimmediateaction"
        CType(textArea, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 95%; box-sizing: border-box; resize: none; height: 50px;")
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "100")
        Return textArea
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtrouteanalysis() As HtmlTextArea
        Dim textArea As New HtmlTextArea()
        txtrouteanalysis = textArea
        textArea.ID = "txtrouteanalysis"
        CType(textArea, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 70%; box-sizing: border-box; resize: none; height: 50px;")
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "100")
        Return textArea
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtpreventiveaction() As HtmlTextArea
        Dim textArea As New HtmlTextArea()
        txtpreventiveaction = textArea
        textArea.ID = "txtpreventiveaction"
        CType(textArea, IAttributeAccessor).SetAttribute("class", "jumpFocusToNext")
        CType(textArea, IAttributeAccessor).SetAttribute("style", "width: 95%; box-sizing: border-box; resize: none; height: 50px;")
        CType(textArea, IAttributeAccessor).SetAttribute("maxlength", "100")
        Return textArea
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivtext() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divtext = div
        div.TemplateControl = Me
        div.ID = "divtext"
        CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
        CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; margin-top: 10px; color: black; padding: 5px")
        Dim incidentArea As HtmlTextArea
        Dim immediateActionArea As HtmlTextArea
        Dim routeAnalysisArea As HtmlTextArea
        Dim preventiveActionArea As HtmlTextArea
        Dim parser As IParserAccessor = div
        ' Slice 27030 = 26772 + 258, 474 bytes long. It opens the two-column table around the
        ' incident and immediate-action text areas.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27030, 474, True))
        incidentArea = Me.__BuildControltxtincident()
        parser.AddParsedSubObject(incidentArea)
        ' The second column is fixed at 43% width. The first row and the second row use the same
        ' split.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 43%;"">" & vbCrLf & "                                    "))
        immediateActionArea = Me.__BuildControltxtimmediateaction()
        parser.AddParsedSubObject(immediateActionArea)
        ' Slice 27504 = 27030 + 474, 494 bytes long. It ends the first row and opens the second,
        ' which holds the route analysis and preventive-action areas.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27504, 494, True))
        routeAnalysisArea = Me.__BuildControltxtrouteanalysis()
        parser.AddParsedSubObject(routeAnalysisArea)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 43%;"">" & vbCrLf & "                                    "))
        preventiveActionArea = Me.__BuildControltxtpreventiveaction()
        parser.AddParsedSubObject(preventiveActionArea)
        ' Closes the row and table opened by slice 27030.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & vbCrLf & "                        </table>" & vbCrLf & vbCrLf & "                    "))
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivMedicationCount() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        divMedicationCount = div
        div.TemplateControl = Me
        div.ID = "divMedicationCount"
        ' Absolute position with a -19px top margin. The div is lifted onto the line above it
        ' rather than taking space in the flow.
        CType(div, IAttributeAccessor).SetAttribute("style", "color: black; position: absolute; margin-top: -19px; margin-left: 18%;")
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        Return div
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtSearch() As Button
        Dim newButton As New Button()
        btSearch = newButton
        newButton.TemplateControl = Me
        newButton.ApplyStyleSheetSkin(Me)
        newButton.ID = "btSearch"
        newButton.Text = "View Previous"
        CType(newButton, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(newButton, IAttributeAccessor).SetAttribute("Style", "width: 100px;")
        ' With UseSubmitBehavior False the button renders as type=button and posts back through
        ' script, not as a native form submit.
        newButton.UseSubmitBehavior = False
        Return newButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As HtmlInputButton
        Dim inputButton As New HtmlInputButton()
        btSave = inputButton
        inputButton.TemplateControl = Me
        ' A type=button input does not submit the form on its own, unlike the server Button
        ' controls beside it.
        CType(inputButton, IAttributeAccessor).SetAttribute("type", "button")
        ' The caption says Alt + S, but the modifier keys that trigger an accesskey depend on the
        ' browser.
        CType(inputButton, IAttributeAccessor).SetAttribute("accesskey", "S")
        inputButton.Value = "Save[Alt + S]"
        CType(inputButton, IAttributeAccessor).SetAttribute("class", "NewButton")
        inputButton.ID = "btSave"
        CType(inputButton, IAttributeAccessor).SetAttribute("style", "width: 100px;")
        CType(inputButton, IAttributeAccessor).SetAttribute("tooltip", "Save ")
        Return inputButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnPreview() As Button
        Dim newButton As New Button()
        btnPreview = newButton
        newButton.TemplateControl = Me
        newButton.ApplyStyleSheetSkin(Me)
        newButton.ID = "btnPreview"
        newButton.Text = "Preview"
        CType(newButton, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(newButton, IAttributeAccessor).SetAttribute("Style", "width: 100px;height:27px;")
        newButton.UseSubmitBehavior = False
        Return newButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtclose() As Button
        Dim newButton As New Button()
        btclose = newButton
        newButton.TemplateControl = Me
        newButton.ApplyStyleSheetSkin(Me)
        newButton.ID = "btclose"
        newButton.Text = "Close[Alt + O]"
        ' The close button gets its access key through the AccessKey property, while the save
        ' input gets its key as a raw attribute.
        newButton.AccessKey = "O"
        CType(newButton, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(newButton, IAttributeAccessor).SetAttribute("Style", "width: 100px; margin-right: 20px;")
        newButton.UseSubmitBehavior = False
        Return newButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnmode() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hdnmode = hidden
        hidden.TemplateControl = Me
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hdnmode"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidmenslno() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidmenslno = hidden
        hidden.TemplateControl = Me
        hidden.ID = "hidmenslno"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal container As Control)
        Dim pageSaveStateField As HtmlInputHidden
        Dim rowField As HtmlInputHidden
        Dim filterPanel As HtmlGenericControl
        Dim subHeadPanel As HtmlGenericControl
        Dim administrationPanel As HtmlGenericControl
        Dim transactionPanel As HtmlGenericControl
        Dim outcomePanel As HtmlGenericControl
        Dim textPanel As HtmlGenericControl
        Dim medicationCountPanel As HtmlGenericControl
        Dim searchButton As Button
        Dim saveButton As HtmlInputButton
        Dim timeFrameField As HtmlInputHidden
        Dim previewButton As Button
        Dim closeButton As Button
        Dim modeField As HtmlInputHidden
        Dim menSlnoField As HtmlInputHidden
        Dim drugMarkingField As HtmlInputHidden
        Dim dateTimeFormatField As HtmlInputHidden
        Dim showAllPatientField As HtmlInputHidden
        Dim verifyField As HtmlInputHidden
        Dim patientInfoPanel As HtmlGenericControl
        Dim pageStateField As HtmlInputHidden
        Dim dbSerialNoField As HtmlInputHidden
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div>" & vbCrLf & "                        "))
        pageSaveStateField = Me.__BuildControlhdnPageSaveState()
        parser.AddParsedSubObject(pageSaveStateField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        timeFrameField = Me.__BuildControlhdnHospitalSettingTimeFrame()
        parser.AddParsedSubObject(timeFrameField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        drugMarkingField = Me.__BuildControlhdnDrugMarking24Hrs()
        parser.AddParsedSubObject(drugMarkingField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        dateTimeFormatField = Me.__BuildControlhdnDatePickerDateTimeFormat()
        parser.AddParsedSubObject(dateTimeFormatField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        showAllPatientField = Me.__BuildControlhdnShowAllPatient()
        parser.AddParsedSubObject(showAllPatientField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        verifyField = Me.__BuildControlhidVerify()
        parser.AddParsedSubObject(verifyField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    </div>" & vbCrLf & "                    "))
        ' The patient header comes after the first hidden group, which is wrapped in a plain div
        ' opened by the literal above.
        patientInfoPanel = Me.__BuildControldiv_patInfo()
        parser.AddParsedSubObject(patientInfoPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                    " & vbCrLf & "                    <div>" & vbCrLf & "                        "))
        pageStateField = Me.__BuildControlhdnPageState()
        parser.AddParsedSubObject(pageStateField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        dbSerialNoField = Me.__BuildControlhdnDbserialNo()
        parser.AddParsedSubObject(dbSerialNoField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        rowField = Me.__BuildControlhdnrow()
        parser.AddParsedSubObject(rowField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                    "))
        filterPanel = Me.__BuildControlFilterDiv()
        parser.AddParsedSubObject(filterPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    "))
        subHeadPanel = Me.__BuildControldivsubhead()
        parser.AddParsedSubObject(subHeadPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    "))
        administrationPanel = Me.__BuildControldivdrpadm()
        parser.AddParsedSubObject(administrationPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                    "))
        transactionPanel = Me.__BuildControldivdrptrans()
        parser.AddParsedSubObject(transactionPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                    "))
        outcomePanel = Me.__BuildControldivdrpreq()
        parser.AddParsedSubObject(outcomePanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & vbCrLf & "                    "))
        textPanel = Me.__BuildControldivtext()
        parser.AddParsedSubObject(textPanel)
        ' Slice 27998 = 27504 + 494, 362 bytes long. It sits between the text areas and the
        ' medication count div.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(27998, 362, True))
        medicationCountPanel = Me.__BuildControldivMedicationCount()
        parser.AddParsedSubObject(medicationCountPanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        searchButton = Me.__BuildControlbtSearch()
        parser.AddParsedSubObject(searchButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        " & vbCrLf & "                        "))
        saveButton = Me.__BuildControlbtSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        previewButton = Me.__BuildControlbtnPreview()
        parser.AddParsedSubObject(previewButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        closeButton = Me.__BuildControlbtclose()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        modeField = Me.__BuildControlhdnmode()
        parser.AddParsedSubObject(modeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        menSlnoField = Me.__BuildControlhidmenslno()
        parser.AddParsedSubObject(menSlnoField)
        ' Slice 28360 = 27998 + 362, 441 bytes long. It closes the entry template's markup and
        ' ends at 28801, where the repeater's header slice starts.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28360, 441, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelIntakeOutputEntry() As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdatePanelIntakeOutputEntry = panel
        ' The content template is built lazily through __BuildControl__control11. No triggers or
        ' UpdateMode are set, so the defaults apply: children trigger updates, and the panel
        ' refreshes on every asynchronous postback.
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
        panel.ID = "UpdatePanelIntakeOutputEntry"
        Return panel
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control19(ByVal container As Control)
        Dim parser As IParserAccessor = container
        ' The repeater header is resource slice 28801, 1256 bytes long. The footer only closes
        ' tbody and table, so this slice must open them.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(28801, 1256, True))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As DataBoundLiteralControl
        ' Holds three static strings and two bound strings. It renders static 0, bound 0, static
        ' 1, bound 1, static 2, so the date and the description fall between the fixed markup
        ' pieces.
        Dim literal As New DataBoundLiteralControl(3, 2)
        literal.TemplateControl = Me
        ' Static piece 0 opens the row, marked with the Selectedrow class, and its first cell. The
        ' formatted date follows.
        literal.SetStaticString(0, vbCrLf & vbCrLf & "                                    <tr class=""Selectedrow"">" & vbCrLf & "                                        <td style="""">" & vbCrLf & "                                            ")
        literal.SetStaticString(1, "                                                                                                " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style="""">" & vbCrLf & "                                            ")
        literal.SetStaticString(2, vbCrLf & "                                            ")
        ' The bound strings are filled only when DataBinding fires for the repeater item, so an
        ' unbound row renders just the static markup.
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control21
        Return literal
    End Function

    Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowItem As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        ' BindingContainer must be a RepeaterItem. If this control is placed outside a repeater
        ' item template, the CType throws InvalidCastException.
        rowItem = CType(target.BindingContainer, RepeaterItem)
        ' Eval formats with the current culture, so the slash in dd/MM/yyyy becomes that culture's
        ' date separator. The head's date, by contrast, uses the invariant culture.
        target.SetDataBoundString(0, Convert.ToString(DataBinder.Eval(rowItem.DataItem, "MED_INCIDATE", "{0:dd/MM/yyyy}"), CultureInfo.CurrentCulture))
        ' DataItem is typed Object, so ("itc_desc") is a late-bound call to the row's default
        ' indexer, and the bound source must expose columns by name. HtmlEncode makes the
        ' description render as text, not markup.
        target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(rowItem.DataItem("itc_desc"), CultureInfo.CurrentCulture)))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        ' Every row reuses the ID hdnpatno. Each RepeaterItem is a naming container, so each row's
        ' control still gets its own client ID.
        hidden.ID = "hdnpatno"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control22
        Return hidden
    End Function

    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowItem As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        rowItem = CType(target.BindingContainer, RepeaterItem)
        ' Convert.ToString turns a DBNull column into an empty string, so a missing PT_NO leaves
        ' the field blank rather than failing.
        target.Value = Convert.ToString(rowItem.DataItem("PT_NO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As DataBoundLiteralControl
        ' Two static strings and one bound string: close the cell, open the next, the dose, then
        ' indentation.
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style="""" >" & vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control23
        Return literal
    End Function

    Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowItem As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        rowItem = CType(target.BindingContainer, RepeaterItem)
        ' The dose value is HTML-encoded like the other text columns in the row.
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(rowItem.DataItem("MEC_DOSE"), CultureInfo.CurrentCulture)))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hdnipno"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control24
        Return hidden
    End Function

    Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowItem As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        rowItem = CType(target.BindingContainer, RepeaterItem)
        ' The row's IP_NO goes into a hidden field in the dose cell, alongside the visible dose
        ' text.
        target.Value = Convert.ToString(rowItem.DataItem("IP_NO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(2, 1)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style="""">" & vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                            ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control25
        Return literal
    End Function

    Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowItem As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        rowItem = CType(target.BindingContainer, RepeaterItem)
        ' The alias column, HTML-encoded, fills the fourth cell of the row.
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(rowItem.DataItem("DSC_ALIAS"), CultureInfo.CurrentCulture)))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hdnmenslno"
        CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler hidden.DataBinding, AddressOf Me.__DataBinding__control26
        Return hidden
    End Function

    Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowItem As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        rowItem = CType(target.BindingContainer, RepeaterItem)
        ' MEN_SLNO ends up in a hidden field in the alias cell. It is the only per-row identifier
        ' among the hidden values besides the patient and IP numbers.
        target.Value = Convert.ToString(rowItem.DataItem("MEN_SLNO"), CultureInfo.CurrentCulture)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As DataBoundLiteralControl
        Dim literal As New DataBoundLiteralControl(3, 2)
        literal.TemplateControl = Me
        literal.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style="""">" & vbCrLf & "                                            ")
        literal.SetStaticString(1, vbCrLf & "                                                    " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style="""">" & vbCrLf & "                                            ")
        ' The last static piece closes the final cell and the row. Any new column has to be added
        ' before this string.
        literal.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & vbCrLf & "                                ")
        AddHandler literal.DataBinding, AddressOf Me.__DataBind__control27
        Return literal
    End Function

    Public Sub __DataBind__control27(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowItem As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        rowItem = CType(target.BindingContainer, RepeaterItem)
        target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(rowItem.DataItem("MEC_ROUTE"), CultureInfo.CurrentCulture)))
        ' MEC_ROUTE and MEC_ROUTEOTHER get separate cells, so a row always renders six cells even
        ' when the second is empty.
        target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(rowItem.DataItem("MEC_ROUTEOTHER"), CultureInfo.CurrentCulture)))
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal container As Control)
        ' Traced in build order, each row has six cells: date; description with the hidden patient
        ' number; dose with the hidden IP number; alias with the hidden MEN_SLNO; route; other
        ' route. Each literal closes the previous cell and opens the next.
        Dim dateLiteral As DataBoundLiteralControl = Me.__BuildControl__control21()
        Dim patNoField As HtmlInputHidden
        Dim doseLiteral As DataBoundLiteralControl
        Dim ipNoField As HtmlInputHidden
        Dim aliasLiteral As DataBoundLiteralControl
        Dim menSlnoField As HtmlInputHidden
        Dim routeLiteral As DataBoundLiteralControl
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(dateLiteral)
        patNoField = Me.__BuildControl__control22()
        parser.AddParsedSubObject(patNoField)
        doseLiteral = Me.__BuildControl__control23()
        parser.AddParsedSubObject(doseLiteral)
        ipNoField = Me.__BuildControl__control24()
        parser.AddParsedSubObject(ipNoField)
        aliasLiteral = Me.__BuildControl__control25()
        parser.AddParsedSubObject(aliasLiteral)
        menSlnoField = Me.__BuildControl__control26()
        parser.AddParsedSubObject(menSlnoField)
        routeLiteral = Me.__BuildControl__control27()
        parser.AddParsedSubObject(routeLiteral)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(ByVal container As Control)
        Dim parser As IParserAccessor = container
        ' The footer only closes tbody and table. It relies on the header slice having opened
        ' both.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRptSearch() As Repeater
        Dim searchRepeater As New Repeater()
        RptSearch = searchRepeater
        searchRepeater.TemplateControl = Me
        ' Header, item and footer templates are set, but no alternating template, so every data
        ' row is built from __BuildControl__control20.
        searchRepeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19))
        searchRepeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control20))
        searchRepeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control28))
        searchRepeater.ID = "RptSearch"
        Return searchRepeater
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlSearchLoad() As Button
        Dim newButton As New Button()
        SearchLoad = newButton
        newButton.TemplateControl = Me
        newButton.ApplyStyleSheetSkin(Me)
        newButton.ID = "SearchLoad"
        newButton.Text = "Button"
        ' The "hide" class keeps the button out of sight. Its client ID is written into the head
        ' output so that output can refer to it.
        newButton.CssClass = "hide"
        ' Posts back through script instead of a native submit. It is registered below as an
        ' asynchronous trigger of UpdatePanelSearch.
        newButton.UseSubmitBehavior = False
        Return newButton
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnsave() As Button
        Dim newButton As New Button()
        ' A different control from btSave in the entry panel. This hidden server Button is the one
        ' whose client ID goes into the head.
        btnsave = newButton
        newButton.TemplateControl = Me
        newButton.ApplyStyleSheetSkin(Me)
        newButton.ID = "btnsave"
        newButton.Text = "Button"
        newButton.CssClass = "hide"
        newButton.UseSubmitBehavior = False
        Return newButton
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control18(ByVal container As Control)
        Dim searchRepeater As Repeater
        Dim searchLoadButton As Button
        Dim hiddenSaveButton As Button
        Dim parser As IParserAccessor = container
        ' An empty spacer div ahead of the repeater, inside the search panel's template.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div class=""spacerdiv"">" & vbCrLf & "                            </div>" & vbCrLf & "                            "))
        searchRepeater = Me.__BuildControlRptSearch()
        parser.AddParsedSubObject(searchRepeater)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        searchLoadButton = Me.__BuildControlSearchLoad()
        parser.AddParsedSubObject(searchLoadButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
        hiddenSaveButton = Me.__BuildControlbtnsave()
        parser.AddParsedSubObject(hiddenSaveButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' Trigger ControlIDs are plain strings matched against control IDs. Renaming SearchLoad or
        ' btnsave requires changing these strings as well.
        trigger.ControlID = "SearchLoad"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnsave"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control29(ByVal triggerList As UpdatePanelTriggerCollection)
        ' Two triggers, added in order: SearchLoad, then btnsave. A postback from either one
        ' refreshes UpdatePanelSearch asynchronously.
        Dim searchLoadTrigger As AsyncPostBackTrigger = Me.__BuildControl__control30()
        triggerList.Add(searchLoadTrigger)
        Dim saveTrigger As AsyncPostBackTrigger = Me.__BuildControl__control31()
        triggerList.Add(saveTrigger)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanelSearch() As UpdatePanel
        Dim panel As New UpdatePanel()
        UpdatePanelSearch = panel
        ' The content is built lazily from __BuildControl__control18. The triggers are added right
        ' after the ID is set.
        panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control18))
        panel.ID = "UpdatePanelSearch"
        Me.__BuildControl__control29(panel.Triggers)
        Return panel
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim mainForm As New HtmlForm()
        form1 = mainForm
        mainForm.ID = "form1"
        Dim manager As ScriptManager
        Dim bedCodeField As HtmlInputHidden
        Dim inpatNoField As HtmlInputHidden
        Dim progress As UpdateProgress
        Dim entryPanel As UpdatePanel
        Dim searchPanel As UpdatePanel
        Dim parser As IParserAccessor = mainForm
        ' The outer SummaryDiv has a fixed 500px height and 99.9% width, and wraps everything
        ' inside the form.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""SummaryDiv"" style=""width: 99.9%; height: 500px; box-sizing: border-box; padding: 3px;"">" & vbCrLf & "            "))
        manager = Me.__BuildControlScriptManager1()
        parser.AddParsedSubObject(manager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""div_pageState"">" & vbCrLf & "                "))
        bedCodeField = Me.__BuildControlhdnBedCode()
        parser.AddParsedSubObject(bedCodeField)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        inpatNoField = Me.__BuildControlhdnInpatNo()
        parser.AddParsedSubObject(inpatNoField)
        ' Slice 30057 = 28801 + 1256, 505 bytes long. It comes after the hidden bed and inpatient
        ' fields and before the progress control.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30057, 505, True))
        progress = Me.__BuildControlUpdateProgress1()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        entryPanel = Me.__BuildControlUpdatePanelIntakeOutputEntry()
        parser.AddParsedSubObject(entryPanel)
        ' Slice 30562 = 30057 + 505, 1055 bytes long, ending at byte 31617. It is the markup
        ' between the entry panel and the search panel.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(30562, 1055, True))
        searchPanel = Me.__BuildControlUpdatePanelSearch()
        parser.AddParsedSubObject(searchPanel)
        ' Closes the three divs around the search panel, including SummaryDiv.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "    "))
        Return mainForm
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal targetPage As ns_medicationerrorform_aspx)
        ' Culture is set up before any control is built, so everything built afterwards sees the
        ' culture chosen by InitializeCulture.
        Me.InitializeCulture()
        Dim head As HtmlHead
        Dim mainForm As HtmlForm
        Dim parser As IParserAccessor = targetPage
        ' Doctype and html opening, then the head, the body opening, the form, and finally the
        ' body and html closing tags.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
        head = Me.__BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        mainForm = Me.__BuildControlform1()
        parser.AddParsedSubObject(mainForm)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base setup runs first. The resource pointer must be set before the tree is built,
        ' because CreateResourceBasedLiteralControl reads its slices from it.
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' Registers the two cached file dependencies after the tree exists.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation for later reads of the form, query string and cookies.
        ' Markup-like input in the Request lookups made while rendering the head raises
        ' HttpRequestValidationException.
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' A fixed value, so every instance reports the same type hash code.
        Return 1348508935
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal requestContext As HttpContext)
        ' Hands the whole request to the base page's processing, without extra steps before or
        ' after.
        MyBase.ProcessRequest(requestContext)
    End Sub
End Class
End Namespace
