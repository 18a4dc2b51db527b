Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Script.Services
Imports System.Web.Script.Serialization
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports Cylaza
Imports System.IO
Imports System.Web.Configuration
Imports System.Xml.XPath
Imports System.Web.Security
Imports System.Web.Profile
Imports System.Globalization
Imports System.Data.Common
Imports Cylaza.Mediware

''' <summary>
''' Shows the result-entry screen for one bill's GTT procedure: it fills a patient and sample
''' header, lists stored result rows in a repeater, and lets the user add, edit, remove, save, print
''' and preview those rows. On the first request Page_Load stores the query-string keys in hidden
''' fields, fills the header through LoadPatientInfo and binds rows through LoadRepeater; menu
''' rights and lab parameters are re-applied on every request. DtData is rebuilt from the repeater's
''' hidden fields on each item command, because it is not kept between postbacks. Removed rows stay
''' in the list with a Removed flag and are only hidden, so btnTempSave can send them to
''' LabResultBLL with the kept rows. Print and preview fill a row table in Session("PrintData") and
''' hand a ResultPrintPreview.aspx address to the client PrintPreview function.
''' </summary>
Public Class LabResult_GTTResultEntry
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    Protected WithEvents hidpdcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DivPtno As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivPatientName As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivPtAge As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divvip As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divvvip As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivBillno As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivSampleNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivSample As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivBillType As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivpatType As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivBilDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivSampleTime As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivElapse As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divTime As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivDoctor As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivworkListNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivworkList As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblProcName As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnMode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidbmccnt As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents rptItems As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents txtlabtech As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidlabtechcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents chkhideresult As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents chkprovisionalresult As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents lblprovisional As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnViewpreResult As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnSave As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnPrint As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnclose As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnTempSave As Global.System.Web.UI.HtmlControls.HtmlInputSubmit
    Protected WithEvents updMessage As Global.System.Web.UI.UpdatePanel
    Protected WithEvents DischargeRequest As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Returns the request's profile cast to DefaultProfile; the cast fails if Context.Profile is
    ''' of another type.
    ''' </summary>
    Protected ReadOnly Property Profile() As DefaultProfile
        Get
            Return CType(Context.Profile, DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Returns the running application instance cast to the site's global_asax type.
    ''' </summary>
    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    ''' <summary>Done by: the lab technicians whose name holds NamePart, as [code, name] pairs.</summary>
    <WebMethod()>
    Public Shared Function GetLabTechnicians(ByVal NamePart As String) As List(Of String())
        Dim Technicians As New List(Of String())
        ' Uses the same BLL lookup as LoadRepeater, which passes an empty name and a code instead;
        ' here the code is empty and the name part filters.
        For Each Dr As DataRow In New CAS.Domain.LabResultBLL().GetLabTechnician(NamePart, "").Rows
            ' Each pair is ordered code first, then display name.
            Technicians.Add(New String() {Dr("LT_CODE").ToString(), Dr("LTC_DESC").ToString()})
        Next
        Return Technicians
    End Function

    ''' <summary>
    ''' Lives for one request only; each postback starts with an empty table, which is why the item
    ''' commands refill it from the repeater's hidden fields.
    ''' </summary>
    Dim DtData As New DataTable()
    Dim _genFun As New GenFunction
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Everything up to LoadRepeater runs only on the first request; later requests rely on the
        ' hidden fields and repeater state set here.
        If Not IsPostBack Then
            _genFun.CheckSession()

            ' PdCode is stored before LoadPatientInfo runs, because LoadPatientInfo reads
            ' hidpdcode.Value for its sample lookup.
            If IsNothing(Request("PdCode")) = False AndAlso Request("PdCode").Trim.Length > 0 Then
                hidpdcode.Value = Request("PdCode").ToString.Trim
            End If

            ' LoadPatientInfo receives bmcCnt directly, because hidbmccnt is not filled until the
            ' next block.
            If IsNothing(Request("BmcSlno")) = False And IsNothing(Request("bmcCnt")) = False Then
                LoadPatientInfo(Request("BmcSlno").ToString.Trim, Request("bmcCnt"))
            End If

            ' hidbmccnt must be set before LoadRepeater, which passes hidbmccnt.Value to the
            ' result query.
            If IsNothing(Request("bmcCnt")) = False AndAlso Request("bmcCnt").Trim.Length > 0 Then
                hidbmccnt.Value = Request("bmcCnt").ToString.Trim
            End If
            If IsNothing(Request("Ptype")) = False AndAlso Request("Ptype").Trim.Length > 0 Then
                ' VIP and VVIP patients start with results hidden; LoadRepeater can override this
                ' from the stored TSC_RESULTHIDE flag.
                If Request("Ptype") = "VIP" Or Request("Ptype") = "VVIP" Then
                    chkhideresult.Checked = True
                End If
                If Request("Ptype") = "VIP" Then
                    divvip.Style("display") = "block"
                End If
                If Request("Ptype") = "VVIP" Then
                    divvvip.Style("display") = "block"
                End If
            End If

            'Get the default lab technician
            Dim DtLabTech As DataTable = New Cylaza.Mediware.CAS.Domain.LabResultBLL().GetDefaultLabTechnician(Session("UserCode").ToString())
            ' The user's default technician is only a starting value; LoadRepeater replaces the
            ' code with the stored GTC_DONE when result rows exist.
            If Not IsNothing(DtLabTech) AndAlso DtLabTech.Rows.Count > 0 Then
                hidlabtechcode.Value = DtLabTech.Rows(0)("LT_CODE").ToString()
                txtlabtech.Value = DtLabTech.Rows(0)("LTC_DESC").ToString()
            End If
            LoadRepeater()
        End If

        ' Runs on postbacks too, so rights are re-applied each time and ViewState("Rights") is
        ' refreshed for btnPrint_ServerClick. If the call returns Nothing, none of the controls
        ' below change.
        Dim DtMenuData As DataTable = (New Cylaza.Mediware.CAS.Domain.MenuBLL).GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "LR", "S", "")
        If Not IsNothing(DtMenuData) Then
            If DtMenuData.Rows.Count > 0 Then
                ViewState("Rights") = DtMenuData
                ' Select returns the menu rows carrying this unique id; any match grants the
                ' right.
                Dim resultentry As Integer = DtMenuData.Select("[CMENU_UNIQUEID]='PROVI_RESULTMARK_INENTRY'").Count
                If resultentry > 0 Then
                    chkprovisionalresult.Style.Add("display", "inline-block")
                    lblprovisional.Style.Add("display", "inline")
                Else
                    chkprovisionalresult.Style.Add("display", "none")
                    lblprovisional.Style.Add("display", "none")
                End If

                Dim Labtech As Integer = DtMenuData.Select("[CMENU_UNIQUEID]='ALLOW_LABTECH_CHANGE'").Count
                If Labtech > 0 Then
                    txtlabtech.Disabled = False
                Else
                    txtlabtech.Disabled = True
                End If
            Else
                txtlabtech.Disabled = True
                chkprovisionalresult.Style.Add("display", "none")
                lblprovisional.Style.Add("display", "none")
            End If
        End If
        Dim LabRes As New Cylaza.Mediware.CAS.Domain.LabResultBLL
        _genFun.CheckSession()

        ' Lab settings are read per request for the session's hospital and lab codes.
        Dim LabPara As CAS.Core.LABParameterSettingDTO = LabRes.GetLabParameter(Session("HoCode"), Session("LbCode"))
        Dim WRequired As Char
        Dim SRequired As Char

        WRequired = LabPara.WorkListRequired
        ' Only "Y" shows the work-list block; any other value hides it.
        If WRequired = "Y" Then
            DivworkList.Visible = True
        Else
            DivworkList.Visible = False
        End If

        SRequired = LabPara.SCRequired
        ' Only "N" hides the sample blocks; any other value, including a blank, shows them.
        If SRequired = "N" Then
            DivSample.Visible = False
            DivElapse.Visible = False
        Else
            DivSample.Visible = True
            DivElapse.Visible = True
        End If
    End Sub

    Private Sub LoadRepeater()
        DtData.Columns.Add("Description")
        DtData.Columns.Add("BGResult")
        DtData.Columns.Add("BGUnit")
        DtData.Columns.Add("NormalValue")
        DtData.Columns.Add("UGResult")
        DtData.Columns.Add("UGUnit")
        DtData.Columns.Add("Removed")
        DtData.Columns.Add("Saved")
        DtData.Columns.Add("Gtslno")
        ' Replaces DtData with the stored rows for this bill serial, procedure code and bill
        ' count, so the bound columns are those the query returns.
        DtData = New CAS.Domain.LabResultBLL().GetGttResultEntry(Request("BmcSlno"), hidpdcode.Value, hidbmccnt.Value)
        If IsNothing(DtData) = False Then
            If DtData.Rows.Count > 0 Then
                rptItems.DataSource = DtData
                rptItems.DataBind()
                ' The print button is enabled only for users holding the hidden-result view right;
                ' with no menu rows its state is left unchanged.
                Dim Dtmenu As DataTable = (New Cylaza.Mediware.CAS.Domain.MenuBLL).GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "LR", "S", "")
                If IsNothing(Dtmenu) = False AndAlso Dtmenu.Rows.Count > 0 Then
                    Dim allowviewhidden As Integer
                    allowviewhidden = Dtmenu.Select("[CMENU_UNIQUEID]='ALLOW_TO_VIEW_HIDDEN_RESU'").Count
                    If allowviewhidden > 0 Then
                        btnPrint.Disabled = False
                    Else
                        btnPrint.Disabled = True
                    End If
                End If

                Dim DvGttResultEntry As DataView = New DataView(DtData)
                ' Takes the distinct time and done-by pairs; only the first pair is shown, so with
                ' several stored pairs the others are ignored.
                Dim DtGttTime As DataTable = DvGttResultEntry.ToTable(True, "GTT_TIME", "GTC_DONE")
                ' Overwrites the current time written by LoadPatientInfo with the stored entry
                ' time.
                divTime.InnerText = CDate(DtGttTime.Rows(0)("GTT_TIME").ToString()).ToString("HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                ' Overwrites the default technician from Page_Load. An empty GTC_DONE clears the
                ' code, so ValidatePage asks for a done-by before any save.
                hidlabtechcode.Value = DtGttTime.Rows(0)("GTC_DONE").ToString()

                If hidlabtechcode.Value <> "" Then
                    ' Looks the technician up by code (quotes doubled) with an empty name part,
                    ' only to show its description.
                    Dim DtLabTech As DataTable = New CAS.Domain.LabResultBLL().GetLabTechnician("", hidlabtechcode.Value.Replace("'", "''"))
                    If Not IsNothing(DtLabTech) AndAlso DtLabTech.Rows.Count > 0 Then
                        txtlabtech.Value = DtLabTech.Rows(0)("LTC_DESC").ToString.Trim()
                    End If
                End If

                ' The stored hide and provisional flags win over the VIP default; a DBNull flag
                ' leaves the checkbox as it already is.
                Dim DtResultProvisional As DataTable = New CAS.Domain.LabResultBLL().Getresulthideprovisional(Request("BmcSlno"), hidbmccnt.Value, hidpdcode.Value)
                If Not IsNothing(DtResultProvisional) AndAlso DtResultProvisional.Rows.Count > 0 Then
                    If Not IsDBNull(DtResultProvisional.Rows(0)("TSC_RESULTHIDE")) Then
                        ' "Y" is the same value btnTempSave writes for a checked hide box.
                        If DtResultProvisional.Rows(0)("TSC_RESULTHIDE").ToString.Equals("Y") Then
                            chkhideresult.Checked = True
                        Else
                            chkhideresult.Checked = False
                        End If
                    End If
                    If Not IsDBNull(DtResultProvisional.Rows(0)("TSC_CHECKED")) Then
                        ' "P" is the value btnTempSave writes for a checked provisional box.
                        If DtResultProvisional.Rows(0)("TSC_CHECKED").ToString.Equals("P") Then
                            chkprovisionalresult.Checked = True
                        Else
                            chkprovisionalresult.Checked = False
                        End If
                    End If
                End If
            Else
                ' The table is bound even when it has no rows, so the repeater is rebuilt on this
                ' request.
                rptItems.DataSource = DtData
                rptItems.DataBind()
            End If
        Else
            rptItems.DataSource = DtData
            rptItems.DataBind()
        End If

    End Sub

    ''' <summary>
    ''' The last control of the repeater is its footer item, and its first child holds the entry
    ''' inputs (txtdesc, txtBGResult and the rest); every command reads or writes that footer.
    ''' </summary>
    Protected Sub rptItems_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptItems.ItemCommand
        ' These columns match the hidden fields each repeater item carries, so item values can be
        ' copied into DtData by name.
        DtData.Columns.Add("Description")
        DtData.Columns.Add("BGResult")
        DtData.Columns.Add("BGUnit")
        DtData.Columns.Add("NormalValue")
        DtData.Columns.Add("UGResult")
        DtData.Columns.Add("UGUnit")
        DtData.Columns.Add("Removed")
        DtData.Columns.Add("Saved")
        DtData.Columns.Add("Gtslno")
        Select Case e.CommandName
            Case "AddRow"
                Dim ctrlheader As Control = rptItems.Controls(rptItems.Controls.Count - 1).Controls(0)
                ' The description is validated through hidtestdesc, not txtdesc; EditItem fills
                ' both. BG and UG results only need to be non-empty, since they are not trimmed.
                If CType(ctrlheader.FindControl("hidtestdesc"), HtmlInputHidden).Value.Trim = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Please enter valid description');", False)
                    CType(ctrlheader.FindControl("txtdesc"), HtmlInputText).Focus()
                    Exit Sub
                ElseIf CType(ctrlheader.FindControl("txtBGResult"), HtmlInputText).Value = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Please enter BG result');", False)
                    CType(ctrlheader.FindControl("txtBGResult"), HtmlInputText).Focus()
                    Exit Sub
                ElseIf CType(ctrlheader.FindControl("txtUGResult"), HtmlInputText).Value = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Please enter UG result');", False)
                    CType(ctrlheader.FindControl("txtUGResult"), HtmlInputText).Focus()
                    Exit Sub
                End If
                ctrlheader = Nothing
                Dim dr As DataRow
                With rptItems
                    ' Copies every item back into DtData, removed ones included, with their
                    ' Removed and Saved flags, so a rebind keeps the full list.
                    For i As Integer = 0 To (rptItems.Items.Count() - 1)
                        dr = DtData.NewRow()
                        dr("Description") = CType(.Items(i).FindControl("hiddesccode"), HtmlInputHidden).Value
                        dr("BGResult") = CType(.Items(i).FindControl("hidBgresult"), HtmlInputHidden).Value
                        dr("BGUnit") = CType(.Items(i).FindControl("hidbgunitcode"), HtmlInputHidden).Value
                        dr("NormalValue") = CType(.Items(i).FindControl("hidNormalvalue"), HtmlInputHidden).Value
                        dr("UGResult") = CType(.Items(i).FindControl("hidugresult"), HtmlInputHidden).Value
                        dr("UGUnit") = CType(.Items(i).FindControl("hidugunitcode"), HtmlInputHidden).Value
                        dr("Removed") = CType(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                        dr("Saved") = CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value
                        dr("Gtslno") = CType(.Items(i).FindControl("hidgtslno"), HtmlInputHidden).Value
                        DtData.Rows.Add(dr)
                    Next
                End With
                Dim dup As Boolean = False
                Dim ctrl As Control = rptItems.Controls(rptItems.Controls.Count - 1).Controls(0)
                ' Edit path: the description matches a row that is not removed, and EditItem set
                ' hdnMode to "E". The existing row is reused and dup stops a second copy from
                ' being added. The mode is reset so the next add is treated as new.
                If Not DtData.Select("Description='" & CType(ctrl.FindControl("txtdesc"), HtmlInputText).Value.Trim.Replace("'", "''") & "' AND Removed=0").Count = 0 And hdnMode.Value = "E" Then
                    hdnMode.Value = ""
                    dr = DtData.Select("Description='" & CType(ctrl.FindControl("txtdesc"), HtmlInputText).Value.Replace("'", "''") & "'").FirstOrDefault
                    dup = True
                ElseIf DtData.Select("Description='" & CType(ctrl.FindControl("txtdesc"), HtmlInputText).Value.Trim.Replace("'", "''") & "'").Count = 0 Or DtData.Select("Description='" & CType(ctrl.FindControl("txtdesc"), HtmlInputText).Value.Trim.Replace("'", "''") & "' AND Removed=1").Count > 0 Then
                    dr = DtData.NewRow()
                    dr("Removed") = 0
                    dr("Saved") = 0
                    dr("Gtslno") = ""
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','Result already added');", False)
                    CType(ctrl.FindControl("txtdesc"), HtmlInputText).Focus()
                    Exit Select
                End If
                ' The same assignments update the reused row on the edit path or fill the new row
                ' on the add path.
                dr("Description") = CType(ctrl.FindControl("txtdesc"), HtmlInputText).Value
                dr("BGResult") = CType(ctrl.FindControl("txtBGResult"), HtmlInputText).Value
                dr("BGUnit") = CType(ctrl.FindControl("txtBGUnit"), HtmlInputText).Value
                dr("NormalValue") = CType(ctrl.FindControl("txtNormalValue"), HtmlInputText).Value
                dr("UGResult") = CType(ctrl.FindControl("txtUGResult"), HtmlInputText).Value
                dr("UGUnit") = CType(ctrl.FindControl("txtUGUnit"), HtmlInputText).Value
                ' Repeats the new-row test before adding, because the row is not yet in DtData;
                ' the dup check keeps an edited row from being appended again.
                If DtData.Select("Description='" & CType(ctrl.FindControl("txtdesc"), HtmlInputText).Value.Trim.Replace("'", "''") & "'").Count = 0 Or DtData.Select("Description='" & CType(ctrl.FindControl("txtdesc"), HtmlInputText).Value.Trim.Replace("'", "''") & "' AND Removed=1").Count > 0 Then
                    If Not dup = True Then
                        DtData.Rows.Add(dr)
                    End If
                End If
                ctrl = Nothing
                ' After the rebind, the footer holds newly created controls, so it is fetched
                ' again before setting focus.
                DtData.AcceptChanges()
                rptItems.DataSource = DtData
                rptItems.DataBind()
                Dim ctrl1 As Control = rptItems.Controls(rptItems.Controls.Count - 1).Controls(0)
                CType(ctrl1.FindControl("txtdesc"), HtmlInputText).Focus()
                ctrl1 = Nothing
            Case "EditItem"
                ' hdnMode "E" is what lets the next AddRow update a row instead of rejecting its
                ' description as a duplicate.
                hdnMode.Value = "E"

                With rptItems
                    ' The repeater is not rebound in this branch, so its items stay as posted;
                    ' only the footer is filled.
                    DtData.Clear()
                    For i As Integer = 0 To rptItems.Items.Count() - 1
                        ' CommandArgument is matched against each item's serial; the matching
                        ' item's values go into the footer text boxes and their hidden copies.
                        If e.CommandArgument = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                            Dim ctrl As Control = rptItems.Controls(rptItems.Controls.Count - 1).Controls(0)
                            CType(ctrl.FindControl("txtdesc"), HtmlInputText).Value = CType(rptItems.Items(i).FindControl("hiddesccode"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("hidtestdesc"), HtmlInputHidden).Value = CType(rptItems.Items(i).FindControl("hiddesccode"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("txtBGResult"), HtmlInputText).Value = CType(rptItems.Items(i).FindControl("hidBgresult"), HtmlInputHidden).Value.Trim()
                            CType(ctrl.FindControl("hidBGResult"), HtmlInputHidden).Value = CType(rptItems.Items(i).FindControl("hidBgresult"), HtmlInputHidden).Value.Trim()
                            CType(ctrl.FindControl("txtBGUnit"), HtmlInputText).Value = CType(rptItems.Items(i).FindControl("hidbgunitcode"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("hidbgunit"), HtmlInputHidden).Value = CType(rptItems.Items(i).FindControl("hidbgunitcode"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("txtNormalValue"), HtmlInputText).Value = CType(rptItems.Items(i).FindControl("hidNormalvalue"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("hidnormavlue"), HtmlInputHidden).Value = CType(rptItems.Items(i).FindControl("hidNormalvalue"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("txtUGResult"), HtmlInputText).Value = CType(rptItems.Items(i).FindControl("hidugresult"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("hidUGResult"), HtmlInputHidden).Value = CType(rptItems.Items(i).FindControl("hidugresult"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("txtUGUnit"), HtmlInputText).Value = CType(rptItems.Items(i).FindControl("hidugunitcode"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("hidugunit"), HtmlInputHidden).Value = CType(rptItems.Items(i).FindControl("hidugunitcode"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("hidFootSlno"), HtmlInputHidden).Value = CType(rptItems.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            CType(ctrl.FindControl("hidSlno"), HtmlInputHidden).Value = CType(rptItems.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                            ' The description stays fixed while the other fields are edited,
                            ' because AddRow finds the row to update by this description.
                            CType(ctrl.FindControl("txtdesc"), HtmlInputText).Disabled = True
                            ctrl = Nothing
                        End If
                    Next
                End With
            Case "DeleteItem"
                With rptItems
                    DtData.Clear()
                    Dim dr As DataRow
                    For j As Integer = 0 To rptItems.Items.Count() - 1
                        ' Keeps every row except the clicked one. The clicked row is still kept if
                        ' it was saved ("1"), so it can be sent as removed; an unsaved clicked row
                        ' is dropped outright.
                        If (e.CommandArgument <> CType(.Items(j).FindControl("hidItemSlno"), HtmlInputHidden).Value Or CType(.Items(j).FindControl("hidSaved"), HtmlInputHidden).Value = 1) Then
                            dr = DtData.NewRow()
                            dr("Description") = CType(.Items(j).FindControl("hiddesccode"), HtmlInputHidden).Value
                            dr("BGResult") = CType(.Items(j).FindControl("hidBgresult"), HtmlInputHidden).Value
                            dr("BGUnit") = CType(.Items(j).FindControl("hidbgunitcode"), HtmlInputHidden).Value
                            dr("NormalValue") = CType(.Items(j).FindControl("hidNormalvalue"), HtmlInputHidden).Value
                            dr("UGResult") = CType(.Items(j).FindControl("hidugresult"), HtmlInputHidden).Value
                            dr("UGUnit") = CType(.Items(j).FindControl("hidugunitcode"), HtmlInputHidden).Value
                            ' Example: serial 1 is saved and serial 2 is not. Deleting 1 keeps
                            ' both rows, with row 1 marked Removed=1 and hidden by ItemDataBound.
                            ' Deleting 2 leaves only row 1.
                            If e.CommandArgument = CType(.Items(j).FindControl("hidItemSlno"), HtmlInputHidden).Value Then
                                dr("Removed") = 1
                            Else
                                dr("Removed") = CType(.Items(j).FindControl("hidRemoved"), HtmlInputHidden).Value
                            End If
                            dr("Saved") = CType(.Items(j).FindControl("hidSaved"), HtmlInputHidden).Value
                            dr("Gtslno") = CType(.Items(j).FindControl("hidgtslno"), HtmlInputHidden).Value
                            DtData.Rows.Add(dr)
                        End If
                    Next
                    DtData.AcceptChanges()
                    rptItems.DataSource = DtData
                    ' Rebinding triggers rptItems_ItemDataBound, which hides the rows now marked
                    ' removed.
                    rptItems.DataBind()
                End With
            Case "ClearItem"
                ' Clears only the visible footer inputs and hidFootSlno; hdnMode and the footer's
                ' hidden copies keep their values.
                Dim ctrl As Control = rptItems.Controls(rptItems.Controls.Count - 1).Controls(0)
                CType(ctrl.FindControl("txtdesc"), HtmlInputText).Value = String.Empty
                CType(ctrl.FindControl("txtBGResult"), HtmlInputText).Value = String.Empty
                CType(ctrl.FindControl("txtBGUnit"), HtmlInputText).Value = String.Empty
                CType(ctrl.FindControl("txtNormalValue"), HtmlInputText).Value = String.Empty
                CType(ctrl.FindControl("txtUGResult"), HtmlInputText).Value = String.Empty
                CType(ctrl.FindControl("txtUGUnit"), HtmlInputText).Value = String.Empty
                CType(ctrl.FindControl("hidFootSlno"), HtmlInputHidden).Value = String.Empty
                ctrl = Nothing
        End Select
    End Sub
    Private Sub LoadPatientInfo(ByVal BmcSlno As String, ByVal BmcCnt As String)
        ' The bill lookup is by serial alone, and only its first row is used for the header.
        Dim Dtbilldetails As DataTable = New Cylaza.Mediware.CAS.Domain.LabResultBLL().GetPatientDetailsforGtt(BmcSlno)
        If IsNothing(Dtbilldetails) = False AndAlso Dtbilldetails.Rows.Count > 0 Then
            If IsNothing(Dtbilldetails.Rows(0)("BMD_DATE")) = False Then
                DivBilDate.InnerText = _genFun.GetDateString(Dtbilldetails.Rows(0)("BMD_DATE"), "dd/MM/yyyy")
            End If
            ' The entry date shown is always today, not a stored date.
            DivDate.InnerText = _genFun.GetDateString(Date.Now(), "dd/MM/yyyy")
            If IsNothing(Dtbilldetails.Rows(0)("BMC_CACR")) = False Then
                Dim billtype As String = Dtbilldetails.Rows(0)("BMC_CACR").ToString.Trim
                ' Codes are case-sensitive: "C" is cash while "c" is complimentary. Any other code
                ' leaves the bill-type text unchanged.
                Select Case billtype
                    Case "C"
                        DivBillType.InnerText = "Cash"
                    Case "I"
                        DivBillType.InnerText = "Inpatient"
                    Case "O"
                        DivBillType.InnerText = "OP-Credit"
                    Case "c"
                        DivBillType.InnerText = "Complimentary"
                    Case "R"
                        DivBillType.InnerText = "Credit"
                End Select
            End If

            If IsNothing(Dtbilldetails.Rows(0)("PT_NO")) = False Then
                DivPtno.InnerText = Dtbilldetails.Rows(0)("PT_NO").ToString()
            End If

            If IsDBNull(Dtbilldetails.Rows(0)("BMC_IPOP")) = False Then
                ' BMC_IPOP is trimmed through late binding on the row value; "I" and "O" set both
                ' the text and a CSS class, and other values leave the block unchanged.
                If Dtbilldetails.Rows(0)("BMC_IPOP").Trim.Length > 0 Then
                    Dim Ipop As Object = Dtbilldetails.Rows(0)("BMC_IPOP").Trim
                    Select Case Ipop
                        Case "I"
                            DivpatType.Attributes.Add("class", "IP Legend")
                            DivpatType.InnerText = "IP"
                        Case "O"
                            DivpatType.Attributes.Add("class", "OP Legend")
                            DivpatType.InnerText = "OP"
                    End Select
                End If
            End If

            Dim PatientName As String = ""
            If IsNothing(Dtbilldetails.Rows(0)("SAC_ALIAS")) = False And IsNothing(Dtbilldetails.Rows(0)("PTC_NAME")) = False Then
                ' The ".." replace handles an alias that already ends in a period: "Mr." gives
                ' "Mr.. Name", which becomes "Mr. Name".
                PatientName = Replace(Dtbilldetails.Rows(0)("SAC_ALIAS").ToString() & ". " & Dtbilldetails.Rows(0)("PTC_NAME").ToString(), "..", ".")
            End If

            If IsNothing(Dtbilldetails.Rows(0)("BM_NO").ToString()) = False Then
                DivBillno.InnerText = Dtbilldetails.Rows(0)("BM_NO").ToString()
            End If

            DivworkListNo.InnerText = IIf(IsDBNull(Dtbilldetails.Rows(0)("TSC_WORKLISTNO")) = False, Dtbilldetails.Rows(0)("TSC_WORKLISTNO").ToString.Trim, "")

            If IsNothing(Dtbilldetails.Rows(0)("DO_CODE").ToString()) = False Then
                ' The doctor is fetched with a filter expression on DO_CODE, with single quotes
                ' doubled.
                Dim Dtdoc As DataTable = New Cylaza.Mediware.CAS.Domain.DoctorBLL().GetDatatable("A.DO_CODE='" & Dtbilldetails.Rows(0)("DO_CODE").ToString().Replace("'", "''") & "'", "", "", "")
                If IsNothing(Dtdoc) = False AndAlso Dtdoc.Rows.Count > 0 Then
                    DivDoctor.InnerText = Dtdoc.Rows(0)("DocName").ToString()
                End If
            End If

            Dim ActElapsetime As Integer = 0
            Dim Pdn_Duration As Integer = 0
            Dim PatientAge As String = ""
            Dim DtSample As DataTable
            ' The sample lookup depends on hidpdcode, which Page_Load fills before calling this
            ' method.
            DtSample = New CAS.Domain.LabResultBLL().GetSmcSlnoFromSampleCollection(BmcSlno, hidpdcode.Value, BmcCnt, Session("HoCode").ToString)
            If Not IsNothing(DtSample) AndAlso DtSample.Rows.Count > 0 Then
                DivSampleNo.InnerText = IIf(IsDBNull(DtSample.Rows(0)("SMC_SLNO")) = False, DtSample.Rows(0)("SMC_SLNO"), "")
                DivSampleTime.InnerText = IIf(IsDBNull(DtSample.Rows(0)("Elapsetime")) = False, DtSample.Rows(0)("Elapsetime"), "")
                ActElapsetime = IIf(IsDBNull(DtSample.Rows(0)("ActElapsetime")) = False, DtSample.Rows(0)("ActElapsetime"), 0)
                Pdn_Duration = IIf(IsDBNull(DtSample.Rows(0)("Pdn_Duration")) = False, DtSample.Rows(0)("Pdn_Duration"), 0)
                ' A zero or null duration means no colour. Example with duration 60: elapsed 70
                ' turns red; elapsed 30 to 60 turns yellow, since 30 × 2 = 60 is at least 60;
                ' elapsed 29 keeps the default.
                If Pdn_Duration > 0 Then
                    If Pdn_Duration < ActElapsetime Then
                        DivSampleTime.Style.Add("background-color", "red")
                    Else
                        If (ActElapsetime * 2) >= Pdn_Duration Then
                            DivSampleTime.Style.Add("background-color", "yellow")
                        End If
                    End If
                End If

            End If

            ' Only positive parts are added, each with a unit letter. Example: 2 years, 3 months
            ' and 0 days give "2Y 3M ".
            If IsDBNull(Dtbilldetails.Rows(0)("PTN_YEARAGE")) = False AndAlso Dtbilldetails.Rows(0)("PTN_YEARAGE") > 0 Then
                PatientAge = PatientAge & Dtbilldetails.Rows(0)("PTN_YEARAGE").ToString() & "Y "
            End If
            If IsDBNull(Dtbilldetails.Rows(0)("PTN_MONTHAGE")) = False AndAlso Dtbilldetails.Rows(0)("PTN_MONTHAGE") > 0 Then
                PatientAge = PatientAge & Dtbilldetails.Rows(0)("PTN_MONTHAGE").ToString() & "M "
            End If
            If IsDBNull(Dtbilldetails.Rows(0)("PTN_DAYAGE")) = False AndAlso Dtbilldetails.Rows(0)("PTN_DAYAGE") > 0 Then
                PatientAge = PatientAge & Dtbilldetails.Rows(0)("PTN_DAYAGE").ToString() & "D"
            End If

            Dim PatientSex As Object = Dtbilldetails.Rows(0)("PTC_SEX")
            Dim sex As String
            ' Codes other than M, F and T, including null, show as "Other".
            Select Case PatientSex
                Case "M"
                    sex = "Male"
                Case "F"
                    sex = "Female"
                Case "T"
                    sex = "Transgender"
                Case "O"
                    sex = "Other"
                Case Else
                    sex = "Other"
            End Select

            DivPatientName.InnerText = PatientName
            ' Shown as sex and age joined by a slash, for example "Male/2Y 3M ".
            DivPtAge.InnerText = sex & "/" & PatientAge

            ' This is a placeholder time; LoadRepeater runs afterwards in Page_Load and replaces
            ' it with the stored entry time when rows exist.
            divTime.InnerText = DateTime.Now.ToString("HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)

            ' Shows the main procedure, or a blank when it is null.
            lblProcName.InnerHtml = IIf(IsDBNull(Dtbilldetails.Rows(0)("MainProcedure")) = False, Dtbilldetails.Rows(0)("MainProcedure").ToString.Trim, "")
        End If
    End Sub

    Protected Sub rptItems_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptItems.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            ' Removed rows stay in rptItems.Items with their hidden fields but are not shown, so
            ' ItemCommand and btnTempSave still see and send them.
            If CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub

    Protected Sub btnTempSave_Click(sender As Object, e As EventArgs) Handles btnTempSave.ServerClick
        Dim Savedata As New List(Of CAS.Core.GTTResultEntryDto)
        ' Nothing is built or sent unless the list is non-empty and a done-by code is set.
        If ValidatePage() = True Then
            Try
                With rptItems
                    ' Each item becomes one DTO, hidden removed rows included, carrying its Saved
                    ' and Removed flags along with the bill, lab, user and hospital keys.
                    For i As Integer = 0 To (rptItems.Items.Count() - 1)
                        Dim GtClass As New CAS.Core.GTTResultEntryDto
                        GtClass.GTDesc = CType(.Items(i).FindControl("hiddesccode"), HtmlInputHidden).Value
                        GtClass.GTFast = CType(.Items(i).FindControl("hidBgresult"), HtmlInputHidden).Value
                        ' The item's serial is sent as the row order.
                        GtClass.GTOrder = CType(.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                        GtClass.GTPdCode = hidpdcode.Value
                        GtClass.GTUnit = CType(.Items(i).FindControl("hidbgunitcode"), HtmlInputHidden).Value
                        GtClass.GTUrine = CType(.Items(i).FindControl("hidugresult"), HtmlInputHidden).Value
                        GtClass.GTUrineunit = CType(.Items(i).FindControl("hidugunitcode"), HtmlInputHidden).Value
                        GtClass.OutletCode = Session("LbCode").ToString.Trim
                        GtClass.UserCode = Session("UserCode").ToString.Trim
                        GtClass.GTNormal = CType(.Items(i).FindControl("hidNormalvalue"), HtmlInputHidden).Value
                        GtClass.GTDone = hidlabtechcode.Value.Trim
                        ' Converts the displayed entry time with the "HH:mm" format argument into
                        ' GTTime.
                        _genFun.ConvertToTime(divTime.InnerText, GtClass.GTTime, "HH:mm")
                        GtClass.BillSlno = Request("BmcSlno").ToString.Trim
                        GtClass.BmcCnt = hidbmccnt.Value
                        GtClass.MultiHospitalCode = Session("HoCode").ToString.Trim
                        ' A hidden value of 0 maps to False and anything else to True; the Removed
                        ' flag on the next line works the same way.
                        GtClass.Saved = IIf(CType(.Items(i).FindControl("hidSaved"), HtmlInputHidden).Value = 0, False, True)
                        GtClass.Removed = IIf(CType(.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value = 0, False, True)
                        ' Only rows already saved send their stored serial; new rows send an empty
                        ' one.
                        If GtClass.Saved = True Then
                            GtClass.GTSlno = CType(.Items(i).FindControl("hidgtslno"), HtmlInputHidden).Value
                        Else
                            GtClass.GTSlno = ""
                        End If

                        ' The hide and provisional flags are page-wide, so every DTO gets the same
                        ' values.
                        If chkhideresult.Checked = True Then
                            GtClass.ResultHide = "Y"
                        Else
                            GtClass.ResultHide = "N"
                        End If

                        If chkprovisionalresult.Checked = True Then
                            GtClass.Checked = "P"
                        Else
                            GtClass.Checked = "N"
                        End If

                        Savedata.Add(GtClass)
                    Next
                End With
                Dim SaveResult As CAS.Core.LabVerificationCheckDTO = New CAS.Domain.LabResultBLL().SaveGTTResultEntry(Savedata)
                ' On "T" the rows are reloaded from the database, so newly saved rows come back
                ' with their Saved flag and serial. On "C" the remark names what is already
                ' verified.
                If SaveResult.ReturnStatus = "T" Then
                    _genFun.RunScript(Me, "ShowError('Info','Data saved successfully')", False)
                    LoadRepeater()
                ElseIf SaveResult.ReturnStatus = "C" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Cannot save the result, " & SaveResult.ReturnRemark & " is already verified ');", True)
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','There is an error')", False)
                End If

            Catch ex As Exception
                _genFun.RunScript(Me, "ShowError('Warning','There is an error')", False)
                _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            End Try
        End If
    End Sub

    Private Function ValidatePage() As Boolean
        ' The count includes hidden removed rows, so a list whose rows are all removed still
        ' passes this check.
        If rptItems.Items.Count = 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Please add an entry')", False)
            Dim ctrlheader As Control = rptItems.Controls(rptItems.Controls.Count - 1).Controls(0)
            CType(ctrlheader.FindControl("txtdesc"), HtmlInputText).Focus()
            ctrlheader = Nothing
            Return False
        ElseIf hidlabtechcode.Value.Trim.Length = 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Please select done by')", False)
            txtlabtech.Focus()
            Return False
        End If
        Return True
    End Function

    Protected Sub btnPrint_ServerClick(sender As Object, e As EventArgs) Handles btnPrint.ServerClick
        Dim GenFun As New GenFunction
        Try
            Dim Dtprint As New DataTable
            Dim LabResult As New CAS.Domain.LabResultBLL
            ' Asks for verification rows of report type 'G' for this procedure code and bill
            ' count; the bill count is read from the query string with its quotes doubled.
            Dim DtResult As DataTable = LabResult.GetResultVerification("", HttpContext.Current.Session("lbCode"), " and TESTRESULT.PDC_TESTREPTYPE in ('G') and testresult.TSC_PDCODESUB='" & hidpdcode.Value.Trim.Replace("'", "''") & "' and testresult.BMC_CNT='" & Replace(Request("bmcCnt"), "'", "''") & "' ", HttpContext.Current.Session("HoCode"), Request("BmcSlno"), "", False, False, False, "")
            If DtResult.Rows.Count > 0 Then
                Dim DRresult As DataRow
                ' Uses the rights Page_Load stored in ViewState; if none were stored, the cast
                ' yields Nothing and the catch reports the failure.
                Dim allowviewhidden As Integer = CType(ViewState("Rights"), DataTable).Select("CMENU_UNIQUEID='ALLOW_TO_VIEW_HIDDEN_RESU'").Count
                Dtprint.Columns.Add("BmcSlno")
                Dtprint.Columns.Add("BmcCnt")
                Dtprint.Columns.Add("BmNo")
                Dtprint.Columns.Add("PdCode")
                Dtprint.Columns.Add("PdSubCode")
                Dtprint.Columns.Add("REPTYPE")
                Dtprint.Columns.Add("PGCODE")
                Dtprint.Columns.Add("SMC_SLNO")
                For Each dr As DataRow In DtResult.Rows
                    ' A row is created on every pass but added only when the checks below pass;
                    ' rows not added are discarded.
                    DRresult = Dtprint.NewRow()
                    ' Blocked ("B") rows are always skipped. Hidden ("Y") rows are added only with
                    ' the view-hidden right, and all other rows are added.
                    If Not dr("tsc_printed") = "B" Then   '-----------"BLOCK"
                        If dr("tsc_resulthide") = "Y" Then 'if result is hide

                            If allowviewhidden > 0 Then
                                DRresult("BmcSlno") = dr("BMC_SLNO")
                                DRresult("BmcCnt") = dr("BMC_CNT")
                                DRresult("BmNo") = dr("bm_no")
                                DRresult("PdCode") = dr("PD_CODE")
                                DRresult("PdSubCode") = dr("TSC_PDCODESUB")
                                DRresult("REPTYPE") = dr("PDC_REPTYPE")
                                DRresult("PGCODE") = dr("pg_code")
                                DRresult("SMC_SLNO") = dr("SMC_SLNO")
                                Dtprint.Rows.Add(DRresult)
                            End If
                        Else
                            DRresult("BmcSlno") = dr("BMC_SLNO")
                            DRresult("BmcCnt") = dr("BMC_CNT")
                            DRresult("BmNo") = dr("bm_no")
                            DRresult("PdCode") = dr("PD_CODE")
                            DRresult("PdSubCode") = dr("TSC_PDCODESUB")
                            DRresult("REPTYPE") = dr("PDC_REPTYPE")
                            DRresult("PGCODE") = dr("pg_code")
                            DRresult("SMC_SLNO") = dr("SMC_SLNO")
                            Dtprint.Rows.Add(DRresult)
                        End If
                    End If
                Next
            Else
                GenFun.RunScript(Me, "ShowError('Warning','Entry completed results not found ');", True)
                Exit Sub
            End If


            Dim ScreenName As String = "ResultPrintPreview.aspx?Page=ResultPrint"
            ' The table is put in session before the count check, so an empty table also replaces
            ' any earlier print data.
            Session("PrintData") = Dtprint
            If Dtprint.Rows.Count > 0 Then
                GenFun.RunScript(Me, "PrintPreview('" + ScreenName + "');", True)
            Else
                ' An empty table here means every found row was blocked, or hidden without the
                ' right.
                GenFun.RunScript(Me, "ShowError('Warning','Sorry you have no permission to view hidden or blocked results');", True)
                Exit Sub
            End If

        Catch ex As Exception
            GenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            GenFun.RunScript(Me, "ShowError('Warning','Something wrong happens');", True)
        End Try

    End Sub

    Protected Sub btnViewpreResult_ServerClick(sender As Object, e As EventArgs) Handles btnViewpreResult.ServerClick
        Dim GenFun As New GenFunction
        Try
            Dim dt As DataTable
            Dim DtMenuData As DataTable
            Dim BMC_Slno As String = Request("BmcSlno")
            ' Rights are read fresh here rather than from ViewState, so this works even when
            ' Page_Load stored none.
            DtMenuData = New CAS.Domain.MenuBLL().GetUserMenuData(HttpContext.Current.Session("HoCode"),
                                                                                HttpContext.Current.Session("UserCode"),
                                                                                HttpContext.Current.Session("UserName"),
                                                                                "LR", "S", "")
            Dim allowviewhidden As Integer = DtMenuData.Select("CMENU_UNIQUEID='ALLOW_TO_VIEW_HIDDEN_RESU'").Count
            Dim dtprintview As New DataTable

            dtprintview.Columns.Add("BmcSlno")
            dtprintview.Columns.Add("BmcCnt")
            dtprintview.Columns.Add("BmNo")
            dtprintview.Columns.Add("PdCode")
            dtprintview.Columns.Add("PdSubCode")
            dtprintview.Columns.Add("REPTYPE")
            dtprintview.Columns.Add("PGCODE")
            dtprintview.Columns.Add("SMC_SLNO")

            Dim DRprintview As DataRow
            ' Fetches results by bill serial alone, so the preview can include other procedures of
            ' the same bill, not only this page's procedure code.
            dt = New Cylaza.Mediware.CAS.Domain.LabResultBLL().GetSelectedResultForTempPrint(BMC_Slno)

            For Each dr In dt.Rows
                DRprintview = dtprintview.NewRow()
                ' Uses the same block and hidden rules as printing, but reads the hide flag from
                ' tsc_resulthideParam and the report type from PDC_TESTREPTYPE.
                If Not dr("tsc_printed") = "B" Then   '-----------"BLOCK"
                    If dr("tsc_resulthideParam") = "Y" Then
                        If allowviewhidden > 0 Then
                            DRprintview("BmcSlno") = dr("BMC_SLNO")
                            DRprintview("BmcCnt") = dr("BMC_CNT")
                            DRprintview("BmNo") = dr("BM_NO")
                            DRprintview("PdCode") = dr("pd_code")
                            DRprintview("PdSubCode") = dr("TSC_PDCODESUB")
                            DRprintview("REPTYPE") = dr("PDC_TESTREPTYPE")
                            DRprintview("PGCODE") = dr("PG_CODE")
                            DRprintview("SMC_SLNO") = dr("SMC_SLNO")
                            dtprintview.Rows.Add(DRprintview)
                        End If
                    Else
                        DRprintview("BmcSlno") = dr("BMC_SLNO")
                        DRprintview("BmcCnt") = dr("BMC_CNT")
                        DRprintview("BmNo") = dr("BM_NO")
                        DRprintview("PdCode") = dr("pd_code")
                        DRprintview("PdSubCode") = dr("TSC_PDCODESUB")
                        DRprintview("REPTYPE") = dr("PDC_TESTREPTYPE")
                        DRprintview("PGCODE") = dr("PG_CODE")
                        DRprintview("SMC_SLNO") = dr("SMC_SLNO")
                        dtprintview.Rows.Add(DRprintview)
                    End If
                End If
            Next

            If dtprintview.Rows.Count > 0 Then
                Dim reportFormat As String = "P"
                Dim ScreenName As String = "ResultPrintPreview.aspx?Page=ResultPreview"
                ' The preview address carries PrintStat=N and Mode=P along with the ResultPreview
                ' page flag.
                ScreenName = ScreenName & "&PrintStat=N&Mode=" & reportFormat
                Session("PrintData") = dtprintview
                GenFun.RunScript(Me, "PrintPreview('" + ScreenName + "');", False)

            Else
                GenFun.RunScript(Me, "ShowError('Warning','No result found ');", False)
                Exit Sub
            End If

        Catch ex As Exception
            ' Any failure, including a missing result table, ends in this warning and a log entry.
            GenFun.RunScript(Me, "ShowError('Warning','Failed to load previous result');", False)
            GenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
