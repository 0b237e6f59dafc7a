Imports System.Data
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Threading.Tasks
Imports Xunit

''' <summary>The page's server-side jobs, over HTTP against the site that `./run.sh test` starts.</summary>
Public Class DeliveryEntryPageTests

    ''' <summary>
    ''' The script call the page writes into its answer after a successful save; the tests only
    ''' check that the answer's HTML contains it, not that it ran.
    ''' </summary>
    Private Const SavedMessage As String = "ShowError('Info','Data successfully saved')"

    ''' <summary>Opens the page for a new admission and saves with these changes; returns the answer.</summary>
    Private Shared Async Function SaveNew(ipNo As String, ParamArray changes() As String) As Task(Of PageForm)
        ' Pt_No is always PT1001, whichever patient the admission holds, and PageUrl also puts
        ' DoCode=D01 into every URL.
        Dim page = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        ' Post applies the pairs in order, so a later pair wins over an earlier one; the save
        ' button pair is appended last and cannot be overridden by the caller's changes.
        Return Await page.Post(changes.Concat({"btSave", "Save[Alt + S]"}).ToArray())
    End Function

    <Fact>
    Public Async Function OpensThePageForAnAdmittedMother() As Task
        ' IP2026001 is not made by NewAdmission, so the database must already hold this admission
        ' with the expected patient, husband, admit date, ward, room and blood group.
        Dim page = Await PageForm.Open(PageForm.PageUrl("IP2026001", "PT1001"))

        Assert.Equal("PT1001", page.InnerText("divLbl_pId"))
        Assert.Matches("^Anitha Varghese,\s+Female /\d+Y \d+M \d+D$", page.InnerText("divLbl_PatientName"))
        Assert.Equal("Mr.Joseph Varghese", page.InnerText("divLbl_Husbandname"))
        Assert.Equal("IP2026001", page.InnerText("divLbl_IpNo"))
        Assert.Equal("14/12/2026 09:30:00 AM", page.InnerText("divLbl_AdmitDate"))
        Assert.Equal("Maternity Ward", page.InnerText("divLbl_NursingStation"))
        Assert.Equal("Private", page.InnerText("divLbl_RoomType"))
        Assert.Equal("Room 101", page.InnerText("Div_Room"))
        Assert.Equal("O+", page.InnerText("divLbl_bloodgroup"))
        ' Counts the list rows by their hidden code fields; the nurse added further down is
        ' removed in the Finally so that the three-nurse count still holds on the next run.
        Assert.Equal(4, page.Fields.Keys.Where(Function(k) k.EndsWith("$hiddoccode")).Count())
        Assert.Equal(3, page.Fields.Keys.Where(Function(k) k.EndsWith("$hidnrcode")).Count())
        Assert.Empty(page.Ticked("rptrconductdoc", "hiddoccode"))
        Assert.Empty(page.Ticked("rptconductrnus", "hidnrcode"))
        ' A new entry is pre-filled with the current time to the minute. At 10:05:59 the page
        ' shows 10:05, which parses to 10:05:00; the two-minute window allows for that truncation
        ' and for the request time.
        Dim shown = DateTime.ParseExact(page.Fields("txtdeliverydatetime"), "dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture)
        Assert.InRange(shown, DateTime.Now.AddMinutes(-2), DateTime.Now)
        ' ValueOf gives Nothing only when no input with that id exists, so a new entry must render
        ' no delete button at all.
        Assert.Null(page.ValueOf("btndelete"))
        Assert.Equal("N", page.Fields("hdnstatus"))

        ' An apostrophe or markup characters in a stored name neither break the page nor vanish from it.
        Dim ptNo = "T" & Guid.NewGuid().ToString("N").Substring(0, 9)
        ' The value is bound as @p0, and the doubled apostrophe in the SQL literal stores a single
        ' apostrophe.
        Query("INSERT INTO patient (pt_no, pt_name, pt_sex) VALUES (@p0, 'Rani D''Cruz <Twin A>', 'F')", ptNo)
        Query("INSERT INTO nurse (nr_slno, nr_name) VALUES (@p0, 'Mary D''Souza <Ward 3>')", ptNo)
        Try
            page = Await PageForm.Open(PageForm.PageUrl(NewAdmission(ptNo), ptNo))
            Assert.StartsWith("Rani D'Cruz <Twin A>, ", page.InnerText("divLbl_PatientName"))
            ' hidNsname values sit in single-quoted attributes and the capture stops at the first
            ' apostrophe, so the full name matches only if the page encoded the apostrophe.
            Assert.Contains("Mary D'Souza <Ward 3>", Regex.Matches(page.Html, "id=""hidNsname"" value='([^']*)'").Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)))
            ' The label text is captured up to the first "<", so an unencoded "<Ward 3>" would cut
            ' the name short and fail the check.
            Assert.Contains("Mary D'Souza <Ward 3>", Regex.Matches(page.Html, "id=""rptconductrnus_\w+_lbldocname_\d+"">([^<]*)</label>").Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)))
        Finally
            ' Runs even when an assertion fails, so the extra nurse never stays in the list.
            Query("DELETE FROM nurse WHERE nr_slno = @p0", ptNo)
        End Try
    End Function

    <Fact>
    Public Async Function SaysSoWhenTheAdmissionIsUnknown() As Task
        ' NewAdmission numbers start with "T", so this number cannot collide with a test
        ' admission.
        Dim page = Await PageForm.Open(PageForm.PageUrl("IP0000000", "PT1001"))
        Assert.Contains("ShowError('Error','Failed retrieve Patient Info')", page.Html)
    End Function

    <Fact>
    Public Async Function SavesNormalAndAbnormalDeliveries() As Task
        ' Normal: an abnormal code left in its field is not stored, nor a placenta unit without a weight.
        Dim ipNo = NewAdmission()
        Dim page = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        ' Ticking a box means posting its name (found through its row's hidden code) with "on", as
        ' a browser does.
        Dim answer = Await page.Post("btSave", "Save[Alt + S]", "ddldeliverytype", "N", "hdndelabnormalcode", "AT02", "txtgravida", "2", "txthb", "11.5",
            "ddlplacentaunit", "K", "txtbloodloss", "about 300 ml",
            page.TickBox("rptrconductdoc", "hiddoccode", "D01"), "on", page.TickBox("rptrconductdoc", "hiddoccode", "D02"), "on",
            page.TickBox("rptconductrnus", "hidnrcode", "N01"), "on")

        Dim rows = Deliveries(ipNo)
        Assert.Equal(1, rows.Rows.Count)
        Dim row = rows.Rows(0)
        Assert.Equal("N", CStr(row("drc_deltype")))
        Assert.Equal(2D, CDec(row("drn_gravida")))
        Assert.Equal(11.5D, CDec(row("drn_hb")))
        Assert.Equal("about 300 ml", CStr(row("drc_bloodloss")))
        ' Blank page fields must be stored as NULL, not as empty text or zero; the abnormal code
        ' (type N) and the weightless placenta unit are dropped as well.
        For Each empty In {"drc_abnormaltype", "drn_para", "drd_edd", "drn_placentawt", "drc_placentaunit", "drc_complication", "drc_anesthtype", "drc_unit"}
            Assert.True(IsDBNull(row(empty)), empty)
        Next
        Assert.Equal("PT1001", CStr(row("pt_no")))
        ' D01 is both the URL's DoCode and the first ticked doctor, so this check does not tell
        ' those two sources apart.
        Assert.Equal("D01", CStr(row("do_code")))
        ' Links joins the link rows' codes in sorted order, giving one entry per ticked box.
        Assert.Equal("D01,D02", Links("delreg_doctor", "do_code", CStr(row("drc_slno"))))
        Assert.Equal("N01", Links("delreg_nurse", "nr_slno", CStr(row("drc_slno"))))
        Assert.Contains(SavedMessage, answer.Html)
        ' The answer to a save is already in edit mode: status E, the new record's key in
        ' hdndrslno, and a delete button.
        Assert.Equal("E", answer.Fields("hdnstatus"))
        Assert.Equal(CStr(row("drc_slno")), answer.Fields("hdndrslno"))
        Assert.NotNull(answer.ValueOf("btndelete"))

        ' Abnormal: its type code is stored, and the unit of a given placenta weight.
        ipNo = NewAdmission()
        answer = Await SaveNew(ipNo, "ddldeliverytype", "A", "hdndelabnormalcode", "AT01", "txtplacentawt", "500", "ddlplacentaunit", "G")
        row = Deliveries(ipNo).Rows(0)
        Assert.Equal("A", CStr(row("drc_deltype")))
        Assert.Equal("AT01", CStr(row("drc_abnormaltype")))
        Assert.Equal(500D, CDec(row("drn_placentawt")))
        Assert.Equal("G", CStr(row("drc_placentaunit")))
        Assert.Contains(SavedMessage, answer.Html)
    End Function

    <Fact>
    Public Async Function RefusesASaveWithoutDeliveryDate() As Task
        Dim ipNo = NewAdmission()
        ' The empty date replaces the pre-filled current time; a gravida is given so the date is
        ' the only reason for the refusal.
        Dim answer = Await SaveNew(ipNo, "txtdeliverydatetime", "", "txtgravida", "1")
        Assert.Contains("ShowError('Warning','Delivery date missing.')", answer.Html)
        Assert.Equal(0, Deliveries(ipNo).Rows.Count)
    End Function

    <Fact>
    Public Async Function ReopensASavedDeliveryAsItWasSaved() As Task
        Dim ipNo = NewAdmission()
        ' The check below compares strings, so each value must come back exactly as written;
        ' "11.25" must not return as "11.250", nor "0.5" as ".5".
        Dim entered As String() = {"ddldeliverytype", "A", "hdndelabnormalcode", "AT01", "txtdeliverydatetime", "14/12/2026 11:45 PM",
            "txtgravida", "2", "txtpara", "1", "txthb", "11.25", "txttermweek", "39", "txtedd", "20/12/2026",
            "txtanticomplication", "Mild anaemia", "txtdeliverynotes", "Uneventful", "txtfirsthh", "8", "txtfirstmm", "30",
            "txtsecondshh", "1", "txtsecondsmm", "15", "txtthirdshh", "0", "txtthirdmm", "10", "txtplacentawt", "0.5", "ddlplacentaunit", "K",
            "txtcordlength", "52", "txtbloodloss", "250", "txtapgar1mt", "8", "txtapgar5min", "9", "hdnanesthasiatypecode", "AN01",
            "hdnanethesist", "D03", "selbabysex", "F", "txtbwt", "3.2", "txtbht", "49.5", "selalive", "N", "selbsb", "Y", "seliud", "N",
            "hdnpediatrician", "D04", "hdnconductdoccode", "D01", "hdnunit", "U01"}
        Dim page = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        Await page.Post(entered.Concat({"btSave", "Save[Alt + S]", page.TickBox("rptrconductdoc", "hiddoccode", "D02"), "on",
            page.TickBox("rptconductrnus", "hidnrcode", "N03"), "on"}).ToArray())

        Dim reopened = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        ' Steps through the name/value pairs; on failure the message shows the field name and what
        ' the page showed.
        For i = 0 To entered.Length - 1 Step 2
            Assert.True(entered(i + 1) = reopened.Fields(entered(i)), entered(i) & ": " & reopened.Fields(entered(i)))
        Next
        ' The reopened page shows names looked up from the stored codes AT01, AN01, D03, D04, D01
        ' and U01.
        Assert.Equal("Caesarean Section", reopened.Fields("txtabnormaltype"))
        Assert.Equal("Spinal", reopened.Fields("txtanesthasia"))
        Assert.Equal("Dr. Sara Thomas", reopened.Fields("txtanesthesist"))
        Assert.Equal("Dr. Vivek Rao", reopened.Fields("txtpediatrician"))
        Assert.Equal("Dr. Asha Menon", reopened.Fields("txtconducteddoc"))
        Assert.Equal("Obstetrics Unit I", reopened.Fields("txtunit"))
        ' Only the boxes ticked at save come back ticked; D01 from the URL's DoCode does not.
        Assert.Equal({"D02"}, reopened.Ticked("rptrconductdoc", "hiddoccode"))
        Assert.Equal({"N03"}, reopened.Ticked("rptconductrnus", "hidnrcode"))
        Assert.Equal("E", reopened.Fields("hdnstatus"))
    End Function

    <Fact>
    Public Async Function UpdatesTheSavedDelivery() As Task
        Dim ipNo = NewAdmission()
        Dim page = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        Await page.Post("btSave", "Save[Alt + S]", "ddldeliverytype", "A", "hdndelabnormalcode", "AT01", "txtgravida", "2",
            page.TickBox("rptrconductdoc", "hiddoccode", "D01"), "on", page.TickBox("rptconductrnus", "hidnrcode", "N01"), "on")

        ' Reopening gives a form that carries hdndrslno and status E, which turns the next save
        ' into an update.
        Dim saved = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        ' Nothing leaves a box out of the post, as a browser does with an unticked box; D01 and
        ' N01 are dropped, D03 and N02 added.
        Dim answer = Await saved.Post("btSave", "Save[Alt + S]", "ddldeliverytype", "N", "txtgravida", "3", "txtpara", "2",
            saved.TickBox("rptrconductdoc", "hiddoccode", "D01"), Nothing, saved.TickBox("rptrconductdoc", "hiddoccode", "D03"), "on",
            saved.TickBox("rptconductrnus", "hidnrcode", "N01"), Nothing, saved.TickBox("rptconductrnus", "hidnrcode", "N02"), "on")

        Dim rows = Deliveries(ipNo)
        Assert.Equal(1, rows.Rows.Count)
        Dim row = rows.Rows(0)
        ' Still one row with the same key: the record was updated in place, not saved a second
        ' time.
        Assert.Equal(saved.Fields("hdndrslno"), CStr(row("drc_slno")))
        Assert.Equal("N", CStr(row("drc_deltype")))
        ' hdndelabnormalcode still posts AT01 from the reopened form, yet switching to normal
        ' stores NULL.
        Assert.True(IsDBNull(row("drc_abnormaltype")))
        Assert.Equal(3D, CDec(row("drn_gravida")))
        Assert.Equal(2D, CDec(row("drn_para")))
        Assert.Equal("D03", Links("delreg_doctor", "do_code", CStr(row("drc_slno"))))
        Assert.Equal("N02", Links("delreg_nurse", "nr_slno", CStr(row("drc_slno"))))
        Assert.Contains(SavedMessage, answer.Html)
    End Function

    <Fact>
    Public Async Function DeletesTheSavedDelivery() As Task
        Dim ipNo = NewAdmission()
        Dim page = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        Await page.Post("btSave", "Save[Alt + S]", page.TickBox("rptrconductdoc", "hiddoccode", "D01"), "on",
            page.TickBox("rptconductrnus", "hidnrcode", "N01"), "on")
        Dim saved = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        ' The key is read before deleting so the link tables can be checked afterwards.
        Dim slno = saved.Fields("hdndrslno")

        ' Parse keeps only text, hidden, checkbox, select and textarea values, so no submit button
        ' is posted except the one named here.
        Dim answer = Await saved.Post("hdnCancelActionFor", "Delete", "btncancel", "")

        Assert.Contains("ShowError('Info','Entry successfully deleted')", answer.Html)
        Assert.Equal(0, Deliveries(ipNo).Rows.Count)
        ' Links returns an empty string when no rows remain.
        Assert.Equal("", Links("delreg_doctor", "do_code", slno))
        Assert.Equal("", Links("delreg_nurse", "nr_slno", slno))
    End Function

    <Fact>
    Public Async Function ChangesTheDatabaseRefusesStoreNothing() As Task
        ' A letter in a number field: the page says so and the log holds the cause.
        Dim ipNo = NewAdmission()
        Dim answer = Await SaveNew(ipNo, "txtgravida", "a")
        Assert.Contains("ShowError('Error','Failed to save')", answer.Html)
        Assert.Equal(0, Deliveries(ipNo).Rows.Count)
        ' DELIVERY_LOG names the site's log file; the expected text is PostgreSQL's own error for
        ' a bad numeric value.
        Dim logText As String = File.ReadAllText(Environment.GetEnvironmentVariable("DELIVERY_LOG"))
        Assert.Contains("invalid input syntax for type numeric: ""a""", logText)

        ' A link the database refuses takes the new record back with it.
        Dim page = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        Dim doctorBox = page.TickBox("rptrconductdoc", "hiddoccode", "D01")
        ' Replacing chkSelect names the same row's hidden code field; setting it to D99 links the
        ' ticked box to a doctor code the database refuses.
        answer = Await page.Post("btSave", "Save[Alt + S]", doctorBox, "on", doctorBox.Replace("chkSelect", "hiddoccode"), "D99")
        Assert.Contains("ShowError('Error','Failed to save')", answer.Html)
        ' No delivery row remains, so the insert was undone together with the refused link.
        Assert.Equal(0, Deliveries(ipNo).Rows.Count)

        ' A refused update leaves the record and its links as they were.
        Await page.Post("btSave", "Save[Alt + S]", "txtgravida", "2", doctorBox, "on")
        Dim saved = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        ' The update drops D01 and ticks D02 with its code changed to D99, so the new link is
        ' refused.
        answer = Await saved.Post("btSave", "Save[Alt + S]", "txtgravida", "4", doctorBox, Nothing,
            saved.TickBox("rptrconductdoc", "hiddoccode", "D02"), "on", saved.TickBox("rptrconductdoc", "hiddoccode", "D02").Replace("chkSelect", "hiddoccode"), "D99")
        ' The update failure's message capitalises "Save", unlike the insert failure's.
        Assert.Contains("ShowError('Error','Failed to Save')", answer.Html)
        ' Gravida stays 2 and the D01 link survives, so the field update and the link changes were
        ' undone together.
        Assert.Equal(2D, CDec(Deliveries(ipNo).Rows(0)("drn_gravida")))
        Assert.Equal("D01", Links("delreg_doctor", "do_code", saved.Fields("hdndrslno")))
    End Function
End Class
