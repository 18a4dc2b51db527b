Imports System.Net.Http
Imports System.Text
Imports Xunit

''' <summary>Done by: the page method offers technicians by part of their name, and the one picked is saved.</summary>
Public Class DoneByTests
    <Fact>
    Public Sub PickedTechnicianIsSavedAsDoneBy()
        Dim Page = GttPage.Open("ADMIN", "1006")
        ' The page method takes NamePart as JSON and answers inside the "d" wrapper of ASP.NET
        ' page methods. "tho" is expected to match only LT02.
        Dim Answer = Page.Client.PostAsync(GttPage.Site & "/LabResult/GTTResultEntry.aspx/GetLabTechnicians",
                                           New StringContent("{""NamePart"":""tho""}", Encoding.UTF8, "application/json")).Result
        Assert.Equal("{""d"":[[""LT02"",""Beena Thomas""]]}", Answer.Content.ReadAsStringAsync().Result)

        ' This sets what the pick would leave behind: the code in the hidden field and the name in
        ' the text box. Reopening in a new session then proves both were stored.
        Page.Fields("hidlabtechcode") = "LT02"
        Page.Fields("txtlabtech") = "Beena Thomas"
        Page.Save()
        Assert.Equal("Data saved successfully", Page.Message())
        Dim Reopened = GttPage.Open("ADMIN", "1006")
        Assert.Equal("LT02", Reopened.Fields("hidlabtechcode"))
        Assert.Equal("Beena Thomas", Reopened.Fields("txtlabtech"))
    End Sub
End Class
