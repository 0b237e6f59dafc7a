Imports System.Web.UI
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Data
Imports Cylaza.Sysatro.CAS.Core
Imports System.Web
Imports System.Reflection
Imports System.Globalization

Partial Class NS_DeliveryEntry
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            ' "N" is the starting mode for the record. LoadsavedsDetails switches it to "E" when a
            ' saved delivery exists, and Save reads it to choose between inserting a new record
            ' and updating an existing one.
            hdnstatus.Value = "N"
            ' The header is loaded before the saved details. LoadInPatientInfo binds the doctor
            ' and nurse repeaters while hdndrslno is still empty, and LoadsavedsDetails rebinds
            ' them once a serial number is known.
            LoadInPatientInfo()
            LoadsavedsDetails()

        End If
    End Sub
    ''' <summary>
    ''' Looks up the delivery record for the DoCode, IpNo and Pt_No request values and copies the
    ''' first row into the form. A DBNull column becomes an empty string, except the placenta unit,
    ''' which becomes "G". When no row is found, the page is put into new-entry mode.
    ''' </summary>
    Private Sub LoadsavedsDetails()
        Dim dtDeliveryInfo As New DataTable
        Dim objDeliveryBal As New DeliveryEntryBLL
        Try
            ' Request.Item searches the query string, form, cookies and server variables in turn,
            ' so these keys are matched the same way Save reads them when it fills PT_NO, IP_NO
            ' and DO_CODE.
            dtDeliveryInfo = objDeliveryBal.GetDeliveryDetails(Request.Item("DoCode"), Request.Item("IpNo"), Request.Item("Pt_No"))
            If dtDeliveryInfo.Rows.Count > 0 Then
                hdnstatus.Value = "E"
                ' The delete button is shown twice: by client script for the current page state,
                ' and through Visible for the server-rendered markup.
                RunScript("$('#btndelete').show();")
                btndelete.Visible = True
                ' hdndrslno holds the record's serial number. It keys the doctor and nurse
                ' lookups, the delete in btncancel_Click, and DRC_SLNO when Save sends an update.
                hdndrslno.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_SLNO")), "", dtDeliveryInfo.Rows(0)("DRC_SLNO"))
                ' A DropDownList rejects a SelectedValue that is not among its items by throwing.
                ' That exception lands in the Catch below, so every control after the failing one
                ' is left unfilled.
                ddldeliverytype.SelectedValue = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_DELTYPE")), "", dtDeliveryInfo.Rows(0)("DRC_DELTYPE"))
                ' Descriptions such as this one fill the visible text box. The matching code goes
                ' into a hidden field on the next line, and Save sends only the hidden code.
                txtabnormaltype.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DTC_DESC")), "", dtDeliveryInfo.Rows(0)("DTC_DESC"))
                hdndelabnormalcode.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_ABNORMALTYPE")), "", dtDeliveryInfo.Rows(0)("DRC_ABNORMALTYPE"))
                ' The outer test is needed because IIf evaluates both of its branches. Without it,
                ' CDate would run on DBNull and throw.
                If IsDBNull(dtDeliveryInfo.Rows(0)("DRD_DELIVERYDATE")) <> True Then
                    ' The format must match the one Save passes to ConvertToDate. For example,
                    ' 14:05 is written as "02:05 PM" after the day/month/year part, and
                    ' InvariantCulture keeps the AM/PM text fixed.
                    txtdeliverydatetime.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRD_DELIVERYDATE")), "", CDate(dtDeliveryInfo.Rows(0)("DRD_DELIVERYDATE")).ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture))
                End If

                txtgravida.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_GRAVIDA")), "", dtDeliveryInfo.Rows(0)("DRN_GRAVIDA"))
                txtpara.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_PARA")), "", dtDeliveryInfo.Rows(0)("DRN_PARA"))
                txthb.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_HB")), "", dtDeliveryInfo.Rows(0)("DRN_HB"))
                txttermweek.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_TERMINWEEKS")), "", dtDeliveryInfo.Rows(0)("DRN_TERMINWEEKS"))
                ' This is the same IIf guard as the delivery date, but the expected delivery date
                ' is formatted without a time part, to match Save's "dd/MM/yyyy" parse.
                If IsDBNull(dtDeliveryInfo.Rows(0)("DRD_EDD")) <> True Then
                    txtedd.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRD_EDD")), "", CDate(dtDeliveryInfo.Rows(0)("DRD_EDD")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
                End If
                txtanticomplication.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_COMPLICATION")), "", dtDeliveryInfo.Rows(0)("DRC_COMPLICATION"))
                txtdeliverynotes.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_DELIVERYNOTES")), "", dtDeliveryInfo.Rows(0)("DRC_DELIVERYNOTES"))
                txtfirsthh.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_FIRSTHOUR")), "", dtDeliveryInfo.Rows(0)("DRN_FIRSTHOUR"))
                txtfirstmm.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_FIRSTMIN")), "", dtDeliveryInfo.Rows(0)("DRN_FIRSTMIN"))
                txtsecondshh.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_SECHOUR")), "", dtDeliveryInfo.Rows(0)("DRN_SECHOUR"))
                txtsecondsmm.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_SECMIN")), "", dtDeliveryInfo.Rows(0)("DRN_SECMIN"))
                txtthirdshh.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_THIRDHOUR")), "", dtDeliveryInfo.Rows(0)("DRN_THIRDHOUR"))
                txtthirdmm.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_THIRDMIN")), "", dtDeliveryInfo.Rows(0)("DRN_THIRDMIN"))
                txtplacentawt.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_PLACENTAWT")), "", dtDeliveryInfo.Rows(0)("DRN_PLACENTAWT"))
                ' When the column is DBNull, the unit falls back to "G" instead of an empty
                ' string. Save sends the unit only when a placenta weight is entered.
                ddlplacentaunit.SelectedValue = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_PLACENTAUNIT")), "G", dtDeliveryInfo.Rows(0)("DRC_PLACENTAUNIT"))
                txtcordlength.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_CORDLENGTH")), "", dtDeliveryInfo.Rows(0)("DRN_CORDLENGTH"))
                txtbloodloss.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_BLOODLOSS")), "", dtDeliveryInfo.Rows(0)("DRC_BLOODLOSS"))
                txtapgar1mt.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_APGARONE")), "", dtDeliveryInfo.Rows(0)("DRN_APGARONE"))
                txtapgar5min.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_APGARFIVE")), "", dtDeliveryInfo.Rows(0)("DRN_APGARFIVE"))
                txtanesthasia.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("ANC_DESC")), "", dtDeliveryInfo.Rows(0)("ANC_DESC"))
                hdnanesthasiatypecode.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_ANESTHTYPE")), "", dtDeliveryInfo.Rows(0)("DRC_ANESTHTYPE"))
                ' Doctor names are not in the delivery row. Each stored doctor code is resolved by
                ' a separate GetdoctorNamebyid call, and the code itself is kept in the hidden
                ' field below for Save.
                If IsDBNull(dtDeliveryInfo.Rows(0)("DRC_ANESDOCODE")) <> True Then
                    txtanesthesist.Value = objDeliveryBal.GetdoctorNamebyid(CStr(dtDeliveryInfo.Rows(0)("DRC_ANESDOCODE")))
                End If
                hdnanethesist.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_ANESDOCODE")), "", dtDeliveryInfo.Rows(0)("DRC_ANESDOCODE"))
                selbabysex.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_BABYSEX")), "", dtDeliveryInfo.Rows(0)("DRC_BABYSEX"))
                txtbwt.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_BABYWT")), "", dtDeliveryInfo.Rows(0)("DRN_BABYWT"))
                txtbht.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_BABYHT")), "", dtDeliveryInfo.Rows(0)("DRN_BABYHT"))
                selalive.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_ALIVE")), "", dtDeliveryInfo.Rows(0)("DRC_ALIVE"))
                selbsb.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_STILLBIRTH")), "", dtDeliveryInfo.Rows(0)("DRC_STILLBIRTH"))
                seliud.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_IUD")), "", dtDeliveryInfo.Rows(0)("DRC_IUD"))
                If IsDBNull(dtDeliveryInfo.Rows(0)("DRC_PDDOCODE")) <> True Then
                    txtpediatrician.Value = objDeliveryBal.GetdoctorNamebyid(CStr(dtDeliveryInfo.Rows(0)("DRC_PDDOCODE")))
                End If
                hdnpediatrician.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_PDDOCODE")), "", dtDeliveryInfo.Rows(0)("DRC_PDDOCODE"))
                If IsDBNull(dtDeliveryInfo.Rows(0)("DRN_CONDUCTEDDOCODE")) <> True Then
                    txtconducteddoc.Value = objDeliveryBal.GetdoctorNamebyid(CStr(dtDeliveryInfo.Rows(0)("DRN_CONDUCTEDDOCODE")))
                End If
                hdnconductdoccode.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRN_CONDUCTEDDOCODE")), "", dtDeliveryInfo.Rows(0)("DRN_CONDUCTEDDOCODE"))
                txtunit.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("UTC_DESC")), "", dtDeliveryInfo.Rows(0)("UTC_DESC"))
                hdnunit.Value = IIf(IsDBNull(dtDeliveryInfo.Rows(0)("DRC_UNIT")), "", dtDeliveryInfo.Rows(0)("DRC_UNIT"))

                ' The repeaters are rebound with the serial number now in hdndrslno, replacing the
                ' lists LoadInPatientInfo bound earlier. Reusing dtDeliveryInfo discards the
                ' delivery row, so no field can be read from it after this point.
                dtDeliveryInfo = objDeliveryBal.GetDoctorNames(hdndrslno.Value)
                rptrconductdoc.DataSource = dtDeliveryInfo
                rptrconductdoc.DataBind()
                dtDeliveryInfo = objDeliveryBal.GetNurseNames(hdndrslno.Value)
                rptconductrnus.DataSource = dtDeliveryInfo
                rptconductrnus.DataBind()


            Else
                RunScript("$('#btndelete').hide();")
                ' A new entry starts with the current time, in the same format Save parses, so
                ' btSave_Click's non-empty check passes unless the user clears the box.
                txtdeliverydatetime.Value = Date.Now.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture)
                btndelete.Visible = False
            End If


        Catch ex As Exception
            ' Failures are only logged. The user gets no message, and the page renders with
            ' whatever was filled before the exception.
            Dim objGenFun As New GenFunction()

            objGenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the patient header from the in-patient record for the IpNo query value and binds the
    ''' doctor and nurse checklists. A missing IpNo or Pt_No makes .ToString throw on Nothing, which
    ''' the Catch logs. This method is also called again after a delete.
    ''' </summary>
    Private Sub LoadInPatientInfo()
        Try
            Dim objInPatient As New InPatientBLL
            Dim objDeliveryBal As New DeliveryEntryBLL
            Dim dtInPatientInfo As New DataTable
            Dim dtdoctorinfo As New DataTable
            dtInPatientInfo = objInPatient.GetInPatientInfo(Request.QueryString("IpNo").ToString)
            divLbl_pId.InnerText = Request.QueryString("Pt_No").ToString
            divLbl_IpNo.InnerText = Request.QueryString("IpNo").ToString
            hdnipno.Value = Request.QueryString("IpNo").ToString
            hdnptno.Value = Request.QueryString("Pt_No").ToString
            ' The repeaters are bound from the current hdndrslno. On the first load that value is
            ' still empty, and LoadsavedsDetails rebinds the lists if a saved record exists.
            dtdoctorinfo = objDeliveryBal.GetDoctorNames(hdndrslno.Value)
            rptrconductdoc.DataSource = dtdoctorinfo
            rptrconductdoc.DataBind()
            dtdoctorinfo = objDeliveryBal.GetNurseNames(hdndrslno.Value)
            rptconductrnus.DataSource = dtdoctorinfo
            rptconductrnus.DataBind()
            If dtInPatientInfo.Rows.Count > 0 Then
                Dim objGenFun As New GenFunction
                divLbl_AdmitDate.InnerText = objGenFun.GetDateString(CDate(dtInPatientInfo.Rows(0)("AdmitDate")), "dd/MM/yyyy hh:mm:ss tt")
                ' Builds the gender and age suffix from whichever age parts are present. For
                ' example, YearAge 28, a DBNull MonthAge and DayAge 3 give "<span>" + GetGender's
                ' text + " /28Y 3D</span>".
                Dim strAge As String = "<span>"
                strAge += objGenFun.GetGender(CStr(dtInPatientInfo.Rows(0)("Sex"))) + " /"
                If Not IsDBNull(dtInPatientInfo.Rows(0)("YearAge")) Then
                    strAge += dtInPatientInfo.Rows(0)("YearAge").ToString + "Y "
                End If
                If Not IsDBNull(dtInPatientInfo.Rows(0)("MonthAge")) Then
                    strAge += dtInPatientInfo.Rows(0)("MonthAge").ToString + "M "
                End If
                If Not IsDBNull(dtInPatientInfo.Rows(0)("DayAge")) Then
                    strAge += dtInPatientInfo.Rows(0)("DayAge").ToString + "D"
                End If
                strAge += "</span>"
                ' InnerHtml is required so the span markup renders. The patient name is
                ' HTML-encoded because it is free text placed into that markup.
                divLbl_PatientName.InnerHtml = HttpUtility.HtmlEncode(dtInPatientInfo.Rows(0)("PatientName")) & ",    " & strAge
                ' CStr on DBNull throws, so a null nursing station or room type ends in the Catch.
                ' The room column, by contrast, is tested first.
                divLbl_NursingStation.InnerText = CStr(dtInPatientInfo.Rows(0)("NursingStation"))
                divLbl_RoomType.InnerText = CStr(dtInPatientInfo.Rows(0)("RoomType"))
                If IsDBNull(dtInPatientInfo.Rows(0)("RMC_DESC")) <> True Then
                    Div_Room.InnerText = CStr(dtInPatientInfo.Rows(0)("RMC_DESC"))
                Else
                    Div_Room.InnerText = ""
                End If
                If IsDBNull(dtInPatientInfo.Rows(0)("spouse")) <> True Then
                    ' The spouse label keeps its markup default when the column is DBNull.
                    divLbl_Husbandname.InnerText = "Mr." & dtInPatientInfo.Rows(0)("spouse")
                End If
                ' The blood group label and its code are set together, but only the BLOODGROUP
                ' column is null-tested. A DBNull PTC_BLOODGROUP alongside a present group still
                ' reaches CStr.
                If Not IsDBNull(dtInPatientInfo.Rows(0)("BLOODGROUP")) Then
                    divLbl_bloodgroup.InnerText = CStr(dtInPatientInfo.Rows(0)("BLOODGROUP"))
                    hdnbloodCode.Value = CStr(dtInPatientInfo.Rows(0)("PTC_BLOODGROUP"))
                End If
            Else
                ' With no in-patient row, the client shows an error and redraws the date-time
                ' picker.
                RunScript("ShowError('Error','Failed retrieve Patient Info');DrawDatetimePicker();")
            End If
        Catch ex As Exception
            Dim objGenFun As New GenFunction()

            objGenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Each call gets its own key, built from a seconds timestamp plus the next Rnd value. Several
    ''' scripts registered in one request therefore all run, because a repeated type-and-key pair is
    ''' ignored. True wraps the script in script tags.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String)
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") + CStr(Rnd(1500)), Script, True)
    End Sub

    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        ' Only emptiness is checked here. Whether the text matches "dd/MM/yyyy hh:mm tt" is left
        ' to ConvertToDate inside Save, and Save's Boolean result is not used.
        If txtdeliverydatetime.Value <> "" Then
            Save()
        Else
            RunScript("ShowError('Warning','Delivery date missing.');DrawDatetimePicker();$('#txtdeliverydatetime').focus();")
        End If
    End Sub

    ''' <summary>
    ''' Deletes the saved delivery identified by hdndrslno and does nothing when that value is
    ''' empty. On success, the client clears the form and the header is reloaded. A False result
    ''' from Delete shows no message.
    ''' </summary>
    Protected Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click
        Dim objDeliveryBal As New DeliveryEntryBLL
        Dim objGenFun As New GenFunction()
        Try
            If hdndrslno.Value <> "" Then
                If objDeliveryBal.Delete(hdndrslno.Value) = True Then
                    ' GenFunction.RunScript is used here rather than the page's own RunScript, so
                    ' key handling follows that helper.
                    objGenFun.RunScript(Me, "ShowError('Info','Entry successfully deleted');ClearValues();", True)
                    LoadInPatientInfo()
                End If
            End If

        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Builds a DeliveryDto from the form, collects the checked nurses and doctors from the two
    ''' repeaters, then inserts or updates according to hdnstatus and reloads the saved details. It
    ''' returns True whenever no exception occurs, even when the data layer reports failure.
    ''' </summary>
    Private Function Save() As Boolean
        Dim objDeliveryBal As New DeliveryEntryBLL
        Dim objdoctorsCollectionInfo As List(Of DelregDoctorDto)
        Dim objdeilveryInfo As New DeliveryDto
        Dim objGenFun As New GenFunction
        Dim objNurseCollectionInfo As New List(Of DelregNurseDto)
        objdoctorsCollectionInfo = New List(Of DelregDoctorDto)
        Try
            Try
                objdeilveryInfo.DRC_DELTYPE = ddldeliverytype.SelectedValue
                ' The abnormal-type code is sent only for delivery type "A". For any other type,
                ' the DTO property keeps its default.
                If objdeilveryInfo.DRC_DELTYPE = "A" Then
                    objdeilveryInfo.DRC_ABNORMALTYPE = hdndelabnormalcode.Value
                End If
                ' This is the same format LoadsavedsDetails writes. For example, "02:05 PM" is
                ' read back as 14:05.
                objGenFun.ConvertToDate(txtdeliverydatetime.Value.Trim, objdeilveryInfo.DRD_DELIVERYDATE, "dd/MM/yyyy hh:mm tt")
                objdeilveryInfo.DRN_GRAVIDA = txtgravida.Value
                objdeilveryInfo.DRN_PARA = txtpara.Value
                objdeilveryInfo.DRN_HB = txthb.Value
                objdeilveryInfo.DRN_TERMINWEEKS = txttermweek.Value

                If txtedd.Value <> "" Then
                    objGenFun.ConvertToDate(txtedd.Value.Trim, objdeilveryInfo.DRD_EDD, "dd/MM/yyyy")
                Else
                    ' An empty expected-date box is sent as DateTime.MinValue, so the DTO always
                    ' carries a date value.
                    objdeilveryInfo.DRD_EDD = DateTime.MinValue
                End If
                objdeilveryInfo.DRC_COMPLICATION = txtanticomplication.Value
                objdeilveryInfo.DRC_DELIVERYNOTES = txtdeliverynotes.Value

                objdeilveryInfo.DRN_FIRSTHOUR = txtfirsthh.Value

                objdeilveryInfo.DRN_FIRSTMIN = txtfirstmm.Value
                objdeilveryInfo.DRN_SECHOUR = txtsecondshh.Value

                objdeilveryInfo.DRN_SECMIN = txtsecondsmm.Value
                objdeilveryInfo.DRN_THIRDHOUR = txtthirdshh.Value
                objdeilveryInfo.DRN_THIRDMIN = txtthirdmm.Value
                objdeilveryInfo.DRN_PLACENTAWT = txtplacentawt.Value
                ' The unit is attached only alongside a weight, so a blank weight never sends the
                ' list's selected unit.
                If txtplacentawt.Value <> "" Then
                    objdeilveryInfo.DRC_PLACENTAUNIT = ddlplacentaunit.SelectedValue
                End If
                objdeilveryInfo.DRN_CORDLENGTH = txtcordlength.Value
                objdeilveryInfo.DRC_BLOODLOSS = txtbloodloss.Value
                objdeilveryInfo.DRN_APGARONE = txtapgar1mt.Value
                objdeilveryInfo.DRN_APGARFIVE = txtapgar5min.Value
                objdeilveryInfo.DRC_ANESTHTYPE = hdnanesthasiatypecode.Value
                objdeilveryInfo.DRC_ANESDOCODE = hdnanethesist.Value
                objdeilveryInfo.DRC_BABYSEX = selbabysex.Value
                objdeilveryInfo.DRN_BABYWT = txtbwt.Value
                objdeilveryInfo.DRN_BABYHT = txtbht.Value
                objdeilveryInfo.DRC_ALIVE = selalive.Value
                objdeilveryInfo.DRC_STILLBIRTH = selbsb.Value
                objdeilveryInfo.DRC_IUD = seliud.Value
                objdeilveryInfo.DRC_PDDOCODE = hdnpediatrician.Value
                objdeilveryInfo.DRN_CONDUCTEDDOCODE = hdnconductdoccode.Value
                objdeilveryInfo.DRC_UNIT = hdnunit.Value
                objdeilveryInfo.PT_NO = Request.Item("Pt_No")
                objdeilveryInfo.IP_NO = Request.Item("IpNo")
                objdeilveryInfo.DO_CODE = Request.Item("DoCode")
                ' DRC_SLNO is empty for a record that was never loaded, and carries the loaded
                ' serial number for an update.
                objdeilveryInfo.DRC_SLNO = hdndrslno.Value

                ' Each repeater row is expected to contain an HtmlInputCheckBox "chkSelect" and an
                ' HtmlInputHidden "hidnrcode". Each checked row adds one DelregNurseDto carrying
                ' the hidden code, and a row without the checkbox makes Checked throw into the
                ' Catch.
                For Index As Integer = 0 To rptconductrnus.Items.Count - 1
                    Dim objnurse As New DelregNurseDto
                    Dim chkSelect As HtmlControls.HtmlInputCheckBox = CType(rptconductrnus.Items(Index).FindControl("chkSelect"), HtmlControls.HtmlInputCheckBox)
                    If chkSelect.Checked Then
                        Dim hidNursecode As HtmlControls.HtmlInputHidden = CType(rptconductrnus.Items(Index).FindControl("hidnrcode"), HtmlControls.HtmlInputHidden)
                        objnurse.NR_SLNO = hidNursecode.Value
                        objNurseCollectionInfo.Add(objnurse)
                    End If
                Next

                ' This mirrors the nurse loop for doctors, reading the code from "hiddoccode" into
                ' Docode.
                For Index As Integer = 0 To rptrconductdoc.Items.Count - 1
                    Dim objdoctorinfo As New DelregDoctorDto
                    Dim chkSelect As HtmlControls.HtmlInputCheckBox = CType(rptrconductdoc.Items(Index).FindControl("chkSelect"), HtmlControls.HtmlInputCheckBox)
                    If chkSelect.Checked Then
                        Dim hiddoccode As HtmlControls.HtmlInputHidden = CType(rptrconductdoc.Items(Index).FindControl("hiddoccode"), HtmlControls.HtmlInputHidden)
                        objdoctorinfo.Docode = hiddoccode.Value
                        objdoctorsCollectionInfo.Add(objdoctorinfo)
                    End If
                Next
                ' Any status other than "E" inserts. After a successful insert, LoadsavedsDetails
                ' finds the new row and sets "E", so the next click updates instead of inserting
                ' again.
                If hdnstatus.Value <> "E" Then
                    If objDeliveryBal.Save(objdeilveryInfo, objNurseCollectionInfo, objdoctorsCollectionInfo) Then
                        objGenFun.RunScript(Me, "ShowError('Info','Data successfully saved');", True)
                        LoadsavedsDetails()
                    Else
                        objGenFun.RunScript(Me, "ShowError('Error','Failed to save');DrawDatetimePicker();", True)
                    End If
                Else
                    If objDeliveryBal.Update(objdeilveryInfo, objNurseCollectionInfo, objdoctorsCollectionInfo) Then
                        objGenFun.RunScript(Me, "ShowError('Info','Data successfully saved');", True)
                        LoadsavedsDetails()
                    Else
                        objGenFun.RunScript(Me, "ShowError('Error','Failed to Save');DrawDatetimePicker();", True)
                    End If
                End If
                ' This is reached after either branch, whether the data layer returned True or
                ' False.
                Save = True
            Catch ex As Exception
                objGenFun.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
                ' An exception anywhere while building or sending the DTOs is logged, then
                ' reported to the user with the same message as a failed save.
                objGenFun.RunScript(Me, "ShowError('Error','Failed to save');DrawDatetimePicker();", True)
                Save = False
            End Try
        Finally
            ' Runs on every path, including exceptions, so the client re-enables the save button
            ' after each attempt.
            RunScript("$('#btSave').removeAttr('disabled');")
        End Try
    End Function


End Class
