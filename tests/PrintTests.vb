Imports Xunit

''' <summary>Print and View Previous hand the results the rules allow to the print preview.</summary>
Public Class PrintTests
    ''' <summary>
    ''' Print on bill 1001 registers a preview script and hands the preview a single result row for
    ''' this bill's GTT test.
    ''' </summary>
    <Fact>
    Public Sub PrintHandsTheTestsEnteredResultToThePreview()
        Dim Page = GttPage.Open("ADMIN", "1001")
        Page.PostBack("btnPrint")
        ' The scripts are joined so one Contains check covers every registered script.
        Assert.Contains("PrintPreview('ResultPrintPreview.aspx?Page=ResultPrint')", String.Join(";", Page.Scripts))
        Dim Preview As String = Page.Preview()
        Assert.Contains("Page: ResultPrint,", Preview)
        Assert.Contains("<td>1001</td><td>1</td><td>OP/26/1001</td><td>GTT</td><td>GTT</td><td>G</td><td>BIO</td><td>S1001</td>", Preview)
        ' Splitting on the row tag and subtracting one counts how often it occurs; two means Print
        ' hands fewer rows than View Previous does below.
        Assert.Equal(2, Preview.Split("<tr>").Length - 1)
    End Sub

    ''' <summary>
    ''' View Previous hands the bill's entered results across tests, in ResultPreview mode with
    ''' PrintStat N and Mode P.
    ''' </summary>
    <Fact>
    Public Sub ViewPreviousHandsTheBillsEnteredResultsOfEveryTest()
        Dim Page = GttPage.Open("ADMIN", "1001")
        Page.PostBack("btnViewpreResult")
        Dim Preview As String = Page.Preview()
        Assert.Contains("Page: ResultPreview, PrintStat: N, Mode: P", Preview)
        Assert.Contains("<td>1001</td><td>1</td><td>OP/26/1001</td><td>GTT</td><td>GTT</td><td>G</td><td>BIO</td><td>S1001</td>", Preview)
        ' The FBS row is expected with flag N and an empty sample column.
        Assert.Contains("<td>1001</td><td>2</td><td>OP/26/1001</td><td>FBS</td><td>FBS</td><td>N</td><td>BIO</td><td></td>", Preview)
        Assert.Contains("<td>HB</td>", Preview)
        ' HB is handed to ADMIN, but PPBS is left out.
        Assert.DoesNotContain("<td>PPBS</td>", Preview)
    End Sub

    ''' <summary>
    ''' CLERK loses HB, which needs the hidden-result right; ADMIN can print hidden bill 1005, but
    ''' blocked bill 1006 yields a refusal message even for ADMIN.
    ''' </summary>
    <Fact>
    Public Sub HiddenResultsNeedTheRightAndBlockedOnesAreNeverHanded()
        Dim Clerk = GttPage.Open("CLERK", "1001")
        Clerk.PostBack("btnViewpreResult")
        Dim Preview As String = Clerk.Preview()
        Assert.Contains("<td>FBS</td>", Preview)
        Assert.DoesNotContain("<td>HB</td>", Preview)
        Assert.DoesNotContain("<td>PPBS</td>", Preview)

        Dim Hidden = GttPage.Open("ADMIN", "1005")
        Hidden.PostBack("btnPrint")
        Assert.Contains("<td>1005</td>", Hidden.Preview())

        Dim Blocked = GttPage.Open("ADMIN", "1006")
        Blocked.PostBack("btnPrint")
        Assert.Equal("Sorry you have no permission to view hidden or blocked results", Blocked.Message())
    End Sub

    ''' <summary>
    ''' The two buttons report a lack of results with different messages: Print under lab L02 and
    ''' View Previous on the row-less bill 1003.
    ''' </summary>
    <Fact>
    Public Sub WithoutEnteredResultsPrintAndViewPreviousSaySo()
        Dim OtherLab = GttPage.Open("ADMIN", "1001", Lab:="L02")
        OtherLab.PostBack("btnPrint")
        Assert.Equal("Entry completed results not found", OtherLab.Message())

        Dim NotEntered = GttPage.Open("ADMIN", "1003")
        NotEntered.PostBack("btnViewpreResult")
        Assert.Equal("No result found", NotEntered.Message())
    End Sub
End Class
