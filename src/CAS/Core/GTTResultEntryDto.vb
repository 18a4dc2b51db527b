Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>One row of a GTT result (BG: blood glucose, UG: urine glucose), with the test result it belongs to.</summary>
    Public Class GTTResultEntryDto
        ''' <summary>
        ''' Key of a saved row in gttresult. SaveGTTResultEntry converts it with CInt to update or
        ''' delete that row, and ignores it for new rows.
        ''' </summary>
        Public Property GTSlno As String
        Public Property GTOrder As Integer
        Public Property GTDesc As String
        Public Property GTFast As String
        Public Property GTUnit As String
        Public Property GTNormal As String
        Public Property GTUrine As String
        Public Property GTUrineunit As String
        ''' <summary>
        ''' With BillSlno and BmcCnt it picks the test result. SaveGTTResultEntry reads that key and
        ''' the result's flags, time and Done by from the list's first row only.
        ''' </summary>
        Public Property GTPdCode As String
        Public Property GTDone As String
        Public Property GTTime As DateTime
        Public Property BillSlno As String
        Public Property BmcCnt As Integer
        Public Property MultiHospitalCode As String
        Public Property OutletCode As String
        Public Property UserCode As String
        Public Property ResultHide As String
        Public Property Checked As String
        ''' <summary>
        ''' Together with Removed it picks the save action: Removed and Saved deletes, Removed alone
        ''' is skipped, Saved alone updates, and neither inserts.
        ''' </summary>
        Public Property Saved As Boolean
        Public Property Removed As Boolean
    End Class
End Namespace
