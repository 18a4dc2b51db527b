Imports Cylaza.Mediware.CAS.Core
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Lab results: the bill, sample and test a result is entered for, GTT rows, and the results ready to print.</summary>
    Public Class LabResultBLL
        ' The test results of bills with their sample; callers' conditions name the table TESTRESULT.
        Private Const ResultTables As String = " FROM testresult JOIN billmaster b ON b.bmc_slno = testresult.bmc_slno" &
            " JOIN procedure p ON p.pd_code = testresult.tsc_pdcodesub" &
            " LEFT JOIN samplecollection s ON s.bmc_slno = testresult.bmc_slno AND s.bmc_cnt = testresult.bmc_cnt" &
            " WHERE testresult.tsc_doneby IS NOT NULL"

        Public Function GetLabParameter(ByVal HoCode As String, ByVal LbCode As String) As LABParameterSettingDTO
            Dim LabPara As New LABParameterSettingDTO
            Dim Dt As DataTable = GetDataTable("SELECT lpc_worklistrequired, lpc_screquired FROM labparameter WHERE ho_code = @p0 AND lb_code = @p1", HoCode, LbCode)
            If Dt.Rows.Count > 0 Then
                LabPara.WorkListRequired = Dt.Rows(0)("lpc_worklistrequired")
                LabPara.SCRequired = Dt.Rows(0)("lpc_screquired")
            End If
            Return LabPara
        End Function

        Public Function GetDefaultLabTechnician(ByVal UserCode As String) As DataTable
            Return GetDataTable("SELECT l.lt_code, l.ltc_desc FROM users u JOIN labtechnician l ON l.lt_code = u.lt_code WHERE u.us_code = @p0", UserCode)
        End Function

        ''' <summary>Lab technicians whose name holds NamePart, or whose code is LtCode; an empty argument narrows nothing.</summary>
        Public Function GetLabTechnician(ByVal NamePart As String, ByVal LtCode As String) As DataTable
            Return GetDataTable("SELECT lt_code, ltc_desc FROM labtechnician WHERE (@p0 = '' OR ltc_desc ILIKE '%' || @p0 || '%') AND (@p1 = '' OR lt_code = @p1) ORDER BY ltc_desc", NamePart, LtCode)
        End Function

        ''' <summary>The bill and patient, with the bill's GTT test (its worklist no and name).</summary>
        Public Function GetPatientDetailsforGtt(ByVal BmcSlno As String) As DataTable
            Return GetDataTable("SELECT b.bmd_date, b.bmc_cacr, b.pt_no, b.bmc_ipop, pt.sac_alias, pt.ptc_name, b.bm_no, t.tsc_worklistno, b.do_code," &
                " date_part('year', a.age)::int AS ptn_yearage, date_part('month', a.age)::int AS ptn_monthage, date_part('day', a.age)::int AS ptn_dayage," &
                " pt.ptc_sex, p.pdc_desc AS mainprocedure" &
                " FROM billmaster b JOIN patient pt ON pt.pt_no = b.pt_no CROSS JOIN LATERAL (SELECT age(b.bmd_date, pt.ptd_dob) AS age) a" &
                " LEFT JOIN testresult t ON t.bmc_slno = b.bmc_slno AND t.pdc_testreptype = 'G' LEFT JOIN procedure p ON p.pd_code = t.pd_code" &
                " WHERE b.bmc_slno = @p0 ORDER BY t.bmc_cnt", BmcSlno)
        End Function

        ''' <summary>The bill line's sample, the minutes since it was taken (ActElapsetime, shown as Elapsetime) and the test's duration.</summary>
        Public Function GetSmcSlnoFromSampleCollection(ByVal BmcSlno As String, ByVal PdCode As String, ByVal BmcCnt As Integer, ByVal HoCode As String) As DataTable
            Return GetDataTable("SELECT s.smc_slno, e.mins / 60 || ' Hrs ' || e.mins % 60 || ' Mins' AS elapsetime, e.mins AS actelapsetime, p.pdn_duration" &
                " FROM samplecollection s JOIN testresult t ON t.bmc_slno = s.bmc_slno AND t.bmc_cnt = s.bmc_cnt JOIN procedure p ON p.pd_code = t.tsc_pdcodesub" &
                " CROSS JOIN LATERAL (SELECT floor(extract(epoch FROM now() - s.smd_date) / 60)::int AS mins) e" &
                " WHERE s.bmc_slno = @p0 AND t.tsc_pdcodesub = @p1 AND s.bmc_cnt = @p2 AND s.ho_code = @p3", BmcSlno, PdCode, BmcCnt, HoCode)
        End Function

        ''' <summary>The saved GTT rows of a test, in their order, as the page's grid holds them, with the test result's time and Done by.</summary>
        Public Function GetGttResultEntry(ByVal BmcSlno As String, ByVal PdCode As String, ByVal BmcCnt As Integer) As DataTable
            Return GetDataTable("SELECT g.gtc_desc AS description, g.gtc_fast AS bgresult, g.gtc_unit AS bgunit, g.gtc_normal AS normalvalue," &
                " g.gtc_urine AS ugresult, g.gtc_urineunit AS ugunit, 0 AS removed, 1 AS saved, g.gt_slno AS gtslno, t.tsd_resulttime AS gtt_time, t.tsc_doneby AS gtc_done" &
                " FROM gttresult g JOIN testresult t ON t.bmc_slno = g.bmc_slno AND t.bmc_cnt = g.bmc_cnt AND t.tsc_pdcodesub = g.tsc_pdcodesub" &
                " WHERE g.bmc_slno = @p0 AND g.tsc_pdcodesub = @p1 AND g.bmc_cnt = @p2 ORDER BY g.gtn_order", BmcSlno, PdCode, BmcCnt)
        End Function

        Public Function Getresulthideprovisional(ByVal BmcSlno As String, ByVal BmcCnt As Integer, ByVal PdCode As String) As DataTable
            Return GetDataTable("SELECT tsc_resulthide, tsc_checked FROM testresult WHERE bmc_slno = @p0 AND bmc_cnt = @p1 AND tsc_pdcodesub = @p2", BmcSlno, BmcCnt, PdCode)
        End Function

        ''' <summary>
        ''' Saves a test's GTT rows in one transaction: inserts the new ones, updates the saved ones, deletes the removed ones, and
        ''' stores the result's flags, Done by and time on the test result. Refuses (C) a verified test.
        ''' </summary>
        Public Function SaveGTTResultEntry(ByVal GttList As List(Of GTTResultEntryDto)) As LabVerificationCheckDTO
            Dim Result As New LabVerificationCheckDTO
            Dim Test As GTTResultEntryDto = GttList(0)
            Using Con As NpgsqlConnection = OpenConnection(), Tran As NpgsqlTransaction = Con.BeginTransaction()
                Try
                    Dim DtTest As DataTable = GetDataTable(Con, Tran, "SELECT t.tsc_verified, p.pdc_desc FROM testresult t JOIN procedure p ON p.pd_code = t.tsc_pdcodesub" &
                        " WHERE t.bmc_slno = @p0 AND t.bmc_cnt = @p1 AND t.tsc_pdcodesub = @p2 FOR UPDATE OF t", Test.BillSlno, Test.BmcCnt, Test.GTPdCode)
                    If DtTest.Rows(0)("tsc_verified") = "Y" Then
                        Result.ReturnStatus = "C"
                        Result.ReturnRemark = DtTest.Rows(0)("pdc_desc")
                        Return Result
                    End If
                    For Each Gt As GTTResultEntryDto In GttList
                        If Gt.Removed Then
                            If Gt.Saved Then Execute(Con, Tran, "DELETE FROM gttresult WHERE gt_slno = @p0", CInt(Gt.GTSlno))
                        ElseIf Gt.Saved Then
                            Execute(Con, Tran, "UPDATE gttresult SET gtn_order = @p1, gtc_desc = @p2, gtc_fast = @p3, gtc_unit = @p4, gtc_normal = @p5, gtc_urine = @p6, gtc_urineunit = @p7, us_code = @p8 WHERE gt_slno = @p0",
                                CInt(Gt.GTSlno), Gt.GTOrder, Gt.GTDesc, Gt.GTFast, Gt.GTUnit, Gt.GTNormal, Gt.GTUrine, Gt.GTUrineunit, Gt.UserCode)
                        Else
                            Execute(Con, Tran, "INSERT INTO gttresult (bmc_slno, bmc_cnt, tsc_pdcodesub, gtn_order, gtc_desc, gtc_fast, gtc_unit, gtc_normal, gtc_urine, gtc_urineunit, us_code, lb_code, ho_code)" &
                                " VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12)",
                                Gt.BillSlno, Gt.BmcCnt, Gt.GTPdCode, Gt.GTOrder, Gt.GTDesc, Gt.GTFast, Gt.GTUnit, Gt.GTNormal, Gt.GTUrine, Gt.GTUrineunit, Gt.UserCode, Gt.OutletCode, Gt.MultiHospitalCode)
                        End If
                    Next
                    Execute(Con, Tran, "UPDATE testresult SET tsc_resulthide = @p3, tsc_checked = @p4, tsc_doneby = @p5, tsd_resulttime = @p6 WHERE bmc_slno = @p0 AND bmc_cnt = @p1 AND tsc_pdcodesub = @p2",
                        Test.BillSlno, Test.BmcCnt, Test.GTPdCode, Test.ResultHide, Test.Checked, Test.GTDone, Test.GTTime)
                    Tran.Commit()
                    Result.ReturnStatus = "T"
                Catch ex As Exception
                    Tran.Rollback()
                    Result.ReturnStatus = "E"
                    Result.ReturnRemark = ex.Message
                End Try
            End Using
            Return Result
        End Function

        ''' <summary>
        ''' The bill's entered test results of a lab and hospital that the caller's condition (on TESTRESULT) selects.
        ''' The other arguments, which callers pass empty or False, narrow nothing.
        ''' </summary>
        Public Function GetResultVerification(ByVal PtNo As String, ByVal LbCode As String, ByVal Condition As String, ByVal HoCode As String, ByVal BmcSlno As String,
                                              ByVal SmcSlno As String, ByVal Verified As Boolean, ByVal Printed As Boolean, ByVal Dispatched As Boolean, ByVal OrderBy As String) As DataTable
            Return GetDataTable("SELECT testresult.tsc_printed, testresult.tsc_resulthide, testresult.bmc_slno, testresult.bmc_cnt, b.bm_no, testresult.pd_code," &
                " testresult.tsc_pdcodesub, testresult.pdc_testreptype AS pdc_reptype, p.pg_code, s.smc_slno" & ResultTables &
                " AND testresult.lb_code = @p0 AND b.ho_code = @p1 AND testresult.bmc_slno = @p2 " & Condition & " ORDER BY testresult.bmc_cnt", LbCode, HoCode, BmcSlno)
        End Function

        ''' <summary>The bill's entered test results, of every test, for a preview.</summary>
        Public Function GetSelectedResultForTempPrint(ByVal BmcSlno As String) As DataTable
            Return GetDataTable("SELECT testresult.tsc_printed, testresult.tsc_resulthide AS tsc_resulthideparam, testresult.bmc_slno, testresult.bmc_cnt, b.bm_no, testresult.pd_code," &
                " testresult.tsc_pdcodesub, testresult.pdc_testreptype, p.pg_code, s.smc_slno" & ResultTables &
                " AND testresult.bmc_slno = @p0 ORDER BY testresult.bmc_cnt, testresult.tsc_pdcodesub", BmcSlno)
        End Function
    End Class
End Namespace
