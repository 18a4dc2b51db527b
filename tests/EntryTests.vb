Imports Xunit

''' <summary>The entry row and its Add, Edit, Delete and Clear, and Save, through the page's partial postbacks.</summary>
Public Class EntryTests
    <Fact>
    Public Sub AddPutsTheRowInTheGridNotYetSaved()
        Dim Page = GttPage.Open("ADMIN", "1003")
        Page.Enter("Fasting", "94", "Nil")
        Page.ClickImage("imgAdd")
        Assert.Equal("", Page.Message())
        Assert.Equal({"Fasting 94 Nil"}, Page.Rows())
        ' FieldName takes the last hidSaved in the markup, which here is the only grid row's. 0
        ' means the row is not yet in the database.
        Assert.Equal("0", Page.Fields(Page.FieldName("hidSaved")))
    End Sub

    <Fact>
    Public Sub EditLocksTheDescriptionAndReplacesTheRowsValues()
        Dim Page = GttPage.Open("ADMIN", "1001")
        ' Grid rows count from 1, so this edits the second row, 1 Hour.
        Page.ClickImage("imgEdit", 2)
        ' Tag matches by id, and a client id is the posted name with $ replaced by _.
        Dim Description As String = Page.Tag(Page.FieldName("txtdesc").Replace("$", "_"))
        Assert.Contains("value=""1 Hour""", Description)
        ' ReadFields skips disabled inputs, so the description cannot change and only the row's
        ' values are replaced.
        Assert.Contains("disabled", Description)
        Assert.Equal("165", Page.Fields(Page.FieldName("txtBGResult")))
        Page.SetField("txtBGResult", "171")
        Page.ClickImage("imgAdd")
        ' The edited row keeps its place between Fasting and 2 Hours.
        Assert.Equal({"Fasting 92 Nil", "1 Hour 171 Nil", "2 Hours 128 Trace"}, Page.Rows())
    End Sub

    <Fact>
    Public Sub DeleteDropsAnUnsavedRowAndHidesASavedOne()
        Dim Page = GttPage.Open("ADMIN", "1001")
        Page.Enter("3 Hours", "110", "Nil")
        Page.ClickImage("imgAdd")
        ' Row 4 is the 3 Hours row just added. Being unsaved, it simply leaves the grid.
        Page.ClickImage("imgDelete", 4)
        Assert.Equal({"Fasting 92 Nil", "1 Hour 165 Nil", "2 Hours 128 Trace"}, Page.Rows())

        ' Fasting is a saved row, yet it also drops out of the rows read from the markup.
        Page.ClickImage("imgDelete", 1)
        Assert.Equal({"1 Hour 165 Nil", "2 Hours 128 Trace"}, Page.Rows())
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheEntryRow()
        Dim Page = GttPage.Open("ADMIN", "1003")
        Page.Enter("Fasting", "94", "Nil")
        Page.ClickImage("imgclear")
        Assert.Equal("", Page.Fields(Page.FieldName("txtdesc")))
        Assert.Equal("", Page.Fields(Page.FieldName("txtBGResult")))
        Assert.Equal("", Page.Fields(Page.FieldName("txtUGResult")))
        Assert.Empty(Page.Rows())
    End Sub

    <Fact>
    Public Sub SaveStoresNewChangedAndRemovedRowsWithTheResultsFlags()
        Dim Page = GttPage.Open("ADMIN", "1002")
        For Each Row In {({"Fasting", "95", "Nil"}), ({"1 Hour", "170", "Nil"}), ({"2 Hours", "150", "Trace"})}
            Page.Enter(Row(0), Row(1), Row(2))
            Page.ClickImage("imgAdd")
        Next
        ' A ticked checkbox posts "on". The reopened page below checks that the hide flag was
        ' stored and that the provisional flag stayed off.
        Page.Fields("chkhideresult") = "on"
        Page.Save()
        Assert.Equal("Data saved successfully", Page.Message())
        Dim Time As String = Page.Text("divTime")

        ' Opening as a different user shows that the time and Done by come from the saved result.
        Dim Reopened = GttPage.Open("CLERK", "1002")
        Assert.Equal({"Fasting 95 Nil", "1 Hour 170 Nil", "2 Hours 150 Trace"}, Reopened.Rows())
        Assert.Equal(Time, Reopened.Text("divTime"))
        Assert.Contains("value=""Anil Kumar""", Reopened.Tag("txtlabtech"))
        Assert.True(Reopened.Fields.ContainsKey("chkhideresult"))
        Assert.False(Reopened.Fields.ContainsKey("chkprovisionalresult"))

        ' Once 1 Hour is removed, row 2 is 2 Hours, so this one save both deletes one row and
        ' updates another.
        Reopened.ClickImage("imgDelete", 2)
        Reopened.ClickImage("imgEdit", 2)
        Reopened.SetField("txtUGResult", "Nil")
        Reopened.ClickImage("imgAdd")
        Reopened.Save()
        Assert.Equal("Data saved successfully", Reopened.Message())
        Assert.Equal({"Fasting 95 Nil", "2 Hours 150 Nil"}, GttPage.Open("ADMIN", "1002").Rows())
    End Sub

    <Fact>
    Public Sub AddAsksForDescriptionAndResultsAndRefusesADuplicate()
        Dim Page = GttPage.Open("ADMIN", "1001")
        ' Each case leaves one field empty or repeats 1 Hour, which bill 1001 already has, so the
        ' grid keeps its three rows.
        Dim Cases = {({"", "90", "Nil", "Please enter valid description"}), ({"3 Hours", "", "Nil", "Please enter BG result"}),
                     ({"3 Hours", "90", "", "Please enter UG result"}), ({"1 Hour", "90", "Nil", "Result already added"})}
        For Each Entry In Cases
            Page.Enter(Entry(0), Entry(1), Entry(2))
            Page.ClickImage("imgAdd")
            Assert.Equal(Entry(3), Page.Message())
            Assert.Equal(3, Page.Rows().Count)
        Next
    End Sub

    <Fact>
    Public Sub SaveAsksForAnEntryAndForDoneBy()
        Dim Page = GttPage.Open("ADMIN", "1003")
        Page.Save()
        Assert.Equal("Please add an entry", Page.Message())

        Page.Enter("Fasting", "94", "Nil")
        Page.ClickImage("imgAdd")
        ' An empty technician code stands for a Done by that was never picked.
        Page.Fields("hidlabtechcode") = ""
        Page.Save()
        Assert.Equal("Please select done by", Page.Message())
        ' Neither refused save stored a row.
        Assert.Empty(GttPage.Open("ADMIN", "1003").Rows())
    End Sub

    <Fact>
    Public Sub SaveRefusesAVerifiedTestAndReportsAFailure()
        Dim Verified = GttPage.Open("ADMIN", "1004")
        Verified.Enter("1 Hour", "150", "Nil")
        Verified.ClickImage("imgAdd")
        Verified.Save()
        Assert.Equal("Cannot save the result, Glucose Tolerance Test is already verified", Verified.Message())
        ' Bill 1004's test is verified, so the added 1 Hour row is refused and only its earlier
        ' row remains.
        Assert.Equal({"Fasting 88 Nil"}, GttPage.Open("ADMIN", "1004").Rows())

        Dim Failing = GttPage.Open("ADMIN", "1003")
        ' The test expects this 30-character unit to make the save fail. Because the whole save
        ' rolls back, bill 1003 is left with no rows.
        Failing.Enter("Fasting", "94", "Nil", Unit:=New String("m"c, 30))
        Failing.ClickImage("imgAdd")
        Failing.Save()
        Assert.Equal("There is an error", Failing.Message())
        Assert.Empty(GttPage.Open("ADMIN", "1003").Rows())
    End Sub
End Class
