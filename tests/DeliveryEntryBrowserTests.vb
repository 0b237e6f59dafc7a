Imports System.Text.RegularExpressions
Imports System.Threading.Tasks
Imports OpenQA.Selenium
Imports Xunit

''' <summary>The page's jobs in the browser: its script, code look-ups and delete confirmation.</summary>
Public Class DeliveryEntryBrowserTests
    Implements IClassFixture(Of BrowserFixture)

    ''' <summary>
    ''' One fixture, and so one browser, serves every fact of this class; each fact opens its own
    ''' page, for a new admission from NewAdmission.
    ''' </summary>
    Private ReadOnly B As BrowserFixture

    Public Sub New(fixture As BrowserFixture)
        B = fixture
    End Sub

    ''' <summary>The picker that is open now.</summary>
    Private Function OpenPicker() As IWebElement
        ' Every picker stays in the page once drawn, so the open one is the one displayed. Waiting
        ' first gives the click that opened it time to take effect.
        B.WaitUntil(Function() B.Driver.FindElements(By.CssSelector(".xdsoft_datetimepicker")).Any(Function(p) p.Displayed))
        Return B.Driver.FindElements(By.CssSelector(".xdsoft_datetimepicker")).First(Function(p) p.Displayed)
    End Function

    Private Sub Choose(list As String, value As String)
        ' Clicks the option with the given value in the select list of that id, as a user would.
        B.Find("#" & list & " option[value='" & value & "']").Click()
    End Sub

    Private Sub ClosePickers()
        ' A click on the heading, outside every box, closes any open picker; the wait ensures none
        ' is still showing before the next step.
        B.Find(".PageHeading").Click()
        B.WaitUntil(Function() Not B.Driver.FindElements(By.CssSelector(".xdsoft_datetimepicker")).Any(Function(p) p.Displayed))
    End Sub

    Private Sub CheckPickers()
        B.Find("#txtdeliverydatetime").Click()
        Dim picker = OpenPicker()
        Assert.True(picker.FindElement(By.CssSelector(".xdsoft_today_button")).Displayed)
        ' strServerTime comes from the page's script, in the same dd/MM/yyyy hh:mm tt form the box
        ' shows.
        Dim serverTime = DateTime.ParseExact(CStr(B.Js("return strServerTime;")), "dd/MM/yyyy hh:mm tt", Globalization.CultureInfo.InvariantCulture)
        ' Quarter hours from midnight, none at or after the server's time.
        Dim serverMinutes = serverTime.Hour * 60 + serverTime.Minute
        Dim times = picker.FindElements(By.CssSelector(".xdsoft_time"))
        ' At 10:07 the server is 607 minutes into the day, and Ceiling(607 / 15) = 41 entries,
        ' from 00:00 to 10:00. At exactly 10:00 it is 600 / 15 = 40 entries, ending at 09:45, so
        ' the server's own minute is never offered.
        Assert.Equal(CInt(Math.Ceiling(serverMinutes / 15)), times.Count)
        For i = 0 To times.Count - 1
            ' Entry i must be i × 15 minutes, so the list starts at midnight and has no gaps.
            Assert.Equal(i * 15, CInt(times(i).GetAttribute("data-hour")) * 60 + CInt(times(i).GetAttribute("data-minute")))
        Next
        If times.Count = 0 Then
            ' Just after midnight today offers no time yet; the day before offers them all.
            Dim dayBefore = serverTime.AddDays(-1)
            ' data-month counts January as 0, hence Month - 1; picking the day before fills the
            ' time list.
            picker.FindElement(By.CssSelector(String.Format("td.xdsoft_date[data-date='{0}'][data-month='{1}'][data-year='{2}']",
                dayBefore.Day, dayBefore.Month - 1, dayBefore.Year))).Click()
        End If
        ' The list shows only the part it has scrolled to; pick a time from that part.
        Dim shown As IWebElement = Nothing
        B.WaitUntil(Function()
                        ' Returns the first time entry that lies wholly inside the visible box, or
                        ' undefined while none does; the wait retries as the list scrolls.
                        shown = CType(B.Js("var box = arguments[0].getBoundingClientRect();
                            return $(arguments[0]).find('.xdsoft_time').filter(function () {
                                var r = this.getBoundingClientRect(); return r.top >= box.top && r.bottom <= box.bottom; })[0];",
                            picker.FindElement(By.CssSelector(".xdsoft_time_box"))), IWebElement)
                        Return shown IsNot Nothing
                    End Function)
        ' Only the hour and minute matter; the fixed date just lets them be formatted the way the
        ' box shows them.
        Dim picked = New DateTime(2000, 1, 1, CInt(shown.GetAttribute("data-hour")), CInt(shown.GetAttribute("data-minute")), 0)
        shown.Click()
        ' After picking 09:45, the box value must end with " 09:45 AM", whatever date part comes
        ' before it.
        Assert.EndsWith(" " & picked.ToString("hh:mm tt", Globalization.CultureInfo.InvariantCulture), B.Find("#txtdeliverydatetime").GetAttribute("value"))
        ClosePickers()

        B.Find("#txtedd").Click()
        picker = OpenPicker()
        ' The EDD picker offers dates only, so its time list stays hidden.
        Assert.False(picker.FindElement(By.CssSelector(".xdsoft_timepicker")).Displayed)
        ' The :not(.xdsoft_other_month) filter skips a 20 shown from a neighbouring month, so the
        ' click lands in the month on view and the box reads 20/MM/yyyy.
        picker.FindElement(By.CssSelector("td.xdsoft_date[data-date='20']:not(.xdsoft_other_month)")).Click()
        Assert.Matches("^20/\d\d/\d{4}$", B.Find("#txtedd").GetAttribute("value"))
        ClosePickers()
    End Sub

    <Fact>
    Public Sub DatePickersWorkOnFirstLoadAndAfterAnAsynchronousPostback()
        B.Open(NewAdmission())
        CheckPickers()

        ' A save without a delivery date goes back asynchronously and draws UpdatePanel1 anew.
        B.Js("$('#txtgravida')[0].oldBox = true; $('#txtdeliverydatetime').val('');")
        B.Find("#btSave").Click()
        B.Acknowledge("Warning", "Delivery date missing.")
        ' The oldBox mark lives only on the DOM element. When UpdatePanel1 is redrawn, the new
        ' element lacks it, so this wait proves the redraw happened.
        B.WaitUntil(Function() CBool(B.Js("return $('#txtgravida')[0].oldBox === undefined;")))
        ' The picker holds back today's later times only while it stands at the server's minute, as on first load.
        B.Js("$('#txtdeliverydatetime').val(strServerTime);")
        ' Repeats the first check against the redrawn pickers, showing the page's script set them
        ' up again.
        CheckPickers()
    End Sub

    <Fact>
    Public Sub NumberBoxesTakeOnlyTheirCharacters()
        B.Open(NewAdmission())
        B.Find("#txttermweek").SendKeys("a3.9")
        B.Find("#txthb").SendKeys("1x1.5")
        ' Letters are dropped from both boxes; term weeks also drops the decimal point, while the
        ' haemoglobin box keeps it.
        Assert.Equal("39", B.Find("#txttermweek").GetAttribute("value"))
        Assert.Equal("11.5", B.Find("#txthb").GetAttribute("value"))
    End Sub

    <Fact>
    Public Sub AbnormalTypeAndStillBirthFollowTheirLists()
        Dim ipNo = NewAdmission()
        B.Open(ipNo)
        ' On a fresh page the abnormal type box is hidden and still birth is disabled. Type A
        ' shows the box, alive N enables still birth and IUD, and switching back closes them
        ' again.
        Assert.False(B.Find("#txtabnormaltype").Displayed)
        Assert.False(B.Find("#selbsb").Enabled)
        Choose("ddldeliverytype", "A")
        Choose("selalive", "N")
        Assert.True(B.Find("#txtabnormaltype").Displayed)
        Assert.True(B.Find("#selbsb").Enabled AndAlso B.Find("#seliud").Enabled)
        Choose("ddldeliverytype", "N")
        Choose("selalive", "Y")
        Assert.False(B.Find("#txtabnormaltype").Displayed)
        Assert.False(B.Find("#selbsb").Enabled OrElse B.Find("#seliud").Enabled)

        ' Still birth and IUD are posted while open, and a saved record opens them again.
        Choose("ddldeliverytype", "A")
        Choose("selalive", "N")
        Choose("selbsb", "Y")
        Choose("seliud", "N")
        B.Find("#btSave").Click()
        B.AcknowledgeAndReload("Data successfully saved")
        ' E marks a page showing a saved record; a new record shows N.
        Assert.Equal("E", B.Find("#hdnstatus").GetAttribute("value"))
        Dim row = Deliveries(ipNo).Rows(0)
        Assert.Equal("Y", CStr(row("drc_stillbirth")))
        Assert.Equal("N", CStr(row("drc_iud")))
        Assert.True(B.Find("#txtabnormaltype").Displayed)
        Assert.True(B.Find("#selbsb").Enabled)
        Assert.Equal("Y", B.Find("#selbsb").GetAttribute("value"))
    End Sub

    <Fact>
    Public Sub CodeLookupsPutTheCodeBesideTheBox()
        Dim ipNo = NewAdmission()
        B.Open(ipNo)
        Choose("ddldeliverytype", "A")
        Dim lookups = {({"txtabnormaltype", "caes", "Caesarean Section", "hdndelabnormalcode", "AT01"}),
            ({"txtanesthasia", "dur", "Epidural", "hdnanesthasiatypecode", "AN02"}),
            ({"txtanesthesist", "sara", "Dr. Sara Thomas", "hdnanethesist", "D03"}),
            ({"txtpediatrician", "vivek", "Dr. Vivek Rao", "hdnpediatrician", "D04"}),
            ({"txtconducteddoc", "asha", "Dr. Asha Menon", "hdnconductdoccode", "D01"}),
            ({"txtunit", "unit ii", "Obstetrics Unit II", "hdnunit", "U02"})}
        For Each entry In lookups
            B.Find("#" & entry(0)).SendKeys(entry(1))
            ' Waits until the wanted name appears among the suggestions, then requires it to be
            ' the only one shown, so the typed fragment matches exactly one entry.
            B.WaitUntil(Function() B.Driver.FindElements(By.CssSelector(".ui-autocomplete .ui-menu-item")).Any(Function(i) i.Displayed AndAlso i.Text = entry(2)))
            Assert.Equal(1, B.Driver.FindElements(By.CssSelector(".ui-autocomplete .ui-menu-item")).Where(Function(i) i.Displayed).Count())
            B.Driver.FindElements(By.CssSelector(".ui-autocomplete .ui-menu-item")).First(Function(i) i.Displayed).Click()
            Assert.Equal(entry(2), B.Find("#" & entry(0)).GetAttribute("value"))
            ' The hidden field beside the box must hold the entry's code, which is the value the
            ' save writes.
            Assert.Equal(entry(4), B.Find("#" & entry(3)).GetAttribute("value"))
        Next
        ' Typing again after a pick clears the code.
        B.Find("#txtunit").SendKeys("x")
        ' Typing after the pick clears the hidden code, so the unit is saved empty and read back
        ' below as NULL, shown as an empty text.
        Assert.Equal("", B.Find("#hdnunit").GetAttribute("value"))

        B.Find("#btSave").Click()
        B.AcknowledgeAndReload("Data successfully saved")
        Assert.Equal("E", B.Find("#hdnstatus").GetAttribute("value"))
        Dim row = Deliveries(ipNo).Rows(0)
        Assert.Equal({"AT01", "AN02", "D03", "D04", "D01", ""},
            {"drc_abnormaltype", "drc_anesthtype", "drc_anesdocode", "drc_pddocode", "drn_conducteddocode", "drc_unit"}.Select(Function(c) If(IsDBNull(row(c)), "", CStr(row(c)))))
        ' After the reload the box shows the name again, not the stored code.
        Assert.Equal("Epidural", B.Find("#txtanesthasia").GetAttribute("value"))
    End Sub

    <Fact>
    Public Sub SearchShowsOnlyMatchingRowsAndKeepsTheTicks()
        B.Open(NewAdmission())
        Dim doctorRows = B.Driver.FindElements(By.CssSelector("#divconductdoc tr.TableData"))
        ' Ticks the second doctor row. The search must then hide every other row yet keep that
        ' tick, and "ASHA" finding a mixed-case name shows the match ignores case.
        doctorRows(1).FindElement(By.CssSelector("input[type=checkbox]")).Click()
        B.Find("#txtdocsearch").SendKeys("ASHA")
        Assert.Equal({"Dr. Asha Menon"}, doctorRows.Where(Function(r) r.Displayed).Select(Function(r) r.Text.Trim()))
        Assert.True(doctorRows(1).FindElement(By.CssSelector("input[type=checkbox]")).Selected)
        B.Find("#txtdocsearch").SendKeys(Keys.Backspace & Keys.Backspace & Keys.Backspace & Keys.Backspace)
        ' Four backspaces empty the search, and all four doctor rows show again.
        Assert.Equal(4, doctorRows.Where(Function(r) r.Displayed).Count())
        B.Find("#txtnursearch").SendKeys("lis")
        Assert.Equal({"Lissy George"}, B.Driver.FindElements(By.CssSelector("#divconductnur tr.TableData")).Where(Function(r) r.Displayed).Select(Function(r) r.Text.Trim()))
    End Sub

    <Fact>
    Public Sub ASecondSaveUpdatesTheSavedRecord()
        Dim ipNo = NewAdmission()
        B.Open(ipNo)
        B.Find("#txtgravida").SendKeys("2")
        B.Find("#btSave").Click()
        B.AcknowledgeAndReload("Data successfully saved")
        Assert.Equal("E", B.Find("#hdnstatus").GetAttribute("value"))
        B.Find("#txtgravida").Clear()
        B.Find("#txtgravida").SendKeys("3")
        B.Find("#btSave").Click()
        B.Acknowledge("Info", "Data successfully saved")
        ' The second save does not reload the page, so the wait polls the database until the
        ' single record holds gravida 3; a second row would mean the save inserted instead of
        ' updating.
        B.WaitUntil(Function() Deliveries(ipNo).Rows.Count = 1 AndAlso CDec(Deliveries(ipNo).Rows(0)("drn_gravida")) = 3D)
        Assert.Equal(1, Deliveries(ipNo).Rows.Count)
    End Sub

    <Fact>
    Public Async Function DeleteAsksFirstThenClearsTheForm() As Task
        Dim ipNo = NewAdmission()
        Dim page = Await PageForm.Open(PageForm.PageUrl(ipNo, "PT1001"))
        ' The record is saved through PageForm posts rather than the browser, with gravida 2 and
        ' one doctor ticked, so the browser then opens a saved record with a delete button.
        Await page.Post("btSave", "Save[Alt + S]", "txtgravida", "2", page.TickBox("rptrconductdoc", "hiddoccode", "D01"), "on")
        B.Open(ipNo)

        B.Find("#btndelete").Click()
        ' The confirmation box must appear first; No hides it and the record stays.
        Assert.True(B.Find("#divCancelMsgBox").Displayed)
        B.Find("#btnCancelNo").Click()
        Assert.False(B.Find("#divCancelMsgBox").Displayed)
        Assert.Equal(1, Deliveries(ipNo).Rows.Count)

        B.Find("#btndelete").Click()
        B.Find("#btnCancelYes").Click()
        ' These checks run before the message is acknowledged: the form is already cleared, the
        ' date is reset to the server time, the status is N and there is no serial. After the
        ' reload, the new record offers no delete button.
        B.WaitUntil(Function() B.Driver.FindElements(By.CssSelector(".ui-dialog .MsgBox")).Count > 0)
        Assert.Equal(0, Deliveries(ipNo).Rows.Count)
        Assert.Equal("", B.Find("#txtgravida").GetAttribute("value"))
        Assert.False(B.Find("#divconductdoc input[type=checkbox]").Selected)
        Assert.Equal(CStr(B.Js("return strServerTime;")), B.Find("#txtdeliverydatetime").GetAttribute("value"))
        Assert.Equal("N", B.Find("#hdnstatus").GetAttribute("value"))
        Assert.Equal("", B.Find("#hdndrslno").GetAttribute("value"))
        B.AcknowledgeAndReload("Entry successfully deleted")
        Assert.Equal("N", B.Find("#hdnstatus").GetAttribute("value"))
        Assert.Empty(B.Driver.FindElements(By.CssSelector("#btndelete")))
    End Function
End Class
