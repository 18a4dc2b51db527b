Imports System.Net
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Opening the page on a bill: header, saved rows and flags, and the parts that rights and lab parameters show.</summary>
Public Class PageTests
    ''' <summary>
    ''' Bill 1001 opened as ADMIN is the reference case: its header, saved rows, saved technician
    ''' and flags are all checked here, and the tests in this assembly run one at a time because the
    ''' assembly attribute disables parallelization.
    ''' </summary>
    <Fact>
    Public Sub OpensBillWithItsHeaderSavedRowsAndFlags()
        Dim Page = GttPage.Open("ADMIN", "1001")
        Assert.Equal("P0001", Page.Text("DivPtno"))
        Assert.Equal("Mr. John Mathew", Page.Text("DivPatientName"))
        ' The age is gender, a slash, then years and months, so "46Y 7M" reads as 46 years 7
        ' months.
        Assert.Equal("Male/46Y 7M", Page.Text("DivPtAge"))
        Assert.Equal("OP/26/1001", Page.Text("DivBillno"))
        Assert.Equal("Cash", Page.Text("DivBillType"))
        Assert.Equal("OP", Page.Text("DivpatType"))
        Assert.Equal("10/12/2026", Page.Text("DivBilDate"))
        Assert.Equal("S1001", Page.Text("DivSampleNo"))
        ' DivDate is expected to be the current day in dd/MM/yyyy, so this expectation is computed
        ' at run time, unlike the fixed bill date above.
        Assert.Equal(Date.Now.ToString("dd/MM/yyyy"), Page.Text("DivDate"))
        Assert.Equal("Dr. Rajesh Nair", Page.Text("DivDoctor"))
        Assert.Equal("WL-0101", Page.Text("DivworkListNo"))
        Assert.Equal("Glucose Tolerance Test", Page.Text("lblProcName"))
        ' Each expected entry is one saved row (interval, value, flag), and the array is compared
        ' in order.
        Assert.Equal({"Fasting 92 Nil", "1 Hour 165 Nil", "2 Hours 128 Trace"}, Page.Rows())
        Assert.Equal("11:20:05", Page.Text("divTime"))
        Assert.Equal("LT03", Page.Fields("hidlabtechcode"))
        Assert.Equal("Chitra Menon", Page.Fields("txtlabtech"))
        ' For 1001 opened without a badge, the hide-result checkbox is absent from the fields
        ' while the provisional checkbox is present.
        Assert.False(Page.Fields.ContainsKey("chkhideresult"))
        Assert.True(Page.Fields.ContainsKey("chkprovisionalresult"))

        ' A patient without a date of birth (no age) and a sample not yet collected (no elapsed time).
        Page.Load(GttPage.Address("1007"))
        ' With no age the text still keeps the gender and the slash, leaving nothing after it.
        Assert.Equal("Male/", Page.Text("DivPtAge"))
        Assert.Equal("S1007", Page.Text("DivSampleNo"))
        Assert.Equal("", Page.Text("DivSampleTime"))
    End Sub

    ''' <summary>
    ''' Bill 1003 has no saved rows, so the technician fields are expected to show the signing-in
    ''' user's technician, LT01, not a saved one like 1001's LT03.
    ''' </summary>
    <Fact>
    Public Sub BillWithoutRowsShowsTheUsersTechnicianAndTheVipBadges()
        Dim Page = GttPage.Open("ADMIN", "1003", "VIP")
        Assert.Empty(Page.Rows())
        Assert.Equal("Ms. Priya Varma", Page.Text("DivPatientName"))
        Assert.Equal("Credit", Page.Text("DivBillType"))
        Assert.Equal("LT01", Page.Fields("hidlabtechcode"))
        Assert.Equal("Anil Kumar", Page.Fields("txtlabtech"))
        ' The VIP badge shows only the VIP div; the VVIP case further down shows only the VVIP
        ' div, and both cases carry the hide-result checkbox.
        Assert.Contains("display:block", Page.Tag("divvip"))
        Assert.Contains("display:none", Page.Tag("divvvip"))
        Assert.True(Page.Fields.ContainsKey("chkhideresult"))

        Page.Load(GttPage.Address("1002", "VVIP"))
        Assert.Contains("display:none", Page.Tag("divvip"))
        Assert.Contains("display:block", Page.Tag("divvvip"))
        Assert.True(Page.Fields.ContainsKey("chkhideresult"))
        Assert.Equal("Inpatient", Page.Text("DivBillType"))
        Assert.Equal("IP", Page.Text("DivpatType"))
        Assert.Equal("Mrs. Lakshmi Devi", Page.Text("DivPatientName"))
    End Sub

    ''' <summary>
    ''' The same bill opened under two users: ADMIN gets the provisional checkbox shown and the
    ''' technician box and Print enabled, while CLERK gets them hidden or disabled.
    ''' </summary>
    <Fact>
    Public Sub RightsShowProvisionalOpenDoneByAndEnablePrint()
        Dim Admin = GttPage.Open("ADMIN", "1001")
        Assert.Contains("display:inline-block", Admin.Tag("chkprovisionalresult"))
        Assert.DoesNotContain("disabled", Admin.Tag("txtlabtech"))
        Assert.DoesNotContain("disabled", Admin.Tag("btnPrint"))

        Dim Clerk = GttPage.Open("CLERK", "1001")
        Assert.Contains("display:none", Clerk.Tag("chkprovisionalresult"))
        Assert.Contains("display:none", Clerk.Tag("lblprovisional"))
        Assert.Contains("disabled", Clerk.Tag("txtlabtech"))
        Assert.Contains("disabled", Clerk.Tag("btnPrint"))
    End Sub

    ''' <summary>
    ''' Lab L01 renders the work list, sample and elapsed-time blocks; under L02 their ids are
    ''' absent from the markup altogether, yet the header still renders.
    ''' </summary>
    <Fact>
    Public Sub LabParametersShowOrHideWorkListAndSample()
        Dim Shown = GttPage.Open("ADMIN", "1001", Lab:="L01")
        Assert.Contains("id=""DivworkList""", Shown.Html)
        Assert.Contains("id=""DivSample""", Shown.Html)
        Assert.Contains("id=""DivElapse""", Shown.Html)

        Dim Hidden = GttPage.Open("ADMIN", "1001", Lab:="L02")
        Assert.DoesNotContain("id=""DivworkList""", Hidden.Html)
        Assert.DoesNotContain("id=""DivSample""", Hidden.Html)
        Assert.DoesNotContain("id=""DivElapse""", Hidden.Html)
        Assert.Equal("P0001", Hidden.Text("DivPtno"))
    End Sub

    ''' <summary>
    ''' The elapsed-time cell is coloured by how far the sample time has run against the duration:
    ''' 1001 is past it (red, text starting "48 Hrs"), 1002 is at least halfway (yellow) and 1003
    ''' has no background colour.
    ''' </summary>
    <Fact>
    Public Sub ElapsedTimeIsRedPastTheDurationAndYellowFromHalfOfIt()
        Dim PastDuration = GttPage.Open("ADMIN", "1001")
        Assert.Contains("background-color:red", PastDuration.Tag("DivSampleTime"))
        Assert.StartsWith("48 Hrs", PastDuration.Text("DivSampleTime"))

        Assert.Contains("background-color:yellow", GttPage.Open("ADMIN", "1002").Tag("DivSampleTime"))
        Assert.DoesNotContain("background-color", GttPage.Open("ADMIN", "1003").Tag("DivSampleTime"))
    End Sub

    <Fact>
    Public Sub WithoutSessionThePageSendsToSignInAndBack()
        ' Automatic redirects are off so the 302 reply and its Location header can be inspected
        ' directly.
        Dim Browser As New GttPage("", AutoRedirect:=False)
        Dim Answer = Browser.Client.GetAsync(GttPage.Site & GttPage.Address("1001")).Result
        Assert.Equal(HttpStatusCode.Found, Answer.StatusCode)
        Dim SignInAddress As String = Answer.Headers.Location.OriginalString
        Assert.StartsWith("/Login.aspx?ReturnUrl=", SignInAddress)

        ' The first "=" is the one after ReturnUrl, so the rest of the location, URL-decoded, is
        ' the page address to return to.
        Dim ReturnUrl As String = WebUtility.UrlDecode(SignInAddress.Substring(SignInAddress.IndexOf("=") + 1))
        ' The same browser signs in as CLERK at lab L01, and the reply must redirect to exactly
        ' the original address; reusing that browser then loads the page with the new session.
        Dim Back = Browser.SignIn("CLERK", "L01", ReturnUrl)
        Assert.Equal(GttPage.Address("1001"), Back.Headers.Location.OriginalString)
        Browser.Load(GttPage.Address("1001"))
        Assert.Equal("P0001", Browser.Text("DivPtno"))
    End Sub
End Class
