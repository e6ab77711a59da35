Imports OpenQA.Selenium
Imports Xunit

''' <summary>Each job of the microscopy result entry screen, then the rules and error paths it rests on.
''' Demo data (stubs/demo.sql): U1 has all four rights, U2 none, U3 may change the technician only, U4 is of
''' another lab; bill 1 has no result, 2 a saved one with antibiotics, 3 a verified one, 4 a blocked one,
''' 5 a hidden one, 6, 7 and 8 no result and are the only ones these tests save; 8 is neither IP nor OP.</summary>
Public Class MicroscopyResultEntryTests
    Implements IClassFixture(Of Browser)

    ''' <summary>
    ''' One Browser is shared by every test through IClassFixture. Each test starts with Open, which
    ''' clears cookies and signs in again, so no session carries over.
    ''' </summary>
    Private ReadOnly b As Browser

    Public Sub New(ByVal browser As Browser)
        b = browser
    End Sub

    <Fact>
    Public Sub OpensTheScreenWithTheBillTheResultAndTheRights()
        ' Ptype travels in the URL only; VIP shows its badge and hides the VVIP one.
        b.Open("U1", "2", "BC", "&Ptype=VIP")
        Assert.Equal("P1002", b.Find("DivPatientNo").Text)
        Assert.Equal("Mrs. Lakshmi Nair", b.Find("DivPatientName").Text)
        Assert.StartsWith("Female/", b.Find("DivPtAge").Text)
        Assert.Equal("IP/2001", b.Find("DivBillNo").Text)
        Assert.Equal("IP", b.Find("DivpatType").Text)
        Assert.Equal("Dr. Menon", b.Find("DivDocName").Text)
        Assert.Equal("S-102", b.Find("DivSampleNo").Text)
        Assert.Equal("W-12", b.Find("DivworkListNo").Text)
        Assert.Equal("City General Hospital", b.Find("DivHospitalName").Text)
        Assert.Equal("Microbiology", b.Find("lblProcedure").Text)
        Assert.True(b.Find("divvip").Displayed)
        Assert.False(b.Find("divvvip").Displayed)
        Assert.Equal("L-2001", b.Value("txtlabno"))
        Assert.Equal("Blood", b.Value("txtspecname"))
        Assert.Equal("Growth of E. coli", b.Value("txtfinalreport"))
        Assert.Equal("Bala Krishnan", b.Value("txtlabtech"))
        ' The order follows mra_slno, as GetAntibioticsForResult sorts the stored rows.
        Assert.Equal({"Ciprofloxacin|500 mg|5 days", "Ceftriaxone|1 g|7 days"}, b.Antibiotics())
        Assert.True(b.Find("chkprovisionalresult").Selected)
        Assert.True(b.Find("chkapproveresult").Displayed)
        Assert.True(b.Find("txtlabtech").Enabled)
        Assert.True(b.Find("btnPrint").Enabled)

        ' Bill 8 is neither IP nor OP, so the bill number shows and the patient type is empty.
        b.Open("U1", "8", "UC")
        Assert.Equal("LB/3001", b.Find("DivBillNo").Text)
        Assert.Equal("", b.Find("DivpatType").Text)
    End Sub

    <Fact>
    Public Sub WithoutASessionTheScreenSendsToSignInAndBack()
        ' Cookies are cleared without Open, so the request arrives with no session and
        ' CheckSession redirects to Login.aspx carrying the ReturnUrl.
        b.Driver.Manage().Cookies.DeleteAllCookies()
        b.Driver.Navigate().GoToUrl(b.Site & "LabResult/MicroscopyResultEntry.aspx?BmcSlno=1&bmcCnt=1&Pdsubcode=UC")
        Assert.Contains("Login.aspx", b.Driver.Url)
        b.Driver.FindElement(By.CssSelector("input[value='U1']")).Click()
        b.Driver.FindElement(By.Id("btnSignIn")).Click()
        ' The sign-in sends back to ReturnUrl, so waiting for the patient field shows the screen
        ' has reloaded.
        b.WaitFor(Function() b.Driver.FindElements(By.Id("DivPatientNo")).Count > 0)
        Assert.Equal("P1001", b.Find("DivPatientNo").Text)
    End Sub

    <Fact>
    Public Sub AddsAnAntibioticPickedFromTheLookup()
        b.Open("U1", "1", "UC")
        ' Pick types a fragment and clicks the entry the lookup lists for it.
        b.Pick("txtantbioticsname", "genta", "Gentamicin")
        b.TypeInto("txtdoze", "80 mg")
        b.TypeInto("txtduration", "3 days")
        ' Postback waits for the partial update to replace the table before the table is read.
        b.Postback("imgAdd")
        Assert.Equal({"Gentamicin|80 mg|3 days"}, b.Antibiotics())
    End Sub

    <Fact>
    Public Sub AddWarnsWithoutAPickedAntibioticOrForOneAlreadyAdded()
        b.Open("U1", "2", "BC")
        b.Postback("imgAdd")
        Assert.Equal("Please select a valid antibiotic", b.Message())
        b.Pick("txtantbioticsname", "vanco", "Vancomycin")
        ' One extra character makes the name no longer the picked entry, which Add refuses the
        ' same way.
        b.Find("txtantbioticsname").SendKeys("x")
        b.Postback("imgAdd")
        Assert.Equal("Please select a valid antibiotic", b.Message())
        b.Pick("txtantbioticsname", "cipro", "Ciprofloxacin")
        b.Postback("imgAdd")
        ' Ciprofloxacin is already in bill 2's list, so it is refused and the count stays at two.
        Assert.Equal("Antibiotic already added", b.Message())
        Assert.Equal(2, b.Antibiotics().Count)
    End Sub

    <Fact>
    Public Sub EditFillsTheEntryRowAndAddWritesTheRowBackInPlace()
        b.Open("U1", "2", "BC")
        ' ctl01 with suffix _0 is the first repeater row; Edit loads it and locks its name.
        b.Postback("RptItemDetails_ctl01_imgEdit_0")
        Assert.Equal("Ciprofloxacin", b.Value("txtantbioticsname"))
        Assert.False(b.Find("txtantbioticsname").Enabled)
        Assert.Equal("500 mg", b.Value("txtdoze"))
        b.TypeInto("txtdoze", "250 mg")
        b.Postback("imgAdd")
        Assert.Equal({"Ciprofloxacin|250 mg|5 days", "Ceftriaxone|1 g|7 days"}, b.Antibiotics())
    End Sub

    <Fact>
    Public Sub DeleteHidesASavedRowDropsANewOneAndAllowsAddingTheSavedOneAgain()
        b.Open("U1", "2", "BC")
        ' A stored row is only hidden here; SaveMicroscopyResultEntry deletes it later as Saved
        ' and Removed.
        b.Postback("RptItemDetails_ctl01_imgDelete_0")
        Assert.Equal({"Ceftriaxone|1 g|7 days"}, b.Antibiotics())
        b.Pick("txtantbioticsname", "genta", "Gentamicin")
        b.Postback("imgAdd")
        Assert.Equal(2, b.Antibiotics().Count)
        ' The hidden row still holds index 1, so the new Gentamicin is item ctl03, index 2, and an
        ' unsaved row is simply dropped.
        b.Postback("RptItemDetails_ctl03_imgDelete_2")
        Assert.Equal({"Ceftriaxone|1 g|7 days"}, b.Antibiotics())
        b.Pick("txtantbioticsname", "cipro", "Ciprofloxacin")
        b.Postback("imgAdd")
        ' The deleted stored antibiotic may be added again. It comes last, with empty doze and
        ' duration, since none were typed.
        Assert.Equal({"Ceftriaxone|1 g|7 days", "Ciprofloxacin||"}, b.Antibiotics())
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheEntryRow()
        b.Open("U1", "1", "UC")
        b.Pick("txtantbioticsname", "amox", "Amoxicillin")
        b.TypeInto("txtdoze", "1 g")
        b.Postback("imgclear")
        Assert.Equal("", b.Value("txtantbioticsname"))
        ' Clear also empties the hidden code that the pick filled.
        Assert.Equal("", b.Value("hidantbioticscode"))
        Assert.Equal("", b.Value("txtdoze"))
    End Sub

    <Fact>
    Public Sub SavesTheResultAndReloadsItThenSavesChangesToIt()
        ' Bill 6 has no result, so this save inserts and the next save of it updates.
        b.Open("U1", "6", "UC")
        b.TypeInto("txtlabno", "L-3001")
        b.Pick("txtspecname", "spu", "Sputum")
        b.TypeInto("txtsite", "Throat")
        b.TypeInto("txtclinicaldata", "Cough for a week")
        b.TypeInto("txtfinalreport", "Normal flora")
        ' The dates are set by script in dd/MM/yyyy, and in dd/MM/yyyy hh:mm tt for the clinical
        ' date.
        b.Driver.ExecuteScript("$('#txtdateofcollection').val('01/12/2026'); $('#txtCdaterec').val('02/12/2026 10:30 AM'); $('#txtPDaterec').val('03/12/2026');")
        b.Pick("txtantbioticsname", "vanco", "Vancomycin")
        b.TypeInto("txtdoze", "1 g")
        b.Postback("imgAdd")
        ' Provisional stores 'P' as the test's check flag.
        b.Find("chkprovisionalresult").Click()
        b.Postback("btnSave")
        Assert.Equal("Data saved successfully", b.Message())

        b.Open("U1", "6", "UC")
        ' Anita Joseph is filled in for U1 although no technician was picked.
        Assert.Equal({"L-3001", "Sputum", "Throat", "Cough for a week", "Normal flora", "01/12/2026", "02/12/2026 10:30 AM", "03/12/2026", "Anita Joseph"},
                     {"txtlabno", "txtspecname", "txtsite", "txtclinicaldata", "txtfinalreport", "txtdateofcollection", "txtCdaterec", "txtPDaterec", "txtlabtech"}.Select(AddressOf b.Value))
        Assert.Equal({"Vancomycin|1 g|"}, b.Antibiotics())
        Assert.True(b.Find("chkprovisionalresult").Selected)

        b.TypeInto("txtfinalreport", "Growth of Streptococcus")
        b.Postback("RptItemDetails_ctl01_imgDelete_0")
        ' Approve replaces Provisional, so this save stores 'Y'; bill 6 is then verified and takes
        ' no further saves.
        b.Find("chkapproveresult").Click()
        b.Postback("btnSave")
        Assert.Equal("Data saved successfully", b.Message())
        b.Open("U1", "6", "UC")
        Assert.Equal("Growth of Streptococcus", b.Value("txtfinalreport"))
        Assert.Empty(b.Antibiotics())
        Assert.True(b.Find("chkapproveresult").Selected)
        Assert.False(b.Find("chkprovisionalresult").Selected)

        ' Bill 8 is saved untouched. On reload the clinical date reads today at 12:00 AM, which is
        ' how Date.Today prints in that format.
        b.Open("U1", "8", "UC")
        b.Postback("btnSave")
        Assert.Equal("Data saved successfully", b.Message())
        b.Open("U1", "8", "UC")
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy hh:mm tt", Globalization.CultureInfo.InvariantCulture), b.Value("txtCdaterec"))
    End Sub

    <Fact>
    Public Sub SaveWarnsWithoutATechnicianForAVerifiedResultAndOnAFailure()
        ' U2 gets no technician filled in and has no right to change it, so Save finds none.
        b.Open("U2", "1", "UC")
        Assert.Equal("", b.Value("txtlabtech"))
        b.Postback("btnSave")
        Assert.Equal("Please select a valid technician", b.Message())

        ' Bill 3 is verified, so the save returns 'C' and the message names the test from
        ' ReturnRemark.
        b.Open("U1", "3", "SC")
        b.Postback("btnSave")
        Assert.Equal("Cannot save the result, Sputum Culture is already verified", b.Message())

        ' Bill 99 has no test row, so Rows(0) throws during the save and the page shows the
        ' message for 'E'.
        b.Open("U1", "99", "UC")
        b.Postback("btnSave")
        Assert.Equal("There is an error", b.Message())
    End Sub

    <Fact>
    Public Sub PrintOpensThePreviewWithTheEnteredResultsOfTheTest()
        b.Open("U1", "2", "BC")
        Dim preview As String = b.OpenedWindow("btnPrint")
        Assert.Contains("ResultPrintPreview.aspx?Page=ResultPrint", preview)
        ' The preview lists the rows left in Session("PrintData"); the expected text is a run of
        ' one row's cells.
        Assert.Contains("2 1 IP/2001 MB BC P MIC S-102", preview)
    End Sub

    <Fact>
    Public Sub PrintLeavesOutBlockedResultsAndShowsHiddenOnesToTheRightOnly()
        b.Open("U1", "4", "UC")
        b.Postback("btnPrint")
        ' Bill 4's result is blocked, so even U1 may not print it.
        Assert.Equal("Sorry you have no permission to view hidden or blocked results", b.Message())

        b.Open("U1", "5", "UC")
        ' Bill 5 is hidden, but U1 has the right to view hidden results.
        Assert.Contains("5 1 IP/2002 MB UC P MIC S-105", b.OpenedWindow("btnPrint"))

        b.Open("U3", "5", "UC")
        ' U3 may only change the technician, so Print is disabled.
        Assert.False(b.Find("btnPrint").Enabled)

        b.Open("U4", "2", "BC")
        b.Postback("btnPrint")
        ' U4 is of another lab, and the entered-results query filters on the lab, so nothing is
        ' found.
        Assert.Equal("Entry completed results not found", b.Message())
    End Sub

    <Fact>
    Public Sub ViewPreviousOpensThePreviewWithTheEnteredResultsOfTheBill()
        b.Open("U1", "2", "BC")
        Dim preview As String = b.OpenedWindow("btnViewpreResult")
        ' View previous uses preview mode: Page=ResultPreview, PrintStat=N and Mode=P.
        Assert.Contains("ResultPrintPreview.aspx?Page=ResultPreview&PrintStat=N&Mode=P", preview)
        Assert.Contains("2 1 IP/2001 MB BC P MIC S-102", preview)
    End Sub

    <Fact>
    Public Sub ViewPreviousFindsNoResultWithoutEnteredOrVisibleResults()
        b.Open("U1", "1", "UC")
        b.Postback("btnViewpreResult")
        Assert.Equal("No result found", b.Message())

        b.Open("U3", "5", "UC")
        b.Postback("btnViewpreResult")
        ' U3 lacks the right to see bill 5's hidden result and bill 4's blocked one, so both find
        ' nothing.
        Assert.Equal("No result found", b.Message())

        b.Open("U3", "4", "UC")
        b.Postback("btnViewpreResult")
        Assert.Equal("No result found", b.Message())
    End Sub

    <Fact>
    Public Sub CloseClosesTheWindow()
        b.Open("U1", "1", "UC")
        Dim screen As String = b.Driver.CurrentWindowHandle
        ' Browsers let script close only windows that script opened, so the screen is reopened
        ' with window.open before btnclose is clicked.
        b.Driver.ExecuteScript("window.open(location.href, '_blank')")
        b.WaitFor(Function() b.Driver.WindowHandles.Count = 2)
        b.Driver.SwitchTo().Window(b.Driver.WindowHandles.Last)
        b.WaitFor(Function() b.Driver.FindElements(By.Id("btnclose")).Count > 0)
        b.Find("btnclose").Click()
        b.WaitFor(Function() b.Driver.WindowHandles.Count = 1)
        b.Driver.SwitchTo().Window(screen)
    End Sub

    <Fact>
    Public Sub LookupsFillTheirCodesAndPickersWriteTheFormatsTheServerReads()
        b.Open("U1", "7", "UC")
        b.Pick("txtlabtech", "celine", "Celine Mathew")
        ' Picking also fills the hidden code field.
        Assert.Equal("LT3", b.Value("hidlabtechcode"))
        b.Pick("txtspecname", "pus", "Pus swab")
        Assert.Equal("SP4", b.Value("hidspeccode"))

        Dim picked As String = Nothing
        ' pick builds a wait condition that clicks the last displayed picker cell matching css and
        ' records its text. While none is displayed, Last throws InvalidOperationException, which
        ' WaitFor ignores and retries.
        Dim pick As Func(Of String, Func(Of Boolean)) = Function(css) Function()
                                                                          Dim shown As IWebElement = b.Driver.FindElements(By.CssSelector(".xdsoft_datetimepicker " & css)).Last(Function(e) e.Displayed)
                                                                          picked = shown.Text
                                                                          shown.Click()
                                                                          Return True
                                                                      End Function
        ' This selects day 1 of the shown month and leaves out the neighbouring months' days in
        ' the grid.
        Const day As String = ".xdsoft_date:not(.xdsoft_other_month)[data-date='1']"
        b.Find("txtCdaterec").Click()
        b.WaitFor(pick(day))
        b.WaitFor(pick(".xdsoft_time"))
        b.Find("txtsite").Click()
        Dim clinical As String = b.Value("txtCdaterec")
        ' The clinical date takes a time: day 01, some month and year, a space, then exactly the
        ' clicked time text.
        Assert.Matches("^01/\d\d/\d{4} " & picked & "$", clinical)
        b.Find("txtPDaterec").Click()
        b.WaitFor(pick(day))
        Assert.Matches("^01/\d\d/\d{4}$", b.Value("txtPDaterec"))

        b.Postback("btnSave")
        Assert.Equal("Data saved successfully", b.Message())
        b.Open("U1", "7", "UC")
        ' The reloaded value equals the picked one, so the format survives the save and the
        ' reload.
        Assert.Equal(clinical, b.Value("txtCdaterec"))
    End Sub

    <Fact>
    Public Sub RightsShowHideOrDisableTheCheckboxesTheTechnicianAndPrint()
        b.Open("U2", "2", "BC")
        ' U2 has none of the four rights, so each right-bound control is disabled.
        Assert.False(b.Find("txtlabtech").Enabled)
        Assert.False(b.Find("chkprovisionalresult").Enabled)
        Assert.False(b.Find("chkapproveresult").Enabled)
        Assert.False(b.Find("btnPrint").Enabled)

        b.Open("U3", "2", "BC")
        Assert.True(b.Find("txtlabtech").Enabled)
        ' Without the checkbox rights, these are hidden, not only disabled.
        Assert.False(b.Find("chkprovisionalresult").Displayed)
        Assert.False(b.Find("lblApprove").Displayed)
        Assert.False(b.Find("btnPrint").Enabled)
    End Sub

    <Fact>
    Public Sub ElapsedTimeTurnsYellowPastHalfTheDurationAndRedPastIt()
        ' Bill 1 shows no colour, bill 2 yellow past half the duration, and bill 3 red past it.
        ' Transparent maps to empty and the rgba colours map to names.
        For Each bill In {("1", "UC", ""), ("2", "BC", "yellow"), ("3", "SC", "red")}
            b.Open("U1", bill.Item1, bill.Item2)
            Assert.Equal(bill.Item3, b.Find("DivSampleTime").GetCssValue("background-color").Replace("rgba(0, 0, 0, 0)", "").
                         Replace("rgba(255, 255, 0, 1)", "yellow").Replace("rgba(255, 0, 0, 1)", "red"))
        Next
    End Sub

    <Fact>
    Public Sub VipBadgesShowAndPrecheckHideResultOnANewResult()
        b.Open("U1", "1", "UC", "&Ptype=VVIP")
        Assert.True(b.Find("divvvip").Displayed)
        Assert.False(b.Find("divvip").Displayed)
        ' Hide result is checked in advance on a result never saved.
        Assert.True(b.Find("chkhideresult").Selected)
    End Sub

    <Fact>
    Public Sub ProvisionalAndApproveExcludeEachOther()
        b.Open("U1", "1", "UC")
        b.Find("chkapproveresult").Click()
        b.Find("chkprovisionalresult").Click()
        Assert.False(b.Find("chkapproveresult").Selected)
        Assert.True(b.Find("chkprovisionalresult").Selected)
    End Sub
End Class
