' Builds the server control tree and HTML output for the delivery entry page at
' ~/NS/DeliveryEntry.aspx, on top of the NS_DeliveryEntry base class whose control fields each
' builder fills. FrameworkInitialize first points the page at a shared string resource, then
' __BuildControlTree creates one form. The form holds a ScriptManager, a patient banner, a row of
' hidden state inputs, a main UpdatePanel whose template builds the delivery and baby fields plus
' doctor and nurse repeaters, and a fixed toolbar inside a second, conditional UpdatePanel. Static
' markup between controls comes from inline literals or from resource slices addressed by offset
' and length. A render delegate writes the head, stamps the current time into client script twice,
' renders the form and closes the document.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Derives from NS_DeliveryEntry, so fields such as ScriptManager1, ddldeliverytype and
    ''' rptrconductdoc, assigned below but never declared here, are members of that base class. This
    ''' class only creates, configures and nests controls. The only handlers it attaches are the
    ''' DataBinding handlers of the repeater item controls.
    ''' </summary>
    Public Class ns_deliveryentry_aspx
        Inherits Global.NS_DeliveryEntry

        ''' <summary>
        ''' Shared by all instances of the page. It starts False, so the first constructor to run
        ''' fills the two shared fields below. Every later instance sees True and reuses those
        ''' values instead of reading them again.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's static markup block. Each CreateResourceBasedLiteralControl and
        ''' WriteUTF8ResourceString call copies a slice of it by offset and length. That only works
        ''' after FrameworkInitialize has installed the block with SetStringResourcePointer.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the two dependency paths built in the constructor. It is built once and
        ''' handed back to the framework on every FrameworkInitialize call.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Set on every instance before the shared check, so each page object carries its own
            ' virtual path even when the one-time setup below is skipped.
            Me.AppRelativeVirtualPath = "~/NS/DeliveryEntry.aspx"
            If Not __initialized Then
                ' Runs only on the first construction. The block read here is what every resource
                ' offset in this class indexes into.
                __stringResource = Me.ReadStringResource()
                ' VB arrays take the upper bound, so dependencies(1) gives two slots: the markup
                ' page and its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/NS/DeliveryEntry.aspx"
                dependencies(1) = "~/NS/DeliveryEntry.aspx.vb"
                ' The wrapped dependencies are computed once and kept in the shared field.
                ' FrameworkInitialize re-registers them for each request.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' Raised last, after both shared fields are assigned, so an instance that finds it
                ' True also finds the resource and dependencies already filled.
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False means methods such as Page_Load are not attached by their names. Any
        ''' page event handlers must be wired explicitly, for example with Handles clauses in the
        ''' base class.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            ' Every builder below follows the same steps: create the control, store it in its
            ' base-class field so page code can reach it, set its server ID and attributes, then
            ' return it for the caller to add to a parent.
            Dim __ctrl As ScriptManager = New ScriptManager()
            ' The ScriptManager is built first inside the form (see
            ' __BuildControlformparticulatereporting) because UpdatePanels require one on the page
            ' ahead of them.
            ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnload() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            btnload = __ctrl
            ' type=button keeps a browser click from submitting the form by itself. The inline
            ' display:none hides the button, so a user never sees or clicks it directly.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnload"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_pId() As HtmlGenericControl
            ' The banner value divs (patient ID, name, husband's name, IP number, admission date,
            ' room type, room, blood group) are built alike: an empty bold div with a server ID
            ' that shows nothing until code sets its content. The captions beside them are static
            ' literals in DivPatinfo.
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_pId = __ctrl
            __ctrl.ID = "divLbl_pId"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_PatientName() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_PatientName = __ctrl
            __ctrl.ID = "divLbl_PatientName"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_Husbandname() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_Husbandname = __ctrl
            __ctrl.ID = "divLbl_Husbandname"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_IpNo() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_IpNo = __ctrl
            __ctrl.ID = "divLbl_IpNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_AdmitDate = __ctrl
            __ctrl.ID = "divLbl_AdmitDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_NursingStation() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_NursingStation = __ctrl
            __ctrl.ID = "divLbl_NursingStation"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim __parser As IParserAccessor = __ctrl
            ' Default cell text. Setting InnerText or InnerHtml on divLbl_NursingStation clears
            ' this literal child and replaces it, so 'General Ward' shows only when nothing is
            ' assigned.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         General Ward" & vbCrLf & "                                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_RoomType() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_RoomType = __ctrl
            __ctrl.ID = "divLbl_RoomType"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDiv_Room() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Div_Room = __ctrl
            __ctrl.ID = "Div_Room"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLbl_bloodgroup() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divLbl_bloodgroup = __ctrl
            __ctrl.ID = "divLbl_bloodgroup"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnbloodCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            ' Rendered in the same table cell as divLbl_bloodgroup, right after it. Being inside
            ' the form, its value posts back with every submit, including async ones.
            hdnbloodCode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnbloodCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivPatinfo() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            DivPatinfo = __ctrl
            __ctrl.ID = "DivPatinfo"
            ' Inline style gives a full-width grey panel with 10px padding. box-sizing:border-box
            ' keeps that padding inside the 100% width instead of overflowing it.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; background-color: rgb(240,240,240); color: black; padding: 10px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim patientIdDiv As HtmlGenericControl
            Dim bloodCodeHidden As HtmlInputHidden
            Dim patientNameDiv, husbandNameDiv, ipNoDiv, admitDateDiv, nursingStationDiv, roomTypeDiv, roomDiv, bloodGroupDiv As HtmlGenericControl
            Dim __parser As IParserAccessor = __ctrl
            ' Slice (0, 261) opens the banner markup before the first value div. The slices in
            ' this class follow one another without gaps: 0 + 261 gives the next offset 261, 261 +
            ' 265 gives 526, and the chain runs through 903, 1622, 1921 and onward to the render
            ' method's 30531.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 261, True))
            patientIdDiv = __BuildControldivLbl_pId()
            __parser.AddParsedSubObject(patientIdDiv)
            ' Inline literals close the previous value cell and write the next caption cell. The
            ' value divs are spliced between them, so the order of these calls is the
            ' left-to-right order of the table cells.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Patient Name" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            patientNameDiv = __BuildControldivLbl_PatientName()
            __parser.AddParsedSubObject(patientNameDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & vbCrLf & "                                <td>Husband's name" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            husbandNameDiv = __BuildControldivLbl_Husbandname()
            __parser.AddParsedSubObject(husbandNameDiv)
            ' Offset 261 is exactly where the first slice ended (0 + 261). This slice sits between
            ' the husband's name value and the IP number value.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(261, 265, True))
            ipNoDiv = __BuildControldivLbl_IpNo()
            __parser.AddParsedSubObject(ipNoDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Admission Date" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            admitDateDiv = __BuildControldivLbl_AdmitDate()
            __parser.AddParsedSubObject(admitDateDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & "                                <td>Nursing Station" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            nursingStationDiv = __BuildControldivLbl_NursingStation()
            __parser.AddParsedSubObject(nursingStationDiv)
            ' 261 + 265 = 526, so this slice starts where the previous one stopped. It leads into
            ' the room type value div.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(526, 377, True))
            roomTypeDiv = __BuildControldivLbl_RoomType()
            __parser.AddParsedSubObject(roomTypeDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & "                                <td>Room" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            roomDiv = __BuildControlDiv_Room()
            __parser.AddParsedSubObject(roomDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>Blood Group" & vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    "))
            bloodGroupDiv = __BuildControldivLbl_bloodgroup()
            __parser.AddParsedSubObject(bloodGroupDiv)
            ' A short whitespace literal separates the blood group div from the hidden blood code
            ' in the same cell.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                     "))
            bloodCodeHidden = __BuildControlhdnbloodCode()
            __parser.AddParsedSubObject(bloodCodeHidden)
            ' Ends the last cell, the row and the table whose opening tags come before the first
            ' value div. The banner's structure is therefore split across the resource slices and
            ' these inline literals.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnpagestate() As HtmlInputHidden
            ' hdnpagestate and the seven hidden inputs after it sit in the form but outside both
            ' UpdatePanels. During an async postback their posted values still reach the server,
            ' but values the server writes into them are not sent back to the browser, because
            ' only updated panels are re-rendered.
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnpagestate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnpagestate"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnipno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnipno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnipno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnitcode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnitcode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnitcode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnptno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnptno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnptno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnselectedrow() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnselectedrow = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnselectedrow"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnstatus() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnstatus = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnstatus"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnnsuscode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnnsuscode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnnsuscode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdndrslno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdndrslno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdndrslno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            ' The server reads 'N' for Normal and 'A' for Abnormal. With no item marked selected,
            ' a DropDownList treats index 0 as selected, so a freshly built list reports 'N'.
            __ctrl.Value = "N"
            __ctrl.Text = "Normal"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "A"
            __ctrl.Text = "Abnormal"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As ListItemCollection)
            Dim normalItem As ListItem = __BuildControl__control4()
            __ctrl.Add(normalItem)
            Dim abnormalItem As ListItem = __BuildControl__control5()
            __ctrl.Add(abnormalItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlddldeliverytype() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            ' Built from UpdatePanel1's content template, so this field, like the others filled
            ' from __BuildControl__control2, stays Nothing until UpdatePanel1 instantiates that
            ' template.
            ddldeliverytype = __ctrl
            __ctrl.TemplateControl = Me
            ' The page's stylesheet theme, if any, is applied before ID and Items are set.
            ' Settings made after it, here and in page code, take precedence over skin values.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ddldeliverytype"
            ' Fills the list's Items collection directly, rather than adding parsed children as
            ' the HtmlSelect builders do.
            __BuildControl__control3(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtabnormaltype() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtabnormaltype = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "dtype")
            ' Starts hidden through inline display:none. Hiding does not disable it, so whatever
            ' it holds still posts back with the form even while it is invisible.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none; margin-top: 8px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtabnormaltype"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdndelabnormalcode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            ' Paired with txtabnormaltype and rendered right after it. The visible text and this
            ' hidden value travel to the server as two separate form fields.
            hdndelabnormalcode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdndelabnormalcode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtdeliverydatetime() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtdeliverydatetime = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' readonly blocks typing but, unlike disabled, still lets the value post back. The
            ' field can only be filled by script, not by the keyboard.
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ' The Mandatory class is markup only. Nothing in this class checks that the field is
            ' filled.
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            __ctrl.ID = "txtdeliverydatetime"
            ' The placeholder shows only while the box is empty.
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/MM/yyyy HH:MM AM/PM")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtgravida() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtgravida = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' MaxLength renders a maxlength attribute of 1, so the browser accepts a single
            ' character. Together with a digit-only key filter that means 0 through 9.
            __ctrl.MaxLength = 1
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "numeric")
            __ctrl.ID = "txtgravida"
            ' onkeypress returns the script function's result. A false return cancels the
            ' keystroke, which is how isNumber can block a key before it lands in the box.
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtpara() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtpara = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.MaxLength = 1
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "numeric")
            __ctrl.ID = "txtpara"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxthb() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txthb = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' Five characters allow values such as '11.25' or '9.8'. numDotOnly is the key filter
            ' used on the decimal fields (Hb, placenta weight, cord length, baby weight and
            ' height); isNumber is used on the whole-number ones.
            __ctrl.MaxLength = 5
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "numeric")
            __ctrl.ID = "txthb"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxttermweek() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txttermweek = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' Two characters cap the entry at 99.
            __ctrl.MaxLength = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "numeric")
            __ctrl.ID = "txttermweek"
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtedd() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtedd = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' Read-only like the delivery date, so it is set by script or by the server, never
            ' typed. Its placeholder expects a date without time.
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.ID = "txtedd"
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/MM/yyyy")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtanticomplication() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            txtanticomplication = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtanticomplication"
            ' Cols 5 and Rows 5 become the cols and rows attributes. The inline width of 80% and
            ' height of 40px !important override that size visually, and resize:none stops the
            ' user dragging it larger.
            __ctrl.Cols = 5
            ' Set as a plain attribute, so browsers that honour maxlength on textareas stop typing
            ' at 500 characters. The server receives whatever is posted.
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
            __ctrl.Name = "txtantinetalcomplication"
            __ctrl.Rows = 5
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;resize:none; max-width: 100%;height: 40px !important; margin-right: 2%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtdeliverynotes() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            txtdeliverynotes = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtdeliverynotes"
            __ctrl.Cols = 5
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
            __ctrl.Name = "txtdeliverynotes"
            __ctrl.Rows = 5
            ' Same sizing rules as the complication box above. Only the order of the style
            ' declarations differs.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; max-width: 100%;resize:none; height: 40px !important; margin-right: 2%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtfirsthh() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtfirsthh = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtfirsthh"
            ' First of three hour/minute pairs (first, seconds, third). Each box takes two
            ' characters through the same isNumber filter, for example '07' and '45'. Upper limits
            ' such as 23 hours or 59 minutes are not set here.
            __ctrl.MaxLength = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "HH")
            ' The classes 'hour' and 'min' are shared by all three pairs. Anything that selects by
            ' class reaches all six boxes at once.
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "hour")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtfirstmm() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtfirstmm = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtfirstmm"
            ' Minute box of the first pair, with the same two-character limit as its hour box.
            __ctrl.MaxLength = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "mm")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "min")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtsecondshh() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtsecondshh = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtsecondshh"
            ' The hour box of the second pair sets its class before its placeholder. Attribute
            ' order has no effect on behaviour.
            __ctrl.MaxLength = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "hour")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "HH")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtsecondsmm() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtsecondsmm = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtsecondsmm"
            __ctrl.MaxLength = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "min")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "mm")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtthirdshh() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtthirdshh = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtthirdshh"
            ' The third pair repeats the first pair's settings exactly.
            __ctrl.MaxLength = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "HH")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "hour")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtthirdmm() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtthirdmm = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtthirdmm"
            __ctrl.MaxLength = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "mm")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "min")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtplacentawt() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtplacentawt = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtplacentawt"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "numeric")
            ' Floats left so the unit dropdown built next can sit beside it on the same line.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "float: left;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
            ' Set after the attributes. It still renders as maxlength 5, giving values such as
            ' '450' or '0.55'.
            __ctrl.MaxLength = 5
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            ' 'G' (Gm) is index 0, so a new list defaults to grams. The server reads the unit as
            ' 'G' or 'K', separately from the number in txtplacentawt.
            __ctrl.Value = "G"
            __ctrl.Text = "Gm"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "K"
            __ctrl.Text = "Kg"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As ListItemCollection)
            Dim gramItem As ListItem = __BuildControl__control7()
            __ctrl.Add(gramItem)
            Dim kilogramItem As ListItem = __BuildControl__control8()
            __ctrl.Add(kilogramItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlddlplacentaunit() As DropDownList
            Dim __ctrl As DropDownList = New DropDownList()
            ddlplacentaunit = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ddlplacentaunit"
            ' A fixed 50-pixel width keeps the two short unit options narrow beside the weight
            ' box.
            __ctrl.Width = New Unit(50.0R, UnitType.Pixel)
            __ctrl.CssClass = "unit"
            __BuildControl__control6(__ctrl.Items)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtcordlength() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtcordlength = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtcordlength"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "numeric")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
            ' Five characters with the decimal filter, for example '52.5'.
            __ctrl.MaxLength = 5
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtbloodloss() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtbloodloss = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtbloodloss"
            ' No MaxLength and no key filter are set, unlike the neighbouring measurement boxes,
            ' so free text can be typed.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtapgar1mt() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtapgar1mt = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtapgar1mt"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; margin-top: 5%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' Two characters and digits only, so each box holds 0 to 99. The 1-minute and 5-minute
            ' boxes are configured identically.
            __ctrl.MaxLength = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtapgar5min() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtapgar5min = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtapgar5min"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%; margin-top: 5%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.MaxLength = 2
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return isNumber(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtanesthasia() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtanesthasia = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtanesthasia"
            ' Visible text only. The value beside it that posts separately is
            ' hdnanesthasiatypecode, built next.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnanesthasiatypecode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnanesthasiatypecode = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdnanesthasiatypecode"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtanesthesist() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtanesthesist = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtanesthesist"
            ' 90% width with border-box, so padding and border stay within that 90%.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90% !important;box-sizing:border-box;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnanethesist() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnanethesist = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Paired with txtanesthesist. The text and this hidden value post as two separate
            ' fields.
            __ctrl.ID = "hdnanethesist"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            ' An empty Value at index 0 lets the server tell 'nothing chosen' apart from 'M', 'F'
            ' or 'T'.
            __ctrl.Value = ""
            __ctrl.Text = "Select"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "M"
            __ctrl.Text = "Male"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "F"
            __ctrl.Text = "Female"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "T"
            __ctrl.Text = "Transgender"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlselbabysex() As HtmlSelect
            Dim __ctrl As HtmlSelect = New HtmlSelect()
            selbabysex = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "selbabysex"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 8px;")
            Dim selectItem As ListItem = __BuildControl__control9()
            Dim maleItem, femaleItem, transgenderItem As ListItem
            ' HtmlSelect turns ListItem children passed through AddParsedSubObject into its Items,
            ' so the order of these calls is the option order: Select, Male, Female, Transgender.
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(selectItem)
            maleItem = __BuildControl__control10()
            __parser.AddParsedSubObject(maleItem)
            femaleItem = __BuildControl__control11()
            __parser.AddParsedSubObject(femaleItem)
            transgenderItem = __BuildControl__control12()
            __parser.AddParsedSubObject(transgenderItem)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtbwt() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtbwt = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtbwt"
            ' The inline !important margin keeps the 8px gap below the box, matching the selects
            ' in the same row.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;margin-bottom:8px !important")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.MaxLength = 5
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtbht() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtbht = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtbht"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;margin-bottom:8px !important")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ' Same five-character decimal rule as baby weight, for example '49.5'.
            __ctrl.MaxLength = 5
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            ' 'Y' comes first, so a new select shows Yes until the user or code changes it.
            __ctrl.Value = "Y"
            __ctrl.Text = "Yes"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "N"
            __ctrl.Text = "No"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlselalive() As HtmlSelect
            Dim __ctrl As HtmlSelect = New HtmlSelect()
            selalive = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "selalive"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 8px;")
            Dim yesItem As ListItem = __BuildControl__control13()
            Dim noItem As ListItem
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(yesItem)
            noItem = __BuildControl__control14()
            __parser.AddParsedSubObject(noItem)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            ' No Text is set, so the option displays its Value, which is empty. The list therefore
            ' opens on a blank choice.
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "Y"
            __ctrl.Text = "Yes"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "N"
            __ctrl.Text = "No"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlselbsb() As HtmlSelect
            Dim __ctrl As HtmlSelect = New HtmlSelect()
            selbsb = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "selbsb"
            ' Rendered with the disabled attribute, so the browser neither lets the user pick an
            ' option nor submits its value. The server gets a posted value for it only if script
            ' removes the attribute before the submit.
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 8px;")
            ' seliud carries the same 'alive' class and the same disabled start. Selecting by that
            ' class reaches both selects together.
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "alive")
            Dim emptyItem As ListItem = __BuildControl__control15()
            Dim yesItem, noItem As ListItem
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(emptyItem)
            yesItem = __BuildControl__control16()
            __parser.AddParsedSubObject(yesItem)
            noItem = __BuildControl__control17()
            __parser.AddParsedSubObject(noItem)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "Y"
            __ctrl.Text = "Yes"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "N"
            __ctrl.Text = "No"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlseliud() As HtmlSelect
            Dim __ctrl As HtmlSelect = New HtmlSelect()
            seliud = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "seliud"
            ' Starts disabled, like selbsb, with the same blank, Yes, No options.
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: 8px;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "alive")
            Dim emptyItem As ListItem = __BuildControl__control18()
            Dim yesItem, noItem As ListItem
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(emptyItem)
            yesItem = __BuildControl__control19()
            __parser.AddParsedSubObject(yesItem)
            noItem = __BuildControl__control20()
            __parser.AddParsedSubObject(noItem)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtpediatrician() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtpediatrician = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtpediatrician"
            ' Width and bottom margin are forced with !important so they win over other stylesheet
            ' rules.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90% !important;margin-bottom:8px !important;box-sizing:border-box;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnpediatrician() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnpediatrician = __ctrl
            ' Paired with txtpediatrician and rendered right after it in the same cell.
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnpediatrician"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtconducteddoc() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtconducteddoc = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtconducteddoc"
            ' Visible text for the conducting doctor. Its hidden partner, hdnconductdoccode, is
            ' placed further on, inside the Unit cell.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnconductdoccode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnconductdoccode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnconductdoccode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtunit() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtunit = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtunit"
            ' Same 90% border-box sizing as the anaesthetist box.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90% !important;box-sizing:border-box;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnunit() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnunit = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnunit"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtdocsearch() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtdocsearch = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtdocsearch"
            ' display:block puts the search box on its own line, directly above the scrolling
            ' doctor list that follows it.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: block; width: 90%;box-sizing:border-box")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Search")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            ' The doctor list header is a single slice starting at 903 = 526 + 377. The nurse
            ' header uses the same length, 719, starting at 1921.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(903, 719, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hiddocname"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Attached here so the value is filled when the repeater binds each item. A plain
            ' postback without DataBind never runs the handler.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return __ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            ' For a control inside an item template, BindingContainer is the RepeaterItem. Its
            ' DataItem is the row being bound and is only set while binding runs.
            container = CType(target.BindingContainer, RepeaterItem)
            ' container.DataItem("DocName") is a late-bound default-property call, so each row
            ' must expose a default indexer taking a column name, as a DataRowView does. A missing
            ' column fails during binding. Convert.ToString turns DBNull into an empty string.
            target.Value = Convert.ToString(container.DataItem("DocName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As DataBoundLiteralControl
            ' One static slot and one bound slot. No static string is ever set, so only the
            ' encoded name is written.
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control25
            Return __ctrl
        End Function

        Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Encoded before output because the name goes straight into the HTML. For example, 'A
            ' & B' is written as 'A &amp; B' and '<x>' as '&lt;x&gt;'.
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("DocName"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlGenericControl
            ' A label element whose only child is the bound name literal. Its text is fixed at
            ' bind time, not on later postbacks.
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lbldocname"
            Dim nameLiteral As DataBoundLiteralControl = __BuildControl__control25()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(nameLiteral)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hiddoccode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return __ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Converted with the current culture. For a numeric code that matters: 1234.5 becomes
            ' '1234,5' under a culture that uses a decimal comma.
            target.Value = Convert.ToString(container.DataItem("DoCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chkselect")
            __ctrl.ID = "chkSelect"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return __ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Checked whenever DRC_SLNO holds anything other than DBNull, including 0 or an empty
            ' string. Rows where it is DBNull start unchecked. IIf evaluates both branches, which
            ' costs nothing here because both are constants.
            target.Checked = CBool(IIf(IsDBNull(container.DataItem("DRC_SLNO")), False, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As Control)
            Dim docNameHidden As HtmlInputHidden
            Dim docNameLabel As HtmlGenericControl
            Dim docCodeHidden As HtmlInputHidden
            Dim selectCheckBox As HtmlInputCheckBox
            Dim __parser As IParserAccessor = __ctrl
            ' The item row starts with slice (1622, 299); 903 + 719 = 1622. It comes before the
            ' hidden doctor name.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1622, 299, True))
            docNameHidden = __BuildControl__control23()
            __parser.AddParsedSubObject(docNameHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            docNameLabel = __BuildControl__control24()
            __parser.AddParsedSubObject(docNameLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            docCodeHidden = __BuildControl__control26()
            __parser.AddParsedSubObject(docCodeHidden)
            ' Closes the name cell and opens a nowrap cell 8% wide that holds the select checkbox.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    </td>" & vbCrLf & "                                                                    <td nowrap style=""width: 8%;"">" & vbCrLf & "                                                                        "))
            selectCheckBox = __BuildControl__control27()
            __parser.AddParsedSubObject(selectCheckBox)
            ' Closes the checkbox cell and the row. Each bound row therefore yields one complete
            ' table row.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    </td>" & vbCrLf & "                                                                </tr>" & vbCrLf & "                                                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control28(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            ' The footer emits only the closing tbody and table tags. Their opening tags have to
            ' come before the items.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                </tbody> </table>" & vbCrLf & "                                                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptrconductdoc() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            rptrconductdoc = __ctrl
            ' Each template is a delegate to a builder above. The repeater creates header, items
            ' and footer only when it is data-bound or, on postback, rebuilt from view state. Each
            ' RepeaterItem is a naming container, so IDs such as chkSelect repeat safely and get a
            ' per-row client ID.
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control21))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control22))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control28))
            __ctrl.ID = "rptrconductdoc"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivconductdoc() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divconductdoc = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divconductdoc"
            ' A max-height of 55px with overflow:auto turns the list into a small scrolling box
            ' once its rows are taller than that.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;box-sizing:border-box;margin-top:-10px; max-height: 55px; overflow: auto; ")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim doctorRepeater As Repeater
            Dim __parser As IParserAccessor = __ctrl
            ' An inner full-width div wraps the repeater inside the bordered box.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    <div style=""width: 100%;"">" & vbCrLf & "                                                        "))
            doctorRepeater = __BuildControlrptrconductdoc()
            __parser.AddParsedSubObject(doctorRepeater)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </div>" & vbCrLf & "                                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtnursearch() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            txtnursearch = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtnursearch"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: block; width: 90%;box-sizing:border-box")
            ' Mirrors txtdocsearch, placed above the nurse list.
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Search")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control29(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            ' The nurse header starts at 1921 = 1622 + 299 and reuses the doctor header's length
            ' of 719.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1921, 719, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            ' Output is static string 0, then the bound NR_NAME, HTML-encoded, then static string 1. A name X
            ' renders as value='X' inside a plain input. That input has an id but no name
            ' attribute, so browsers leave it out of the posted form; only client script can read
            ' it.
            __ctrl.SetStaticString(0, vbCrLf & "                                                                <tr class=""TableData"">" & vbCrLf & "                                                                    <td style=""overflow: hidden; text-overflow: ellipsis; width: 40%;"">" & vbCrLf & "                                                                        <input id=""hidNsname"" value='")
            __ctrl.SetStaticString(1, "' type=""hidden"" />" & vbCrLf & "                                                                        ")
            ' The bound part is filled per row by the handler below. The two static strings stay
            ' the same for every row.
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control31
            Return __ctrl
        End Function

        Public Sub __DataBind__control31(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' The same NR_NAME value also feeds the label built by __BuildControl__control32, so
            ' it is read twice for each row.
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("NR_NAME"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control33
            Return __ctrl
        End Function

        Public Sub __DataBind__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(container.DataItem("NR_NAME"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            __ctrl.TemplateControl = Me
            ' Same server ID as the doctor list's label. The two lists sit in different repeaters
            ' and each item is its own naming container, so they do not clash server-side.
            __ctrl.ID = "lbldocname"
            Dim nameLiteral As DataBoundLiteralControl = __BuildControl__control33()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(nameLiteral)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidnrcode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control34
            Return __ctrl
        End Function

        Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' NR_SLNO is converted with the current culture, like the doctor code.
            target.Value = Convert.ToString(container.DataItem("NR_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "chkselect")
            __ctrl.ID = "chkSelect"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control35
            Return __ctrl
        End Function

        Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Same rule as the doctor list: only a DBNull DRC_SLNO leaves the box unchecked.
            target.Checked = CBool(IIf(IsDBNull(container.DataItem("DRC_SLNO")), False, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control30(ByVal __ctrl As Control)
            ' The nurse row opens with the bound literal rather than a resource slice. The row's
            ' opening tags and the plain hidNsname input are written per item.
            Dim rowLiteral As DataBoundLiteralControl = __BuildControl__control31()
            Dim nurseNameLabel As HtmlGenericControl
            Dim nurseCodeHidden As HtmlInputHidden
            Dim selectCheckBox As HtmlInputCheckBox
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(rowLiteral)
            nurseNameLabel = __BuildControl__control32()
            __parser.AddParsedSubObject(nurseNameLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                        "))
            nurseCodeHidden = __BuildControl__control34()
            __parser.AddParsedSubObject(nurseCodeHidden)
            ' Starts with '</td>' with no leading line break. It closes the name cell directly
            ' after the hidden code, then opens the checkbox cell.
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                                                    <td nowrap style=""width: 8%;"">" & vbCrLf & "                                                                        "))
            selectCheckBox = __BuildControl__control35()
            __parser.AddParsedSubObject(selectCheckBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                    </td>" & vbCrLf & vbCrLf & "                                                                </tr>" & vbCrLf & "                                                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control36(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            ' Identical to the doctor list footer.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                </tbody> </table>" & vbCrLf & "                                                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptconductrnus() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            rptconductrnus = __ctrl
            ' Header, item and footer builders for the nurse list follow the same pattern as
            ' rptrconductdoc.
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control29))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control30))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control36))
            __ctrl.ID = "rptconductrnus"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivconductnur() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            divconductnur = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divconductnur"
            ' Same scrolling box as the doctor list: 55px maximum height with automatic
            ' scrollbars.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%;box-sizing:border-box;margin-top:-10px; max-height:55px; overflow: auto; ")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            Dim nurseRepeater As Repeater
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    <div style=""width: 100%;"">" & vbCrLf & "                                                        "))
            nurseRepeater = __BuildControlrptconductrnus()
            __parser.AddParsedSubObject(nurseRepeater)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </div>" & vbCrLf & "                                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim deliveryTypeList As DropDownList
            Dim antiComplicationArea, deliveryNotesArea As HtmlTextArea
            Dim firstHourText, firstMinuteText, secondHourText, secondMinuteText, thirdHourText, thirdMinuteText, placentaWeightText As HtmlInputText
            Dim placentaUnitList As DropDownList
            Dim abnormalTypeText, cordLengthText, bloodLossText, apgar1Text, apgar5Text, anesthesiaText As HtmlInputText
            Dim anesthesiaTypeHidden As HtmlInputHidden
            Dim anesthetistText As HtmlInputText
            Dim anesthetistHidden As HtmlInputHidden
            Dim babySexSelect As HtmlSelect
            Dim babyWeightText As HtmlInputText
            Dim abnormalCodeHidden As HtmlInputHidden
            Dim babyHeightText As HtmlInputText
            Dim aliveSelect, bsbSelect, iudSelect As HtmlSelect
            Dim pediatricianText As HtmlInputText
            Dim pediatricianHidden As HtmlInputHidden
            Dim conductedDocText As HtmlInputText
            Dim conductDocHidden As HtmlInputHidden
            Dim unitText As HtmlInputText
            Dim unitHidden As HtmlInputHidden
            Dim deliveryDateText, docSearchText As HtmlInputText
            Dim conductDocDiv As HtmlGenericControl
            Dim nurseSearchText As HtmlInputText
            Dim conductNurseDiv As HtmlGenericControl
            Dim gravidaText, paraText, hbText, termWeekText, eddText As HtmlInputText
            Dim __parser As IParserAccessor = __ctrl
            ' Slice (2640, 743) opens the panel's content; 1921 + 719 = 2640.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2640, 743, True))
            deliveryTypeList = __BuildControlddldeliverytype()
            __parser.AddParsedSubObject(deliveryTypeList)
            ' 2640 + 743 = 3383. This slice sits between the delivery type list and the abnormal
            ' type box.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3383, 440, True))
            abnormalTypeText = __BuildControltxtabnormaltype()
            __parser.AddParsedSubObject(abnormalTypeText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            abnormalCodeHidden = __BuildControlhdndelabnormalcode()
            __parser.AddParsedSubObject(abnormalCodeHidden)
            ' 3383 + 440 = 3823, after the hidden abnormal code.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3823, 324, True))
            deliveryDateText = __BuildControltxtdeliverydatetime()
            __parser.AddParsedSubObject(deliveryDateText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4147, 272, True))
            gravidaText = __BuildControltxtgravida()
            __parser.AddParsedSubObject(gravidaText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4419, 269, True))
            paraText = __BuildControltxtpara()
            __parser.AddParsedSubObject(paraText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4688, 267, True))
            hbText = __BuildControltxthb()
            __parser.AddParsedSubObject(hbText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4955, 278, True))
            termWeekText = __BuildControltxttermweek()
            __parser.AddParsedSubObject(termWeekText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5233, 268, True))
            eddText = __BuildControltxtedd()
            __parser.AddParsedSubObject(eddText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5501, 313, True))
            antiComplicationArea = __BuildControltxtanticomplication()
            __parser.AddParsedSubObject(antiComplicationArea)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5814, 308, True))
            deliveryNotesArea = __BuildControltxtdeliverynotes()
            __parser.AddParsedSubObject(deliveryNotesArea)
            ' The longest slice inside the template, 1971 characters from 6122 (5814 + 308). It
            ' comes before the first hour box.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6122, 1971, True))
            firstHourText = __BuildControltxtfirsthh()
            __parser.AddParsedSubObject(firstHourText)
            ' Inline literals close one cell and open the next, so the six time boxes sit in
            ' adjacent cells of one row.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            firstMinuteText = __BuildControltxtfirstmm()
            __parser.AddParsedSubObject(firstMinuteText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            secondHourText = __BuildControltxtsecondshh()
            __parser.AddParsedSubObject(secondHourText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            secondMinuteText = __BuildControltxtsecondsmm()
            __parser.AddParsedSubObject(secondMinuteText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            thirdHourText = __BuildControltxtthirdshh()
            __parser.AddParsedSubObject(thirdHourText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            thirdMinuteText = __BuildControltxtthirdmm()
            __parser.AddParsedSubObject(thirdMinuteText)
            ' 6122 + 1971 = 8093. This slice leads into the placenta weight box.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8093, 499, True))
            placentaWeightText = __BuildControltxtplacentawt()
            __parser.AddParsedSubObject(placentaWeightText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            placentaUnitList = __BuildControlddlplacentaunit()
            __parser.AddParsedSubObject(placentaUnitList)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8592, 256, True))
            cordLengthText = __BuildControltxtcordlength()
            __parser.AddParsedSubObject(cordLengthText)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8848, 292, True))
            bloodLossText = __BuildControltxtbloodloss()
            __parser.AddParsedSubObject(bloodLossText)
            ' (9140, 740) precedes the APGAR boxes; 8848 + 292 = 9140.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9140, 740, True))
            apgar1Text = __BuildControltxtapgar1mt()
            __parser.AddParsedSubObject(apgar1Text)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9880, 284, True))
            apgar5Text = __BuildControltxtapgar5min()
            __parser.AddParsedSubObject(apgar5Text)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10164, 622, True))
            anesthesiaText = __BuildControltxtanesthasia()
            __parser.AddParsedSubObject(anesthesiaText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            anesthesiaTypeHidden = __BuildControlhdnanesthasiatypecode()
            __parser.AddParsedSubObject(anesthesiaTypeHidden)
            ' Closes the anaesthesia cell, then writes the 'Anaesthetist' caption cell with 30px
            ' left padding and opens the cell for txtanesthesist.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""padding-left: 30px;"">Anaesthetist</td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
            anesthetistText = __BuildControltxtanesthesist()
            __parser.AddParsedSubObject(anesthetistText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            anesthetistHidden = __BuildControlhdnanethesist()
            __parser.AddParsedSubObject(anesthetistHidden)
            ' 10164 + 622 = 10786. The 1251-character slice leads into the baby row, whose cells
            ' follow as inline literals.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10786, 1251, True))
            babySexSelect = __BuildControlselbabysex()
            __parser.AddParsedSubObject(babySexSelect)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            babyWeightText = __BuildControltxtbwt()
            __parser.AddParsedSubObject(babyWeightText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            babyHeightText = __BuildControltxtbht()
            __parser.AddParsedSubObject(babyHeightText)
            ' Starts with '</td>' and no line break, closing the baby height cell directly.
            __parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            aliveSelect = __BuildControlselalive()
            __parser.AddParsedSubObject(aliveSelect)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            bsbSelect = __BuildControlselbsb()
            __parser.AddParsedSubObject(bsbSelect)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            iudSelect = __BuildControlseliud()
            __parser.AddParsedSubObject(iudSelect)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & vbCrLf & "                                                        <td>" & vbCrLf & "                                                            "))
            pediatricianText = __BuildControltxtpediatrician()
            __parser.AddParsedSubObject(pediatricianText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
            pediatricianHidden = __BuildControlhdnpediatrician()
            __parser.AddParsedSubObject(pediatricianHidden)
            ' 10786 + 1251 = 12037. This slice sits between the pediatrician and the conducting
            ' doctor.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12037, 516, True))
            conductedDocText = __BuildControltxtconducteddoc()
            __parser.AddParsedSubObject(conductedDocText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""padding-left: 30px;"">Unit</td>" & vbCrLf & "                                            <td>&nbsp;"))
            ' Added after the 'Unit' caption cell opens, so the hidden doctor code renders inside
            ' the unit cell just before txtunit, not beside txtconducteddoc. Its position does not
            ' change what it posts.
            conductDocHidden = __BuildControlhdnconductdoccode()
            __parser.AddParsedSubObject(conductDocHidden)
            unitText = __BuildControltxtunit()
            __parser.AddParsedSubObject(unitText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            unitHidden = __BuildControlhdnunit()
            __parser.AddParsedSubObject(unitHidden)
            ' (12553, 358) leads into the doctor search box; 12037 + 516 = 12553.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12553, 358, True))
            docSearchText = __BuildControltxtdocsearch()
            __parser.AddParsedSubObject(docSearchText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            conductDocDiv = __BuildControldivconductdoc()
            __parser.AddParsedSubObject(conductDocDiv)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12911, 266, True))
            nurseSearchText = __BuildControltxtnursearch()
            __parser.AddParsedSubObject(nurseSearchText)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            conductNurseDiv = __BuildControldivconductnur()
            __parser.AddParsedSubObject(conductNurseDiv)
            ' The last slice in the template ends at 13177 + 371 = 13548, the offset where the
            ' form builder resumes.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13177, 371, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            UpdatePanel1 = __ctrl
            ' No UpdateMode is set, so the panel keeps the default Always and is re-rendered on
            ' every async postback. Its content template is the large builder above.
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            __ctrl.ID = "UpdatePanel1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnCancelActionFor() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            ' Sits in divCancelMsgBox, which is rendered with display:none. The field still posts
            ' back because hiding it does not disable it.
            hdnCancelActionFor = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCancelActionFor"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnnew() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            btnnew = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnnew"
            __ctrl.Value = "New"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' Inline display:none hides the New button. The Print button below is hidden the same
            ' way.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnprint() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            btnprint = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnprint"
            __ctrl.Value = "Print"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtndelete() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            btndelete = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btndelete"
            ' The access key L matches the caption 'Delete[Alt + L]'. In most browsers Alt+L
            ' activates the button.
            CType(__ctrl, IAttributeAccessor).SetAttribute("accesskey", "L")
            __ctrl.Value = "Delete[Alt + L]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            ' A Web Forms Button, so it renders as a submit button and raises Click on the server.
            ' The trigger on UpdatePanel2 makes that postback asynchronous.
            Dim __ctrl As Button = New Button()
            btSave = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btSave"
            ' The access key S matches the 'Save[Alt + S]' caption.
            __ctrl.AccessKey = "S"
            __ctrl.Text = "Save[Alt + S]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' 'Style' is written with a capital S. HTML attribute names are case-insensitive, so
            ' it still applies.
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px; top: 0px; left: 0px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtncancel() As Button
            Dim __ctrl As Button = New Button()
            btncancel = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btncancel"
            ' An empty Text with display:none gives a submit button that has no caption and is
            ' invisible.
            __ctrl.Text = ""
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", " width: 100px; display: none")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control38(ByVal __ctrl As Control)
            Dim newButton, printButton, deleteButton As HtmlInputButton
            Dim saveButton, cancelButton As Button
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            newButton = __BuildControlbtnnew()
            __parser.AddParsedSubObject(newButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            printButton = __BuildControlbtnprint()
            __parser.AddParsedSubObject(printButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                "))
            deleteButton = __BuildControlbtndelete()
            __parser.AddParsedSubObject(deleteButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            saveButton = __BuildControlbtSave()
            __parser.AddParsedSubObject(saveButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            cancelButton = __BuildControlbtncancel()
            __parser.AddParsedSubObject(cancelButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            ' Triggers find their controls by server ID. Renaming btndelete or btSave means
            ' updating these strings, or the trigger lookup fails at runtime.
            __ctrl.ControlID = "btndelete"
            ' ServerClick is the event HtmlInputButton raises on the server. Click, in the next
            ' trigger, is the event of the Web Forms Button.
            __ctrl.EventName = "ServerClick"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btSave"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control39(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim deleteTrigger As AsyncPostBackTrigger = __BuildControl__control40()
            __ctrl.Add(deleteTrigger)
            Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control41()
            __ctrl.Add(saveTrigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            UpdatePanel2 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control38))
            __ctrl.ID = "UpdatePanel2"
            ' Conditional means the toolbar panel refreshes only when one of its triggers fires,
            ' when it is updated explicitly, or when a child control posts back. It is not
            ' refreshed on every async postback.
            __ctrl.UpdateMode = UpdatePanelUpdateMode.Conditional
            ' The style is applied only if UpdatePanel exposes IAttributeAccessor. Otherwise it is
            ' skipped silently rather than failing the cast.
            If TypeOf __ctrl Is IAttributeAccessor Then CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 98%;")
            __BuildControl__control39(__ctrl.Triggers)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "ToolDiv")
            ' A toolbar fixed 45px tall at the bottom of the viewport with right-aligned buttons.
            ' It stays in place while the entry form scrolls.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: fixed; left: 0px; border: 1px solid #DDD9D9; box-sizing: border-box; text-align: right; bottom: 0px; background-color: #f1f1f1; width: 100%; height: 45px; padding: 12px;")
            Dim toolPanel As UpdatePanel
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  "))
            toolPanel = __BuildControlUpdatePanel2()
            __parser.AddParsedSubObject(toolPanel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlformparticulatereporting() As HtmlForm
            ' The single server form. Every input on the page, including both UpdatePanels, sits
            ' inside it.
            Dim __ctrl As HtmlForm = New HtmlForm()
            formparticulatereporting = __ctrl
            __ctrl.ID = "formparticulatereporting"
            Dim scriptManager As ScriptManager
            Dim nsusCodeHidden, drSlnoHidden As HtmlInputHidden
            Dim mainPanel As UpdatePanel
            Dim cancelActionHidden As HtmlInputHidden
            Dim toolDiv As HtmlGenericControl
            Dim loadButton As HtmlInputButton
            Dim patientInfoDiv As HtmlGenericControl
            Dim pageStateHidden, ipNoHidden, itCodeHidden, ptNoHidden, selectedRowHidden, statusHidden As HtmlInputHidden
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
            ' Added before any UpdatePanel. A ScriptManager must come earlier in the tree than the
            ' controls that need it.
            scriptManager = __BuildControlScriptManager1()
            __parser.AddParsedSubObject(scriptManager)
            ' 13177 + 371 = 13548, so the form continues exactly where the entry template's last
            ' slice ended.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13548, 781, True))
            loadButton = __BuildControlbtnload()
            __parser.AddParsedSubObject(loadButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "                     "))
            ' The patient banner sits outside both UpdatePanels, so it is rendered on full page
            ' loads and is not refreshed by async postbacks.
            patientInfoDiv = __BuildControlDivPatinfo()
            __parser.AddParsedSubObject(patientInfoDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            <div class=""Clear"">" & vbCrLf & "                "))
            pageStateHidden = __BuildControlhdnpagestate()
            __parser.AddParsedSubObject(pageStateHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            ipNoHidden = __BuildControlhdnipno()
            __parser.AddParsedSubObject(ipNoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            itCodeHidden = __BuildControlhdnitcode()
            __parser.AddParsedSubObject(itCodeHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            ptNoHidden = __BuildControlhdnptno()
            __parser.AddParsedSubObject(ptNoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            selectedRowHidden = __BuildControlhdnselectedrow()
            __parser.AddParsedSubObject(selectedRowHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            statusHidden = __BuildControlhdnstatus()
            __parser.AddParsedSubObject(statusHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            nsusCodeHidden = __BuildControlhdnnsuscode()
            __parser.AddParsedSubObject(nsusCodeHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            drSlnoHidden = __BuildControlhdndrslno()
            __parser.AddParsedSubObject(drSlnoHidden)
            ' Closes the 'Clear' div that wraps the eight hidden inputs.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            </div>" & vbCrLf & "            "))
            ' Both update panels sit in this form. The main panel comes after the hidden fields
            ' and before the cancel message box.
            mainPanel = __BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(mainPanel)
            ' A hidden message box. Its id is fixed in markup, not generated, so script can find
            ' it as divCancelMsgBox.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div style='display:none' class=""LGBorder LGShadow divCancelMsgBox"" id=""divCancelMsgBox"">" & vbCrLf & "                "))
            cancelActionHidden = __BuildControlhdnCancelActionFor()
            __parser.AddParsedSubObject(cancelActionHidden)
            ' (14329, 1040) fills the rest of the message box; 13548 + 781 = 14329. It ends at
            ' 15369, where the render method's first slice begins.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14329, 1040, True))
            toolDiv = __BuildControl__control37()
            __parser.AddParsedSubObject(toolDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As ns_deliveryentry_aspx)
            ' Runs before any control is built, so culture settings are in force when the tree is
            ' created and when later binding uses CultureInfo.CurrentCulture.
            Me.InitializeCulture()
            Dim form As HtmlForm = __BuildControlformparticulatereporting()
            Dim __parser As IParserAccessor = __ctrl
            ' The form is the page's only parsed child, which the render method relies on when it
            ' renders Controls(0).
            __parser.AddParsedSubObject(form)
            ' Replaces the default child rendering. From here on the page's output comes from
            ' __Render__control1, which writes the surrounding document itself.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Writes the first 15162 characters of head markup starting at 15369, up to the first
            ' time insertion point; 15369 + 15162 = 30531.
            Me.WriteUTF8ResourceString(__w, 15369, 15162, True)
            ' InvariantCulture keeps '/' as the date separator and AM/PM as the designators
            ' whatever the request culture is. hh is 12-hour, so 14:07 prints as '02:07 PM' and
            ' midnight as '12:00 AM'.
            __w.Write(DateTime.Now.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture))
            ' The next slice starts at 30531 and runs 6337 characters, to 36868, before the second
            ' time insertion.
            Me.WriteUTF8ResourceString(__w, 30531, 6337, True)
            ' Reads the clock again rather than reusing the first value, so the two stamps can
            ' differ if a minute boundary passes between the calls.
            __w.Write(DateTime.Now.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture))
            ' Closes the client options object (the 'd/m/Y h:i A' format, 15-minute step, today
            ' button, blank allowed, no validation on blur), then the script and head, and opens
            ' the body.
            __w.Write("'," & vbCrLf & "                formatDate: 'd/m/Y h:i A'," & vbCrLf & "                step: 15," & vbCrLf & "                todayButton: true," & vbCrLf & "                allowBlank: true," & vbCrLf & "                validateOnBlur: false" & vbCrLf & "            });" & vbCrLf & "        }" & vbCrLf & vbCrLf & "    </script>" & vbCrLf & "</head>" & vbCrLf & "<body>" & vbCrLf & "    ")
            ' Controls(0) is the form added in __BuildControlTree. Adding another child before it
            ' would render the wrong control here.
            parameterContainer.Controls(0).RenderControl(__w)
            ' Ends the document. Nothing after the form is rendered from the control tree.
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must come before __BuildControlTree, because every CreateResourceBasedLiteralControl
            ' call during building reads from the pointer installed here.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Registers the markup page and its code file for this request, using the value
            ' wrapped once in the constructor.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation. Later reads of Form, QueryString or Cookies throw
            ' HttpRequestValidationException when a value looks like markup, such as a note
            ' starting with '<b'.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a constant rather than computing a hash, so every instance of this page type
            ' reports the same value.
            Return -1784371774
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            ' Passes the request straight to the base page, which runs the whole page lifecycle,
            ' including FrameworkInitialize above.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
