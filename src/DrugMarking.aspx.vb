Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Globalization
Imports System.Web
Imports System.Web.Services
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

''' <summary>
''' The drug-marking page for nurses. The first request loads settings, the patient banner, vitals
''' and today's doses. The Given, Reject and Omit commands change one row on screen by rebuilding
''' the whole repeater from its hidden fields. Only the Save button writes, sending every row to
''' DrugBLL.MarkDrugToPatient. Between postbacks, row state lives in those hidden fields and in the
''' session keys set by the two page methods.
''' </summary>
Public Class NS_DrugMarking
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As ScriptManager
    Protected WithEvents hdnBedCode As HtmlInputHidden
    Protected WithEvents hdnInpatNo As HtmlInputHidden
    Protected WithEvents hdnSelectedMark As HtmlInputHidden
    Protected WithEvents UpdateProgress1 As UpdateProgress
    Protected WithEvents txtReason As HtmlTextArea
    Protected WithEvents txtOmitReason As HtmlTextArea
    ''' <summary>
    ''' Cleared after a successful save.
    ''' </summary>
    Protected WithEvents hdnPageSaveState As HtmlInputHidden
    ''' <summary>
    ''' Hospital nurse hours from CheckNursesTimeToMarkDrug, kept as text for the window checks in
    ''' ItemDataBound.
    ''' </summary>
    Protected WithEvents hdnHospitalSettingTimeFrame As HtmlInputHidden
    ''' <summary>
    ''' Holds the text "True" or "False". Comparing it with True converts the text to Boolean, which
    ''' picks between the 24-hour and 12-hour display formats.
    ''' </summary>
    Protected WithEvents hdnDrugMarking24Hrs As HtmlInputHidden
    Protected WithEvents hdnDatePickerDateTimeFormat As HtmlInputHidden
    Protected WithEvents hdnShowAllPatient As HtmlInputHidden
    ''' <summary>
    ''' Set to "Y" by the Given command when a row fails a check. SaveButton_Click reads it after
    ''' its simulated commands and stops before saving.
    ''' </summary>
    Protected WithEvents hdnsavestat As HtmlInputHidden
    ''' <summary>
    ''' The Given command takes "S" here as a sign that verification was done on the client; the
    ''' field is cleared once a row passes.
    ''' </summary>
    Protected WithEvents hidVerify As HtmlInputHidden
    Protected WithEvents hidUserVerify As HtmlInputHidden
    ''' <summary>
    ''' A second "S" flag accepted by the same double-verification test.
    ''' </summary>
    Protected WithEvents hidDoubleVerify As HtmlInputHidden
    Protected WithEvents hdnUserName As HtmlInputHidden
    Protected WithEvents hdnPassword As HtmlInputHidden
    Protected WithEvents hdnRowId As HtmlInputHidden
    Protected WithEvents hdnRowIdDoubleVer As HtmlInputHidden
    Protected WithEvents hdnRowIdUsrVer As HtmlInputHidden
    Protected WithEvents hdnRowIdUserCode As HtmlInputHidden
    Protected WithEvents hdnRowIdDblVerifUsrCode As HtmlInputHidden
    Protected WithEvents hdnRowIdMarkedUser As HtmlInputHidden
    Protected WithEvents hdnAutoDrugSchedule As HtmlInputHidden
    Protected WithEvents divLbl_pId As HtmlGenericControl
    Protected WithEvents divLbl_PatientName As HtmlGenericControl
    Protected WithEvents div_Doctor As HtmlGenericControl
    Protected WithEvents divLbl_IpNo As HtmlGenericControl
    Protected WithEvents divLbl_AdmitDate As HtmlGenericControl
    Protected WithEvents divLbl_NursingStation As HtmlGenericControl
    Protected WithEvents divLbl_RoomType As HtmlGenericControl
    Protected WithEvents Div_Room As HtmlGenericControl
    Protected WithEvents divLbl_BedNo As HtmlGenericControl
    Protected WithEvents div_Height As HtmlGenericControl
    Protected WithEvents divLbl_Weight As HtmlGenericControl
    Protected WithEvents div_patInfo As HtmlGenericControl
    Protected WithEvents hdnPageState As HtmlInputHidden
    Protected WithEvents hdnDbserialNo As HtmlInputHidden
    Protected WithEvents hdnrow As HtmlInputHidden
    Protected WithEvents rdBtn_ListAll As RadioButton
    Protected WithEvents rdBtn_AllRequest As RadioButton
    Protected WithEvents rdBtn_OneTime As RadioButton
    Protected WithEvents rdBtn_SOS As RadioButton
    Protected WithEvents rdBtn_Present As RadioButton
    Protected WithEvents rdBtn_Pending As RadioButton
    Protected WithEvents rdBtn_highRisk As RadioButton
    Protected WithEvents rdBtn_Controlled As RadioButton
    Protected WithEvents FilterDiv As HtmlGenericControl
    Protected WithEvents rptr_DrugMarking As Repeater
    Protected WithEvents divDrugMarkingTable As HtmlGenericControl
    Protected WithEvents rptVitals1 As Repeater
    Protected WithEvents rptVitals2 As Repeater
    Protected WithEvents divBlock2 As HtmlGenericControl
    Protected WithEvents divMedicationCount As HtmlGenericControl
    Protected WithEvents btSave As Button
    Protected WithEvents UpdatePanelIntakeOutputEntry As UpdatePanel
    Protected WithEvents txtUserId As HtmlInputText
    Protected WithEvents txtPassword As HtmlInputPassword
    Protected WithEvents hidHasUser As HtmlInputHidden
    Protected WithEvents form1 As HtmlForm

    ''' <summary>
    ''' One helper shared by the page's methods for scripts and logging.
    ''' </summary>
    Private _genFun As New GenFunction

    ''' <summary>
    ''' Fills the patient banner when the request names an in-patient and hides the banner
    ''' otherwise. Request("IpNo") also finds form fields and cookies, but the values shown are read
    ''' from the query string alone. If no row comes back, Rows(0) throws and the Catch only logs,
    ''' so the banner stays partly filled.
    ''' </summary>
    Private Sub LoadInPatientInfo()
        Try
            Dim oInpatientBll As New InPatientBLL
            Dim oDtPatUpdt As System.Data.DataTable
            Dim strParam As String = ""
            If Not Request("IpNo") Is Nothing Then
                oDtPatUpdt = oInpatientBll.GetInPatientInfo(Request.QueryString("IpNo").ToString)
                divLbl_pId.InnerText = Request.QueryString("Pt_No").ToString
                divLbl_IpNo.InnerText = Request.QueryString("IpNo").ToString
                divLbl_AdmitDate.InnerText = _genFun.GetDateString(oDtPatUpdt.Rows(0)("AdmitDate"), "dd/MM/yyyy hh:mm:ss tt")
                ' The age text is built piece by piece and skips zero or NULL parts. For example,
                ' gender "M" with 2 years, 0 months and 5 days gives "M/ 2Y 5D".
                strParam = strParam & oDtPatUpdt.Rows(0)("Gender") + "/ "
                If Not IsDBNull(oDtPatUpdt.Rows(0)("YearAge")) AndAlso oDtPatUpdt.Rows(0)("YearAge") > 0 Then
                    If Not strParam = "" Then
                        strParam = strParam + ""
                    End If

                    strParam = strParam + oDtPatUpdt.Rows(0)("YearAge").ToString + "Y "
                End If
                If Not IsDBNull(oDtPatUpdt.Rows(0)("MonthAge")) AndAlso oDtPatUpdt.Rows(0)("MonthAge") > 0 Then
                    If Not strParam = "" Then
                        strParam = strParam + ""
                    End If

                    strParam = strParam + oDtPatUpdt.Rows(0)("MonthAge").ToString + "M "
                End If
                If Not IsDBNull(oDtPatUpdt.Rows(0)("DayAge")) AndAlso oDtPatUpdt.Rows(0)("DayAge") > 0 Then
                    If Not strParam = "" Then
                        strParam = strParam + ""
                    End If

                    strParam = strParam + oDtPatUpdt.Rows(0)("DayAge").ToString + "D"
                End If
                ' Double dots in the name become one and the name is put in proper case. The age
                ' text is then set beside it inside a span.
                divLbl_PatientName.InnerHtml = StrConv(oDtPatUpdt.Rows(0)("PatientName").ToString.Replace("..", "."), VbStrConv.ProperCase) + "&nbsp;,&nbsp;  <span>" + strParam + "</span>"
                If IsDBNull(oDtPatUpdt.Rows(0)("NursingStation")) = False Then
                    divLbl_NursingStation.InnerText = oDtPatUpdt.Rows(0)("NursingStation")
                End If
                If IsDBNull(oDtPatUpdt.Rows(0)("BedNo")) = False Then
                    divLbl_BedNo.InnerText = (oDtPatUpdt.Rows(0)("BedNo"))
                End If
                If IsDBNull(oDtPatUpdt.Rows(0)("RoomType")) = False Then
                    divLbl_RoomType.InnerText = oDtPatUpdt.Rows(0)("RoomType")
                End If
                If IsDBNull(oDtPatUpdt.Rows(0)("BedCode")) = False Then
                    hdnBedCode.Value = oDtPatUpdt.Rows(0)("BedCode")
                End If
                ' The room text is blanked when NULL so a stale value is not kept.
                If IsDBNull(oDtPatUpdt.Rows(0)("RMC_DESC")) = False Then
                    Div_Room.InnerText = oDtPatUpdt.Rows(0)("RMC_DESC")
                Else
                    Div_Room.InnerText = ""
                End If
                If IsDBNull(oDtPatUpdt.Rows(0)("DoctorName")) = False Then
                    ' When the name is NULL, the doctor line is left as rendered.
                    div_Doctor.InnerText = "Dr. " + oDtPatUpdt.Rows(0)("DoctorName")
                End If
            Else
                ' Hidden through CSS, so the panel is still rendered.
                div_patInfo.Style.Add("Display", "none")
            End If
        Catch ex As Exception
            ' Logged with the method name and the raw URL, and the page carries on.
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Shows a message in divMessage through client script, or clears and hides it when the message
    ''' is empty. With bAutoHide the message fades out after 4000 ms.
    ''' </summary>
    Private Sub ShowMessage(sMessage As String, Optional bAutoHide As Boolean = True)
        Dim sScript As String = ""
        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" + sMessage + "');$('#divMessage').show();"
            If bAutoHide Then
                sScript = sScript + "$('#divMessage').delay(4000).fadeOut('slow');"
            End If
        End If
        ' The key combines the current second with Rnd, so two calls in one request register two
        ' scripts rather than the second being dropped as a duplicate key.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") + CStr(Rnd(500)), sScript, True)

    End Sub

    ''' <summary>
    ''' Loads the doses for the chosen filter into a table with the page's own column names
    ''' (strength becomes MedStrength, frequency becomes MedFreq, and so on) and binds the repeater.
    ''' rptr_DrugMarking_ItemCommand builds the same column set from the posted hidden fields, so
    ''' both binds offer the same names. Whatever the outcome, the Finally sets the save button for
    ''' the view.
    ''' </summary>
    Private Sub InitializeDrugList(Optional _filter As String = "")
        Dim dtMedicines As DataTable = New DataTable
        dtMedicines.Columns.Add("RowSlno")
        dtMedicines.Columns.Add("PDC_SLNO")
        dtMedicines.Columns.Add("PTD_DATE")
        dtMedicines.Columns.Add("PTD_DATE24HRS")
        dtMedicines.Columns.Add("IP_NO")
        dtMedicines.Columns.Add("IT_CODE")
        dtMedicines.Columns.Add("PTD_DATETIME")
        dtMedicines.Columns.Add("PtNo")
        dtMedicines.Columns.Add("PTC_PTNAME")
        dtMedicines.Columns.Add("BDC_NO")
        dtMedicines.Columns.Add("ITC_DESC")
        dtMedicines.Columns.Add("MedStrength")
        dtMedicines.Columns.Add("MedDoasage")
        dtMedicines.Columns.Add("MedUom")
        dtMedicines.Columns.Add("MedFreq")
        dtMedicines.Columns.Add("MedRoute")
        dtMedicines.Columns.Add("MedRemarks")
        dtMedicines.Columns.Add("MedPeriod")
        dtMedicines.Columns.Add("MedPeriodType")
        dtMedicines.Columns.Add("PTC_GIVEN")
        dtMedicines.Columns.Add("GivenTime")
        dtMedicines.Columns.Add("GivenTime24")
        dtMedicines.Columns.Add("DblVerifReq")
        dtMedicines.Columns.Add("DblVerifChk")
        dtMedicines.Columns.Add("DblVerifUserCode")
        dtMedicines.Columns.Add("PtcGivenRemarks")
        dtMedicines.Columns.Add("chkRemarkChange")
        dtMedicines.Columns.Add("category")
        dtMedicines.Columns.Add("MarkedUser")
        dtMedicines.Columns.Add("MarkedUserCode")
        dtMedicines.Columns.Add("PTD_REJECTEDTIME")
        dtMedicines.Columns.Add("PTC_REJECTEDUSCODE")
        dtMedicines.Columns.Add("PTC_OMIT")
        dtMedicines.Columns.Add("PTC_OMITOLD")
        dtMedicines.Columns.Add("PTD_OMITTIME")
        dtMedicines.Columns.Add("PTC_OMITUSCODE")
        dtMedicines.Columns.Add("ControlledDrug")
        dtMedicines.Columns.Add("PDC_SOS")
        dtMedicines.Columns.Add("EMN_CODE")
        Try


            Dim objDrugBLL As New DrugBLL
            Dim dtDrugPatientList As DataTable = New DataTable
            ' Only a request with IpNo and without AllPatient narrows the list to that in-patient;
            ' otherwise the empty in-patient number lists the whole outlet. Session("OutletCode")
            ' has to be set, because ToString on a missing value throws and lands in the Catch.
            If Request("AllPatient") Is Nothing AndAlso Not Request("IpNo") Is Nothing Then
                dtDrugPatientList = objDrugBLL.GetDrugForPatietTodayList(Session("OutletCode").ToString.Trim(), Request("IpNo"), _filter)
            Else

                dtDrugPatientList = objDrugBLL.GetDrugForPatietTodayList(Session("OutletCode").ToString.Trim(), "", _filter)
            End If

            If dtDrugPatientList.Rows.Count > 0 Then

                For Each row As DataRow In dtDrugPatientList.Rows
                    Dim rowDrug As DataRow = dtMedicines.NewRow()
                    rowDrug("RowSlno") = row("RowSlno")
                    rowDrug("PDC_SLNO") = row("PDC_SLNO")
                    rowDrug("PTD_DATE") = row("PTD_DATE")
                    rowDrug("PTD_DATE24HRS") = row("PTD_DATE24HRS")
                    rowDrug("PtNo") = row("PtNo")
                    rowDrug("IP_NO") = row("IP_NO")
                    rowDrug("IT_CODE") = row("IT_CODE")
                    rowDrug("PTD_DATETIME") = row("PTD_DATETIME")
                    rowDrug("PTC_PTNAME") = row("PTC_PTNAME")
                    rowDrug("BDC_NO") = row("BDC_NO")
                    rowDrug("ITC_DESC") = row("ITC_DESC")
                    rowDrug("MedStrength") = row("strength")
                    rowDrug("MedDoasage") = row("PDN_DOSAGE")
                    rowDrug("MedUom") = row("UomDesc")
                    rowDrug("MedFreq") = row("frequency")
                    rowDrug("MedRoute") = row("MrRouteDesc")
                    rowDrug("MedRemarks") = row("RemarkDesc")
                    rowDrug("MedPeriod") = row("PeriodOfDays")
                    ' After a fresh load no remark counts as changed.
                    rowDrug("chkRemarkChange") = "N"
                    If Not (IsDBNull(row("PeriodType")) = True) Then

                        ' The period letter becomes a word: "D" is Days, "W" Weeks, "H" Hours, "M"
                        ' Months and "Y" Years. Any other letter, or NULL, shows nothing.
                        If row("PeriodType") = "D" Then
                            rowDrug("MedPeriodType") = "Days"
                        ElseIf row("PeriodType") = "W" Then
                            rowDrug("MedPeriodType") = "Weeks"
                        ElseIf row("PeriodType") = "H" Then
                            rowDrug("MedPeriodType") = "Hours"
                        ElseIf row("PeriodType") = "M" Then
                            rowDrug("MedPeriodType") = "Months"
                        ElseIf row("PeriodType") = "Y" Then
                            rowDrug("MedPeriodType") = "Years"
                        Else
                            rowDrug("MedPeriodType") = ""
                        End If
                    Else
                        rowDrug("MedPeriodType") = ""
                    End If

                    rowDrug("PTC_GIVEN") = row("PTC_GIVEN")
                    rowDrug("GivenTime") = row("GivenTime")
                    rowDrug("GivenTime24") = row("GivenTime24")
                    rowDrug("DblVerifReq") = row("DblVerifReqed")
                    rowDrug("ControlledDrug") = row("ControlledDrug")
                    rowDrug("DblVerifChk") = row("DblVerifChk")
                    rowDrug("PtcGivenRemarks") = row("PtcGivenRemarks")
                    If Not IsDBNull(row("PtcGivenRemarks")) Then
                        rowDrug("PtcGivenRemarks") = row("PtcGivenRemarks")
                    Else
                        rowDrug("PtcGivenRemarks") = System.DBNull.Value
                    End If

                    ' NULL becomes "" so the hidden field compares cleanly with the verifier code
                    ' held in the session during the Given command.
                    If Not IsDBNull(row("DblVerifUserCode")) Then
                        rowDrug("DblVerifUserCode") = row("DblVerifUserCode")
                    Else
                        rowDrug("DblVerifUserCode") = ""
                    End If
                    rowDrug("category") = row("MCC_ALIAS")
                    ' The marking user starts blank on each load; MarkToParentSave fills it from
                    ' the session.
                    rowDrug("MarkedUser") = ""
                    rowDrug("MarkedUserCode") = ""
                    rowDrug("PTD_REJECTEDTIME") = row("PTD_REJECTEDTIME")
                    rowDrug("PTC_REJECTEDUSCODE") = row("PTC_REJECTEDUSCODE")
                    rowDrug("PTC_OMIT") = row("PTC_OMIT")
                    ' Both omission columns start from the stored flag. PTC_OMITOLD stays at this
                    ' value through Omit commands and reaches the save as OmitOld, so omission
                    ' time and user are stamped only when the flag changes.
                    rowDrug("PTC_OMITOLD") = row("PTC_OMIT")
                    rowDrug("PTD_OMITTIME") = row("PTD_OMITTIME")
                    rowDrug("PTC_OMITUSCODE") = row("PTC_OMITUSCODE")
                    rowDrug("PDC_SOS") = row("PDC_SOS")
                    rowDrug("EMN_CODE") = row("EMN_CODE")
                    dtMedicines.Rows.Add(rowDrug)

                Next

                rptr_DrugMarking.DataSource = dtMedicines
                rptr_DrugMarking.DataBind()
                Dim mydateFormat As String = ""
                Dim lastDate As DateTime
                ' The query orders by scheduled time, so the last row holds the latest dose.
                ' PTD_DATE always comes in the 12-hour form of DrugBLL's DateFormat, which is why
                ' this pattern is used even in 24-hour mode. A failed parse leaves lastDate at
                ' DateTime.MinValue.
                _genFun.ConvertToDate(dtMedicines.Rows(dtMedicines.Rows.Count - 1)("PTD_DATE"), lastDate, "dd/MM/yyyy hh:mm:ss tt")
                ' The hidden field's text "True" or "False" is converted to Boolean for this test.
                If hdnDrugMarking24Hrs.Value = True Then
                    mydateFormat = "dd/MM/yyyy HH:mm:ss"
                Else
                    mydateFormat = "dd/MM/yyyy hh:mm:ss tt"
                End If
                divMedicationCount.InnerText = "Medications Listed Upto " & lastDate.ToString(mydateFormat, CultureInfo.InvariantCulture)
                ' The ALLREQUEST view is read-only: the double-verification box is hidden and the
                ' reject, given and omit cells ignore clicks. The Finally also hides the save
                ' button for this view.
                If _filter = "ALLREQUEST" Then
                    For z As Integer = 0 To rptr_DrugMarking.Items.Count - 1 Step 1
                        DirectCast(rptr_DrugMarking.Items(z).FindControl("chkDblVerif"), HtmlInputCheckBox).Visible = False
                        Dim trRejectRowId As HtmlTableCell = DirectCast(rptr_DrugMarking.Items(z).FindControl("trRejectRowId"), HtmlTableCell)
                        trRejectRowId.Style.Add("pointer-events", " none")
                        trRejectRowId.Style.Add("cursor", " default")
                        Dim trGivenRowId As HtmlTableCell = DirectCast(rptr_DrugMarking.Items(z).FindControl("trGivenRowId"), HtmlTableCell)
                        trGivenRowId.Style.Add("pointer-events", " none")
                        trGivenRowId.Style.Add("cursor", " default")
                        Dim trOmitRowId As HtmlTableCell = DirectCast(rptr_DrugMarking.Items(z).FindControl("trOmitRowId"), HtmlTableCell)
                        trOmitRowId.Style.Add("pointer-events", " none")
                        trOmitRowId.Style.Add("cursor", " default")

                    Next
                Else
                    ' Other views enable the box and the edit button through Disabled and Enabled.
                    ' Controls that ItemDataBound made invisible during DataBind stay invisible.
                    For z As Integer = 0 To rptr_DrugMarking.Items.Count - 1 Step 1
                        DirectCast(rptr_DrugMarking.Items(z).FindControl("chkDblVerif"), HtmlInputCheckBox).Disabled = False
                        DirectCast(rptr_DrugMarking.Items(z).FindControl("ListingEdit"), ImageButton).Enabled = True
                    Next

                End If

            Else

                ' An empty result still binds the empty table, so rows from the previous view
                ' disappear.
                rptr_DrugMarking.DataSource = dtMedicines
                rptr_DrugMarking.DataBind()
                divMedicationCount.InnerText = "There are no Medications for the Request"
            End If
        Catch ex As Exception

            ' Binds whatever rows were copied before the error, which may be none.
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            rptr_DrugMarking.DataSource = dtMedicines
            rptr_DrugMarking.DataBind()
        Finally
            ' Placed in the Finally so the button matches the view even after an error.
            If _filter = "ALLREQUEST" Then
                btSave.Visible = False
            Else
                btSave.Visible = True
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds one DrugMarkingDto per repeater row from its hidden fields and text boxes, checks
    ''' each one, then saves them all in one call. The first row that fails a check shows an error
    ''' and returns False, and nothing is saved. The method returns True only when
    ''' DrugBLL.MarkDrugToPatient succeeds. An empty repeater shows a warning and ends with the
    ''' default False.
    ''' </summary>
    Private Function MarkToParentSave() As Boolean
        Dim objDrugBLL As New DrugBLL
        Dim objDrugMarking As New DrugMarkingDto
        Dim objMedList As New List(Of DrugMarkingDto)
        Dim genFunc As GenFunction = New GenFunction()
        Try
            For index As Integer = 0 To rptr_DrugMarking.Items.Count - 1 Step 1
                objDrugMarking = New DrugMarkingDto
                ' Rejections are always credited to the signed-in user. Other rows may be credited
                ' to a user verified on the client.
                If Not DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value = "R" Then
                    ' a marking user counts only when GetDVUserAuthDirect accepted that user in this session
                    Dim sMarkedUserCode As String = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMarkedUserCode"), HtmlInputHidden).Value
                    ' Both conditions are needed: the request must carry UserVer=Y, and the
                    ' session must hold a name under "UserVer" plus that code, which only
                    ' GetDVUserAuthDirect writes. Otherwise the signed-in user is used, so a code
                    ' in hdnMarkedUserCode without that session entry changes nothing.
                    If Request("UserVer") = "Y" AndAlso Not IsNothing(Session("UserVer" & sMarkedUserCode)) Then
                        objDrugMarking.MarkedUser = Session("UserVer" & sMarkedUserCode)
                        objDrugMarking.UserCode = sMarkedUserCode
                    Else
                        objDrugMarking.MarkedUser = Session("UserName")
                        objDrugMarking.UserCode = Session("UserCode")
                    End If


                Else
                    objDrugMarking.MarkedUser = Session("UserName")
                    objDrugMarking.UserCode = Session("UserCode")
                End If
                ' The posted text is converted to Integer implicitly. A non-numeric value throws,
                ' and the Catch shows the generic save error.
                objDrugMarking.DrgMrkSlno = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnPdcSlno"), HtmlInputHidden).Value
                objDrugMarking.ipNo = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnIpNo"), HtmlInputHidden).Value
                ' The scheduled time is parsed in the 12-hour form. If the parse fails, dateTime
                ' stays at DateTime.MinValue and the save matches no row for this dose.
                genFunc.ConvertToDate(DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugdate"), HtmlInputHidden).Value, objDrugMarking.dateTime, "dd/MM/yyyy hh:mm:ss tt")
                objDrugMarking.itemCode = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnItemCode"), HtmlInputHidden).Value
                objDrugMarking.Marked = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value
                objDrugMarking.Omit = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitted"), HtmlInputHidden).Value
                objDrugMarking.OmitOld = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitOld"), HtmlInputHidden).Value
                objDrugMarking.DblVerifReq = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                objDrugMarking.ControlledDrug = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value
                objDrugMarking.DblVerifChked = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifChk"), HtmlInputHidden).Value
                objDrugMarking.DblVerifUserCode = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifUserCode"), HtmlInputHidden).Value
                ' Val reads the leading number and gives 0 for a blank field.
                objDrugMarking.ExternalMedicineCode = Val(DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value)

                ' RemarkChanged stays False unless the flag is exactly "Y".
                If DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnChkChangeRemark"), HtmlInputHidden).Value = "Y" Then
                    objDrugMarking.RemarkChanged = True
                End If
                objDrugMarking.PtcGivenRemarks = DirectCast(rptr_DrugMarking.Items(index).FindControl("txtAreaRemarks"), HtmlTextArea).Value
                ' And and Or here do not short-circuit, so every part is evaluated. A remark needs
                ' a given time unless the dose is omitted or rejected. For example, the remark
                ' "late" on a row marked "N" and not omitted stops the whole save with "Enter
                ' Given Time".
                If objDrugMarking.PtcGivenRemarks.Trim <> "" And (DirectCast(rptr_DrugMarking.Items(index).FindControl("txtGivenTime"), HtmlInputText).Value.Trim = "" Or objDrugMarking.Marked = "N") And objDrugMarking.Omit <> "Y" And objDrugMarking.Marked <> "R" Then
                    genFunc.RunScript(Me, "ShowError('Error','Enter Given Time');", False)
                    DirectCast(rptr_DrugMarking.Items(index).FindControl("txtGivenTime"), HtmlInputText).Focus()
                    Return False
                End If
                ' An empty hdnAltTime leaves GivenTime at its default, so the scheduled time is
                ' stored. A filled value must parse in the 12-hour pattern in either display mode;
                ' the mode only changes which format the error text names.
                If Not String.IsNullOrEmpty(DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnAltTime"), HtmlInputHidden).Value) Then
                    If Not genFunc.ConvertToDate(DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnAltTime"), HtmlInputHidden).Value, objDrugMarking.GivenTime, "dd/MM/yyyy hh:mm:ss tt") Then

                        If hdnDrugMarking24Hrs.Value = True Then
                            genFunc.RunScript(Me, "ShowError('Error','Invalid Date Time Format, Required format: dd/MM/yyyy hh24:mi:ss')", False)
                        Else
                            genFunc.RunScript(Me, "ShowError('Error','Invalid Date Time Format, Required format: dd/MM/yyyy HH12:mi:ss am/pm')", False)
                        End If


                        Return False
                    End If
                End If
                objMedList.Add(objDrugMarking)
            Next
            ' The list is empty only when the repeater has no rows, because every row is either
            ' added or the method has already returned.
            If objMedList.Count > 0 Then
                If objDrugBLL.MarkDrugToPatient(objMedList) = True Then
                    ' The three scripts run in the order they are registered: disable the button,
                    ' show the message, then enable the button again.
                    genFunc.RunScript(Me, "$('#btSave').attr('disabled','disabled');", False)
                    genFunc.RunScript(Me, "ShowError('Info','Data Saved')", False)
                    genFunc.RunScript(Me, "$('#btSave').removeAttr('disabled','disabled');", False)
                    Return True
                Else
                    genFunc.RunScript(Me, "ShowError('Error','Error While Saved')", False)
                    genFunc.RunScript(Me, "$('#btSave').removeAttr('disabled','disabled');", False)
                    Return False
                End If
            Else
                genFunc.RunScript(Me, "$('#btSave').removeAttr('disabled','disabled');", False)
                genFunc.RunScript(Me, "ShowError('Warning','No data to save')", False)
            End If
        Catch ex As Exception
            ' Conversion errors from the hidden fields end here. Nothing is logged and the rows
            ' stay as posted.
            genFunc.RunScript(Me, "ShowError('Error','Error While Save')", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows the newest positive weight and the newest positive height, each chosen on its own from
    ''' rows that arrive newest first. For example, a newest entry with weight 0 and height 170 and
    ''' an older entry with weight 62 shows 170 and 62. NULL, zero and non-numeric readings are
    ''' skipped, and a field stays empty when no row qualifies.
    ''' </summary>
    Private Sub GetPatientWeightAndHeight()
        Dim objVitalsBLL As New IPVitalSignsBLL
        Dim dtVitals As New DataTable
        Dim Weight As String = ""
        Dim Height As String = ""
        dtVitals = objVitalsBLL.GetLastHeightAndWeightOfPatientFromVitals(Request("IpNo"))
        For Each row As DataRow In dtVitals.Rows
            If String.IsNullOrEmpty(Weight.Trim) AndAlso Not IsDBNull(row("PtWeight")) = True AndAlso Val(row("PtWeight")) > 0 Then
                Weight = row("PtWeight").ToString.Trim()
            End If

            If String.IsNullOrEmpty(Height.Trim) AndAlso Not IsDBNull(row("PtHeight")) = True AndAlso Val(row("PtHeight")) > 0 Then
                Height = row("PtHeight")
            End If
        Next

        div_Height.InnerText = Height
        divLbl_Weight.InnerText = Weight
    End Sub

    ''' <summary>
    ''' Takes the newest 10 vitals entries and splits them between two repeaters. rptVitals1 gets
    ''' entries with any basic reading other than 0, and rptVitals2 gets entries with any of the
    ''' other readings. An entry can appear in both lists or in neither. Returns False after logging
    ''' when the query or the filter fails.
    ''' </summary>
    Private Function FillVitals() As Boolean
        Dim dtVitals As DataTable = New DataTable
        Try
            Dim vitalsBll As New IPVitalSignsBLL
            Dim selectedRows As DataRow()
            Dim strSelect As String = ""

            dtVitals = vitalsBll.GetDataForNursingStationVitals(Request("IpNo"), 10, "N")
            strSelect = "Temperature<>0 or Pulse<>0 or Respiration<>0 or SBP<>0 or DBP<>0 or SPO2<>0 or WEIGHT<>0 OR HEIGHT<>0"

            ' DataTable.Select applies the filter and sorts newest first on VTD_DATE.
            selectedRows = dtVitals.Select(strSelect, "VTD_DATE desc")
            rptVitals1.DataSource = selectedRows
            rptVitals1.DataBind()

            strSelect = "ETCO2<>0 or PCO2<>0 or HCO3<>0 or CVP<>0 or PH<>0 or FHS<>0 or RBS<>0 or HC<>0 or APGAR_SCORE<>0 or ABDOMGIRTH <>0"
            selectedRows = dtVitals.Select(strSelect, "VTD_DATE desc")
            rptVitals2.DataSource = selectedRows
            rptVitals2.DataBind()
            Return True
        Catch ex As Exception

            Dim genFun As New GenFunction
            genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only a DrugMarking24hrs app setting equal to "TRUE", ignoring case, turns on 24-hour mode
    ''' and the picker pattern "d/m/Y H:i:s". A missing or different value gives 12-hour mode with
    ''' "d/m/Y h:i:s a". Assigning a Boolean to Value stores the text "True" or "False".
    ''' </summary>
    Private Sub SetPageSettingFromParameter()
        'DrugMarking24hrs
        If Not IsNothing(System.Configuration.ConfigurationManager.AppSettings("DrugMarking24hrs")) Then
            If System.Configuration.ConfigurationManager.AppSettings("DrugMarking24hrs").ToString.ToUpper = "TRUE" Then
                hdnDrugMarking24Hrs.Value = True
                hdnDatePickerDateTimeFormat.Value = "d/m/Y H:i:s"
            Else
                hdnDrugMarking24Hrs.Value = False
                hdnDatePickerDateTimeFormat.Value = "d/m/Y h:i:s a"
            End If
        Else
            hdnDrugMarking24Hrs.Value = False
            hdnDatePickerDateTimeFormat.Value = "d/m/Y h:i:s a"
        End If
    End Sub
    ''' <summary>
    ''' CheckSession runs before anything reads the session, since a request without a signed-in
    ''' user is redirected and ended there. Settings, the banner, vitals and the first list are
    ''' loaded only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim genFunc As New GenFunction
        genFunc.CheckSession()
        If Not IsPostBack Then
            SetPageSettingFromParameter()

            Dim objHospitalSettings As HospitalSettingsDto
            Dim objSettingBll As New SettingsBLL()
            objHospitalSettings = objSettingBll.GetHospitalSettings()
            hdnAutoDrugSchedule.Value = objHospitalSettings.AutoDrugSChedule

            Dim objDrugBLL As New DrugBLL
            ' The hours are stored as text; Convert.ToInt16 accepts values from -32768 to 32767.
            hdnHospitalSettingTimeFrame.Value = Convert.ToInt16(objDrugBLL.CheckNursesTimeToMarkDrug(Session("HoCode")))
            ' Without AllPatient the page shows one in-patient with banner and vitals. With it,
            ' the patient panels and the ListAll and AllRequest filters are hidden and the table
            ' gets a fixed height.
            If (Request("AllPatient")) Is Nothing Then
                LoadInPatientInfo()
                GetPatientWeightAndHeight()
                FillVitals()
            Else
                div_patInfo.Visible = False
                divBlock2.Visible = False
                rdBtn_ListAll.Visible = False
                rdBtn_AllRequest.Visible = False
                divDrugMarkingTable.Style.Add("height", "350px")
                FilterDiv.Style.Add("margin-top", "-5px")
            End If

            ' PRESENT is the default view. Its radio button is checked so that a later save
            ' reloads the same filter.
            rdBtn_Present.Checked = True
            InitializeDrugList("PRESENT")
        End If
        ' Registered on every request, including partial postbacks, so the time pickers are set up
        ' again after each refresh.
        genFunc.RunScript(Me, "SetTimePicker()", False)
    End Sub

    ''' <summary>
    ''' Before saving, every row that has a given time typed in but is still marked "N" goes through
    ''' the Given command as if its button had been clicked. The same window and double-verification
    ''' checks therefore apply, and if any of them sets hdnsavestat to "Y", nothing is saved.
    ''' </summary>
    Protected Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        If rptr_DrugMarking.Items.Count = 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Cannot save request. There are no item to mark')", False)
        Else

            ' Cleared first so that only failures from this click stop the save.
            hdnsavestat.Value = ""
            ' if so loop by itemcommand logic for all items
            '' pure code so that one button will also work for save 
            Dim localEventArgs As RepeaterCommandEventArgs
            Dim myWebControl As ImageButton
            Dim commandArgs As CommandEventArgs
            For index As Integer = 0 To rptr_DrugMarking.Items.Count - 1 Step 1
                ' And does not short-circuit here, so both controls are read for every row. Each
                ' simulated command rebinds the repeater, and the loop keeps reading the rebuilt
                ' items, whose count does not change.
                If DirectCast(rptr_DrugMarking.Items(index).FindControl("txtGivenTime"), HtmlInputText).Value.Trim <> "" And DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value = "N" Then
                    myWebControl = DirectCast(rptr_DrugMarking.Items(index).FindControl("ListingEdit"), ImageButton)
                    ' Built from ListingEdit's own CommandName and CommandArgument. Only "Given",
                    ' "Reject" and "Omit" cause any work in the handler, and the argument picks
                    ' the row by its hdnSlno.
                    commandArgs = New CommandEventArgs(myWebControl.CommandName, myWebControl.CommandArgument)
                    ' The item passed is the repeater's last control, not this row. The handler
                    ' finds its row through CommandArgument and never reads e.Item.
                    localEventArgs = New RepeaterCommandEventArgs(rptr_DrugMarking.Controls(rptr_DrugMarking.Controls.Count - 1), myWebControl, commandArgs)
                    rptr_DrugMarking_ItemCommand(myWebControl, localEventArgs)
                End If
            Next

            If hdnsavestat.Value = "Y" Then
                Exit Sub
            End If

            ' After a successful save the list is reloaded from the database with the filter of
            ' the checked radio button. High-risk, controlled and all-request have no branch here,
            ' so with one of them checked the rows stay as posted.
            If (MarkToParentSave()) Then
                hdnPageSaveState.Value = ""
                If rdBtn_ListAll.Checked = True Then
                    InitializeDrugList("ALL")
                ElseIf rdBtn_OneTime.Checked = True Then
                    InitializeDrugList("ONETIME")
                ElseIf rdBtn_Pending.Checked = True Then
                    InitializeDrugList("PENDING")
                ElseIf rdBtn_Present.Checked = True Then
                    InitializeDrugList("PRESENT")
                ElseIf rdBtn_SOS.Checked = True Then
                    InitializeDrugList("SOS")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles the row buttons. For "Given", "Reject" and "Omit" it copies every row's posted
    ''' hidden fields into a new table. It then changes only the row whose hdnSlno equals the
    ''' command argument and rebinds, so ItemDataBound restyles all rows. Nothing is written to the
    ''' database here; the changes wait in the hidden fields until the Save button is used.
    ''' </summary>
    Protected Sub rptr_DrugMarking_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptr_DrugMarking.ItemCommand
        Dim onscreenToFocus As String = ""
        Try
            Dim dtMedicines As DataTable = New DataTable
            Dim genFun = New GenFunction
            Dim rowDrug As DataRow
            Dim objDrugBll = New DrugBLL
            Dim isValidated As Boolean
            ' The same columns InitializeDrugList builds, so the rebind supplies every name the
            ' first bind did.
            dtMedicines.Columns.Add("RowSlno")
            dtMedicines.Columns.Add("PDC_SLNO")
            dtMedicines.Columns.Add("PTD_DATE")
            dtMedicines.Columns.Add("IP_NO")
            dtMedicines.Columns.Add("PtNo")
            dtMedicines.Columns.Add("IT_CODE")
            dtMedicines.Columns.Add("PTD_DATETIME")
            dtMedicines.Columns.Add("PTD_DATE24HRS")
            dtMedicines.Columns.Add("PTC_PTNAME")
            dtMedicines.Columns.Add("BDC_NO")
            dtMedicines.Columns.Add("ITC_DESC")
            dtMedicines.Columns.Add("MedStrength")
            dtMedicines.Columns.Add("MedDoasage")
            dtMedicines.Columns.Add("MedUom")
            dtMedicines.Columns.Add("MedFreq")
            dtMedicines.Columns.Add("MedRoute")
            dtMedicines.Columns.Add("MedRemarks")
            dtMedicines.Columns.Add("MedPeriod")
            dtMedicines.Columns.Add("MedPeriodType")
            dtMedicines.Columns.Add("PTC_GIVEN")
            dtMedicines.Columns.Add("GivenTime")
            dtMedicines.Columns.Add("GivenTime24")
            dtMedicines.Columns.Add("DblVerifReq")
            dtMedicines.Columns.Add("DblVerifChk")
            dtMedicines.Columns.Add("DblVerifUserCode")
            dtMedicines.Columns.Add("PtcGivenRemarks")
            dtMedicines.Columns.Add("chkRemarkChange")
            dtMedicines.Columns.Add("category")
            dtMedicines.Columns.Add("MarkedUser")
            dtMedicines.Columns.Add("MarkedUserCode")
            dtMedicines.Columns.Add("PTD_REJECTEDTIME")
            dtMedicines.Columns.Add("PTC_REJECTEDUSCODE")
            dtMedicines.Columns.Add("PTC_OMIT")
            dtMedicines.Columns.Add("PTC_OMITOLD")
            dtMedicines.Columns.Add("PTD_OMITTIME")
            dtMedicines.Columns.Add("PTC_OMITUSCODE")
            dtMedicines.Columns.Add("PDC_SOS")
            dtMedicines.Columns.Add("ControlledDrug")
            dtMedicines.Columns.Add("EMN_CODE")
            Select Case e.CommandName
                Case "Given"
                    ' The clicked button's ClientID is kept so the Finally can focus it again.
                    ' Rebinding the same number of rows recreates the same ID.
                    onscreenToFocus = DirectCast(e.CommandSource, ImageButton).ClientID
                    For index As Integer = 0 To rptr_DrugMarking.Items.Count - 1 Step 1
                        rowDrug = dtMedicines.NewRow()

                        rowDrug("PTC_GIVEN") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value
                        rowDrug("GivenTime") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime"), HtmlInputHidden).Value
                        rowDrug("GivenTime24") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime24"), HtmlInputHidden).Value
                        rowDrug("DblVerifReq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                        rowDrug("ControlledDrug") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value
                        rowDrug("DblVerifChk") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifChk"), HtmlInputHidden).Value
                        rowDrug("DblVerifUserCode") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifUserCode"), HtmlInputHidden).Value
                        rowDrug("PTD_REJECTEDTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedTime"), HtmlInputHidden).Value
                        rowDrug("PTC_REJECTEDUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedUser"), HtmlInputHidden).Value
                        rowDrug("PTC_OMITOLD") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitOld"), HtmlInputHidden).Value
                        rowDrug("PTC_OMIT") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitted"), HtmlInputHidden).Value
                        rowDrug("PTD_OMITTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitTime"), HtmlInputHidden).Value
                        rowDrug("PTC_OMITUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmiUsCode"), HtmlInputHidden).Value
                        rowDrug("PDC_SOS") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSOS"), HtmlInputHidden).Value
                        rowDrug("EMN_CODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value

                        rowDrug("RowSlno") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSlno"), HtmlInputHidden).Value
                        rowDrug("PDC_SLNO") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnPdcSlno"), HtmlInputHidden).Value
                        rowDrug("PTD_DATE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugdate"), HtmlInputHidden).Value
                        rowDrug("IP_NO") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnIpNo"), HtmlInputHidden).Value
                        rowDrug("PtNo") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnPtNo"), HtmlInputHidden).Value
                        rowDrug("IT_CODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnItemCode"), HtmlInputHidden).Value
                        rowDrug("PTD_DATETIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugTime"), HtmlInputHidden).Value
                        rowDrug("PTD_DATE24HRS") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugdate24"), HtmlInputHidden).Value
                        rowDrug("PTC_PTNAME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnPatName"), HtmlInputHidden).Value
                        rowDrug("BDC_NO") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnBedNo"), HtmlInputHidden).Value
                        rowDrug("ITC_DESC") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedDesc"), HtmlInputHidden).Value
                        rowDrug("MedStrength") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedStrength"), HtmlInputHidden).Value
                        rowDrug("MedDoasage") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedDoasage"), HtmlInputHidden).Value
                        rowDrug("MedUom") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedUom"), HtmlInputHidden).Value
                        rowDrug("MedFreq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedFreq"), HtmlInputHidden).Value
                        rowDrug("MedRoute") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedRoute"), HtmlInputHidden).Value
                        rowDrug("MedRemarks") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedRemarks"), HtmlInputHidden).Value
                        rowDrug("MedPeriod") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedPeriod"), HtmlInputHidden).Value
                        rowDrug("MedPeriodType") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedPeriodType"), HtmlInputHidden).Value
                        rowDrug("chkRemarkChange") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnChkChangeRemark"), HtmlInputHidden).Value
                        rowDrug("MarkedUser") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMarkedUser"), HtmlInputHidden).Value
                        rowDrug("MarkedUserCode") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMarkedUserCode"), HtmlInputHidden).Value

                        ' A blank remark is stored as DBNull, as on a fresh load.
                        If Not String.IsNullOrEmpty(DirectCast(rptr_DrugMarking.Items(index).FindControl("txtAreaRemarks"), HtmlTextArea).Value.Trim()) Then
                            rowDrug("PtcGivenRemarks") = DirectCast(rptr_DrugMarking.Items(index).FindControl("txtAreaRemarks"), HtmlTextArea).Value
                        Else
                            rowDrug("PtcGivenRemarks") = System.DBNull.Value
                        End If

                        rowDrug("category") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedCategory"), HtmlInputHidden).Value
                        ' The argument is the row number taken from RowSlno. Only the matching row
                        ' is checked and changed; all other rows keep their posted values.
                        If (e.CommandArgument = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSlno"), HtmlInputHidden).Value) Then
                            isValidated = True
                            ' High-risk and controlled doses need a second person's check unless
                            ' the row is already rejected; other doses pass straight through.
                            If (DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value = "Y" Or DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value = "Y") AndAlso DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejected"), HtmlInputHidden).Value <> "R" Then
                                ' if it is primary screen 
                                ' the verifier GetDVUserAuth accepted in this session, for this one marking
                                Dim sDblVerifUser As String = Session("DblVerifUserCode")
                                Session.Remove("DblVerifUserCode")
                                ' And binds tighter than OrElse. The check therefore fails when
                                ' neither hidVerify nor hidDoubleVerify is "S", when no verifier
                                ' was stored, or when the stored verifier differs from the row's
                                ' hdnDblVerifUserCode. For example, both flags at "S" with a
                                ' stored code equal to the row's passes; the same case with an
                                ' empty session value fails.
                                If Not (hidVerify.Value = "S") And Not (hidDoubleVerify.Value = "S") OrElse String.IsNullOrEmpty(sDblVerifUser) OrElse sDblVerifUser <> DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifUserCode"), HtmlInputHidden).Value Then
                                    genFun.RunScript(Me, "ShowError('Warning','Medicine Requires Double Verification');", False)
                                    ' Blocks the save in SaveButton_Click. The row then falls to
                                    ' the branch below, which restores its posted state.
                                    hdnsavestat.Value = "Y"
                                    isValidated = False
                                End If
                            Else
                                isValidated = True
                            End If
                            If isValidated Then
                                ' Cleared so the next double-verified row needs its own
                                ' client-side check.
                                hidVerify.Value = ""
                                ' hdnGiven "Y" means the row is already marked given, so the click
                                ' un-marks it, but only inside the allowed window.
                                If (DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value = "Y") Then
                                    Dim dtSysDateTime As DateTime
                                    Dim dtdbTime As DateTime
                                    Dim dbTime As String = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugTime"), HtmlInputHidden).Value
                                    ' The current time is formatted and parsed back to drop
                                    ' fractions of a second, so comparisons with the whole-second
                                    ' scheduled time work in whole seconds.
                                    dtSysDateTime = DateTime.ParseExact(System.DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
                                    dtdbTime = DateTime.ParseExact(dbTime, "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)

                                    ' Hospital nurse hours, read from the database again on each
                                    ' click. A value of 0 or less, including a missing setting,
                                    ' becomes 10000 hours (over 416 days), which leaves the window
                                    ' effectively open.
                                    Dim LnTimeFrame As Integer = Convert.ToInt16(objDrugBll.CheckNursesTimeToMarkDrug(Session("HoCode")))
                                    If LnTimeFrame <= 0 Then
                                        LnTimeFrame = 10000
                                    End If
                                    Dim dtAddedTime As DateTime = dtdbTime.AddHours(LnTimeFrame)

                                    ' Un-marking is allowed only after the scheduled time and
                                    ' before that time plus the hours; both ends are excluded. For
                                    ' a dose scheduled at 08:00 with 4 hours, it is allowed at
                                    ' 09:30 but not at 07:50 or 12:10, where the row keeps its
                                    ' given state and verification.
                                    If dtdbTime < dtSysDateTime And dtSysDateTime < dtAddedTime Then
                                        rowDrug("GivenTime") = ""
                                        rowDrug("GivenTime24") = ""
                                        rowDrug("PTC_GIVEN") = "N"
                                        rowDrug("DblVerifReq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                                        rowDrug("ControlledDrug") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value
                                        rowDrug("DblVerifChk") = "N"
                                        rowDrug("DblVerifUserCode") = ""
                                    Else
                                        rowDrug("GivenTime") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime"), HtmlInputHidden).Value
                                        rowDrug("GivenTime24") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime24"), HtmlInputHidden).Value
                                        rowDrug("PTC_GIVEN") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value
                                        rowDrug("DblVerifReq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                                        rowDrug("ControlledDrug") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value
                                        rowDrug("DblVerifChk") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifChk"), HtmlInputHidden).Value
                                        rowDrug("DblVerifUserCode") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifUserCode"), HtmlInputHidden).Value

                                    End If
                                Else
                                    ' The row is not yet given, so the click marks it.
                                    Dim strItemDtTm As String = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugTime"), HtmlInputHidden).Value
                                    Dim DbDtTm As DateTime = DateTime.ParseExact(strItemDtTm, "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
                                    ' The nursing station's hours before the dose from which
                                    ' marking is allowed. A value of 0 or less becomes 10000.
                                    Dim Ln_DrugMarkHrs As Integer = Convert.ToInt16(objDrugBll.CheckDrugmarkHrs(Session("OutletCode")))
                                    If Ln_DrugMarkHrs <= 0 Then
                                        Ln_DrugMarkHrs = 10000
                                    End If
                                    ' The earliest moment at which the dose may be marked.
                                    Dim dtNextFromDb As DateTime = DbDtTm.AddHours(-Ln_DrugMarkHrs)
                                    Dim dtToday As DateTime = DateTime.ParseExact(System.DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
                                    ' The earliest moment is never after the scheduled time, so
                                    ' this denies only when the current time is at or before it.
                                    ' For a dose at 14:00 with 2 hours, marking is denied at 11:30
                                    ' or 12:00 and allowed at 12:30.
                                    If Not (DbDtTm < dtToday Or dtToday > dtNextFromDb) Then
                                        genFun.RunScript(Me, "ShowError('Error','Permission Denied, Marking Done Before Scheduled Time');", False)
                                        rowDrug("GivenTime") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime"), HtmlInputHidden).Value
                                        rowDrug("GivenTime24") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime24"), HtmlInputHidden).Value
                                        rowDrug("PTC_GIVEN") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value
                                        ' A denial keeps the posted state and blocks the save.
                                        hdnsavestat.Value = "Y"
                                    ElseIf Not String.IsNullOrEmpty(DirectCast(rptr_DrugMarking.Items(index).FindControl("txtGivenTime"), HtmlInputText).Value) Then
                                        Dim strAlttime As String = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnAltTime"), HtmlInputHidden).Value
                                        Dim dtAlttime As DateTime = DateTime.ParseExact(strAlttime, "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
                                        ' The same rule as for the click: the time is rejected
                                        ' only when it is at or before the earliest moment. With a
                                        ' 14:00 dose and 2 hours, 12:30 is accepted and 11:00
                                        ' gives "Invalid Given Time".
                                        If DbDtTm < dtAlttime Or dtAlttime > dtNextFromDb Then
                                            ' The 24-hour copy is derived from the parsed time,
                                            ' while GivenTime keeps the posted 12-hour text.
                                            rowDrug("GivenTime24") = dtAlttime.ToString("dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture)
                                            rowDrug("GivenTime") = CType(rptr_DrugMarking.Items(index).FindControl("hdnAltTime"), HtmlInputHidden).Value


                                            rowDrug("PTC_GIVEN") = "Y"
                                        Else
                                            genFun.RunScript(Me, "ShowError('Error','Invalid Given Time');", False)
                                            rowDrug("GivenTime") = ""
                                            rowDrug("GivenTime24") = ""
                                            DirectCast(rptr_DrugMarking.Items(index).FindControl("txtGivenTime"), HtmlInputText).Focus()
                                            rowDrug("PTC_GIVEN") = "N"
                                            hdnsavestat.Value = "Y"
                                        End If
                                    Else
                                        ' Without another time, the dose is recorded as given at
                                        ' its scheduled time, in both formats.
                                        rowDrug("GivenTime") = DbDtTm.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
                                        rowDrug("GivenTime24") = DbDtTm.ToString("dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture)

                                        rowDrug("PTC_GIVEN") = "Y"
                                    End If
                                    ' The remaining fields are copied again from the posted values
                                    ' so the rebuilt row matches the rest of the table.
                                    rowDrug("DblVerifReq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                                    rowDrug("ControlledDrug") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value
                                    rowDrug("DblVerifChk") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifChk"), HtmlInputHidden).Value
                                    rowDrug("DblVerifUserCode") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifUserCode"), HtmlInputHidden).Value
                                    rowDrug("PTD_REJECTEDTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedTime"), HtmlInputHidden).Value
                                    rowDrug("PTC_REJECTEDUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedUser"), HtmlInputHidden).Value
                                    rowDrug("PTC_OMIT") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitted"), HtmlInputHidden).Value
                                    rowDrug("PTC_OMITOLD") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitOld"), HtmlInputHidden).Value
                                    rowDrug("PTD_OMITTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitTime"), HtmlInputHidden).Value
                                    rowDrug("PTC_OMITUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmiUsCode"), HtmlInputHidden).Value
                                    rowDrug("PDC_SOS") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSOS"), HtmlInputHidden).Value
                                    rowDrug("EMN_CODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value
                                End If
                            Else
                                ' A row that failed double verification keeps its posted given
                                ' state. PTC_OMIT, however, is taken from hdnOmitOld, the flag as
                                ' loaded, rather than from hdnOmitted.
                                rowDrug("GivenTime") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime"), HtmlInputHidden).Value
                                rowDrug("GivenTime24") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime24"), HtmlInputHidden).Value
                                rowDrug("PTC_GIVEN") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value
                                rowDrug("DblVerifReq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                                rowDrug("ControlledDrug") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value
                                rowDrug("DblVerifChk") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifChk"), HtmlInputHidden).Value
                                rowDrug("DblVerifUserCode") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifUserCode"), HtmlInputHidden).Value
                                rowDrug("PTD_REJECTEDTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedTime"), HtmlInputHidden).Value
                                rowDrug("PTC_REJECTEDUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedUser"), HtmlInputHidden).Value
                                rowDrug("PTC_OMIT") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitOld"), HtmlInputHidden).Value
                                rowDrug("PTC_OMITOLD") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitOld"), HtmlInputHidden).Value
                                rowDrug("PTD_OMITTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitTime"), HtmlInputHidden).Value
                                rowDrug("PTC_OMITUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmiUsCode"), HtmlInputHidden).Value
                                rowDrug("PDC_SOS") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSOS"), HtmlInputHidden).Value
                                rowDrug("EMN_CODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value
                            End If
                        End If
                        dtMedicines.Rows.Add(rowDrug)
                    Next
                    ' Rebinding replaces every repeater item, so all values come from this table
                    ' and ItemDataBound runs again for each row.
                    rptr_DrugMarking.DataSource = dtMedicines
                    rptr_DrugMarking.DataBind()

                ' Reject marks the chosen row "R" after the same marking-window check used by
                ' Given, and a remark is required first.
                Case "Reject"
                    onscreenToFocus = DirectCast(e.CommandSource, ImageButton).ClientID
                    For index As Integer = 0 To rptr_DrugMarking.Items.Count - 1 Step 1
                        rowDrug = dtMedicines.NewRow()
                        rowDrug("PTC_GIVEN") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value
                        rowDrug("GivenTime") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime"), HtmlInputHidden).Value
                        rowDrug("GivenTime24") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime24"), HtmlInputHidden).Value
                        rowDrug("DblVerifReq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                        rowDrug("ControlledDrug") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value
                        rowDrug("DblVerifChk") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifChk"), HtmlInputHidden).Value
                        rowDrug("DblVerifUserCode") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifUserCode"), HtmlInputHidden).Value
                        rowDrug("PTD_REJECTEDTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedTime"), HtmlInputHidden).Value
                        rowDrug("PTC_REJECTEDUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedUser"), HtmlInputHidden).Value
                        rowDrug("PTC_OMIT") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitted"), HtmlInputHidden).Value
                        rowDrug("PTC_OMITOLD") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitOld"), HtmlInputHidden).Value
                        rowDrug("PTD_OMITTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitTime"), HtmlInputHidden).Value
                        rowDrug("PTC_OMITUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmiUsCode"), HtmlInputHidden).Value
                        rowDrug("PDC_SOS") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSOS"), HtmlInputHidden).Value
                        rowDrug("EMN_CODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value
                        rowDrug("RowSlno") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSlno"), HtmlInputHidden).Value
                        rowDrug("PDC_SLNO") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnPdcSlno"), HtmlInputHidden).Value
                        rowDrug("PTD_DATE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugdate"), HtmlInputHidden).Value
                        rowDrug("IP_NO") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnIpNo"), HtmlInputHidden).Value
                        rowDrug("PtNo") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnPtNo"), HtmlInputHidden).Value
                        rowDrug("IT_CODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnItemCode"), HtmlInputHidden).Value
                        rowDrug("PTD_DATETIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugTime"), HtmlInputHidden).Value
                        rowDrug("PTD_DATE24HRS") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugdate24"), HtmlInputHidden).Value
                        rowDrug("PTC_PTNAME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnPatName"), HtmlInputHidden).Value
                        rowDrug("BDC_NO") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnBedNo"), HtmlInputHidden).Value
                        rowDrug("ITC_DESC") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedDesc"), HtmlInputHidden).Value
                        rowDrug("MedStrength") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedStrength"), HtmlInputHidden).Value
                        rowDrug("MedDoasage") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedDoasage"), HtmlInputHidden).Value
                        rowDrug("MedUom") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedUom"), HtmlInputHidden).Value
                        rowDrug("MedFreq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedFreq"), HtmlInputHidden).Value
                        rowDrug("MedRoute") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedRoute"), HtmlInputHidden).Value
                        rowDrug("MedRemarks") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedRemarks"), HtmlInputHidden).Value
                        rowDrug("MedPeriod") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedPeriod"), HtmlInputHidden).Value
                        rowDrug("MedPeriodType") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedPeriodType"), HtmlInputHidden).Value
                        rowDrug("chkRemarkChange") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnChkChangeRemark"), HtmlInputHidden).Value
                        rowDrug("MarkedUser") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMarkedUser"), HtmlInputHidden).Value
                        rowDrug("MarkedUserCode") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMarkedUserCode"), HtmlInputHidden).Value
                        If Not String.IsNullOrEmpty(DirectCast(rptr_DrugMarking.Items(index).FindControl("txtAreaRemarks"), HtmlTextArea).Value.Trim()) Then
                            rowDrug("PtcGivenRemarks") = DirectCast(rptr_DrugMarking.Items(index).FindControl("txtAreaRemarks"), HtmlTextArea).Value
                        Else
                            rowDrug("PtcGivenRemarks") = System.DBNull.Value
                        End If
                        rowDrug("category") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedCategory"), HtmlInputHidden).Value
                        If (e.CommandArgument = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSlno"), HtmlInputHidden).Value) Then
                            ' The remark must be non-empty before the time check runs. Without it,
                            ' the row keeps its posted values and only an error is shown.
                            If Not (DirectCast(rptr_DrugMarking.Items(index).FindControl("txtAreaRemarks"), HtmlTextArea).Value = "") Then
                                Dim strItemDtTm As String = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugTime"), HtmlInputHidden).Value
                                Dim DbDtTm As DateTime = DateTime.ParseExact(strItemDtTm, "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
                                Dim Ln_DrugMarkHrs As Integer = Convert.ToInt16(objDrugBll.CheckDrugmarkHrs(Session("OutletCode")))
                                If Ln_DrugMarkHrs <= 0 Then
                                    Ln_DrugMarkHrs = 10000
                                End If
                                Dim dtNextFromDb As DateTime = DbDtTm.AddHours(-Ln_DrugMarkHrs)
                                Dim dtToday As DateTime = DateTime.ParseExact(System.DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
                                ' The same window as marking: the rejection is denied only when
                                ' the current time is at or before the scheduled time minus the
                                ' station's hours.
                                If Not (DbDtTm < dtToday Or dtToday > dtNextFromDb) Then
                                    genFun.RunScript(Me, "ShowError('Error','Permission Denied, Rejecting Done Before Scheduled Time');", False)
                                    ' A denied rejection keeps the posted given flag. Reject does
                                    ' not set hdnsavestat.
                                    rowDrug("PTC_GIVEN") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value
                                Else
                                    ' A rejected dose loses its given time and double
                                    ' verification. Rejection time and user stay as posted, and
                                    ' the save fills them in.
                                    rowDrug("PTC_GIVEN") = "R"
                                    rowDrug("GivenTime") = ""
                                    rowDrug("GivenTime24") = ""
                                    rowDrug("DblVerifReq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                                    rowDrug("ControlledDrug") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value
                                    rowDrug("DblVerifChk") = "N"
                                    rowDrug("DblVerifUserCode") = ""
                                    rowDrug("PTD_REJECTEDTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedTime"), HtmlInputHidden).Value
                                    rowDrug("PTC_REJECTEDUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedUser"), HtmlInputHidden).Value
                                    rowDrug("PTC_OMIT") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitted"), HtmlInputHidden).Value
                                    rowDrug("PTC_OMITOLD") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitOld"), HtmlInputHidden).Value
                                    rowDrug("PTD_OMITTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitTime"), HtmlInputHidden).Value
                                    rowDrug("PTC_OMITUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmiUsCode"), HtmlInputHidden).Value
                                    rowDrug("PDC_SOS") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSOS"), HtmlInputHidden).Value
                                    rowDrug("EMN_CODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value
                                End If
                            Else
                                ' Without a remark only the message is shown, and the row stays as
                                ' posted.
                                genFun.RunScript(Me, "ShowError('Error','Rejected Reason/Remarks is mandatory');", False)
                            End If
                        End If
                        dtMedicines.Rows.Add(rowDrug)
                    Next
                    rptr_DrugMarking.DataSource = dtMedicines
                    rptr_DrugMarking.DataBind()
                ' Omit follows the same pattern as Reject, but on success it sets PTC_OMIT to "Y"
                ' and clears the given state.
                Case "Omit"
                    onscreenToFocus = DirectCast(e.CommandSource, ImageButton).ClientID
                    For index As Integer = 0 To rptr_DrugMarking.Items.Count - 1 Step 1
                        rowDrug = dtMedicines.NewRow()
                        rowDrug("PTC_GIVEN") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGiven"), HtmlInputHidden).Value
                        rowDrug("GivenTime") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime"), HtmlInputHidden).Value
                        rowDrug("GivenTime24") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnGivenTime24"), HtmlInputHidden).Value
                        rowDrug("DblVerifReq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                        rowDrug("ControlledDrug") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value
                        rowDrug("DblVerifChk") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifChk"), HtmlInputHidden).Value
                        rowDrug("DblVerifUserCode") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifUserCode"), HtmlInputHidden).Value
                        rowDrug("PTD_REJECTEDTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedTime"), HtmlInputHidden).Value
                        rowDrug("PTC_REJECTEDUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnRejectedUser"), HtmlInputHidden).Value
                        rowDrug("PTC_OMIT") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitted"), HtmlInputHidden).Value
                        rowDrug("PTC_OMITOLD") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitOld"), HtmlInputHidden).Value
                        rowDrug("PTD_OMITTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitTime"), HtmlInputHidden).Value
                        rowDrug("PTC_OMITUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmiUsCode"), HtmlInputHidden).Value
                        rowDrug("PDC_SOS") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSOS"), HtmlInputHidden).Value
                        rowDrug("EMN_CODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value
                        rowDrug("RowSlno") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSlno"), HtmlInputHidden).Value
                        rowDrug("PDC_SLNO") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnPdcSlno"), HtmlInputHidden).Value
                        rowDrug("PTD_DATE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugdate"), HtmlInputHidden).Value
                        rowDrug("IP_NO") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnIpNo"), HtmlInputHidden).Value
                        rowDrug("PtNo") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnPtNo"), HtmlInputHidden).Value
                        rowDrug("IT_CODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnItemCode"), HtmlInputHidden).Value
                        rowDrug("PTD_DATETIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugTime"), HtmlInputHidden).Value
                        rowDrug("PTD_DATE24HRS") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugdate24"), HtmlInputHidden).Value
                        rowDrug("PTC_PTNAME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnPatName"), HtmlInputHidden).Value
                        rowDrug("BDC_NO") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnBedNo"), HtmlInputHidden).Value
                        rowDrug("ITC_DESC") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedDesc"), HtmlInputHidden).Value
                        rowDrug("MedStrength") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedStrength"), HtmlInputHidden).Value
                        rowDrug("MedDoasage") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedDoasage"), HtmlInputHidden).Value
                        rowDrug("MedUom") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedUom"), HtmlInputHidden).Value
                        rowDrug("MedFreq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedFreq"), HtmlInputHidden).Value
                        rowDrug("MedRoute") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedRoute"), HtmlInputHidden).Value
                        rowDrug("MedRemarks") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedRemarks"), HtmlInputHidden).Value
                        rowDrug("MedPeriod") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedPeriod"), HtmlInputHidden).Value
                        rowDrug("MedPeriodType") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedPeriodType"), HtmlInputHidden).Value
                        rowDrug("chkRemarkChange") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnChkChangeRemark"), HtmlInputHidden).Value
                        rowDrug("MarkedUser") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMarkedUser"), HtmlInputHidden).Value
                        rowDrug("MarkedUserCode") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMarkedUserCode"), HtmlInputHidden).Value
                        If Not String.IsNullOrEmpty(DirectCast(rptr_DrugMarking.Items(index).FindControl("txtAreaRemarks"), HtmlTextArea).Value.Trim()) Then
                            rowDrug("PtcGivenRemarks") = DirectCast(rptr_DrugMarking.Items(index).FindControl("txtAreaRemarks"), HtmlTextArea).Value
                        Else
                            rowDrug("PtcGivenRemarks") = System.DBNull.Value
                        End If
                        rowDrug("category") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnMedCategory"), HtmlInputHidden).Value
                        If (e.CommandArgument = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSlno"), HtmlInputHidden).Value) Then
                            If Not (DirectCast(rptr_DrugMarking.Items(index).FindControl("txtAreaRemarks"), HtmlTextArea).Value = "") Then
                                Dim strItemDtTm As String = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDrugTime"), HtmlInputHidden).Value
                                Dim DbDtTm As DateTime = DateTime.ParseExact(strItemDtTm, "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
                                Dim Ln_DrugMarkHrs As Integer = Convert.ToInt16(objDrugBll.CheckDrugmarkHrs(Session("OutletCode")))
                                If Ln_DrugMarkHrs <= 0 Then
                                    Ln_DrugMarkHrs = 10000
                                End If
                                Dim dtNextFromDb As DateTime = DbDtTm.AddHours(-Ln_DrugMarkHrs)
                                Dim dtToday As DateTime = DateTime.ParseExact(System.DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
                                If Not (DbDtTm < dtToday Or dtToday > dtNextFromDb) Then
                                    genFun.RunScript(Me, "ShowError('Error','Permission Denied, Omiting Done Before Scheduled Time');", False)
                                    ' A denied omission keeps both omission flags as posted.
                                    rowDrug("PTC_OMIT") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitted"), HtmlInputHidden).Value
                                    rowDrug("PTC_OMITOLD") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitOld"), HtmlInputHidden).Value
                                Else
                                    ' An omitted dose is not given and loses its given time and
                                    ' double verification. PTC_OMITOLD keeps the loaded flag, so
                                    ' the save sees the change and stamps omission time and user.
                                    rowDrug("PTC_GIVEN") = "N"
                                    rowDrug("GivenTime") = ""
                                    rowDrug("GivenTime24") = ""
                                    rowDrug("DblVerifReq") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnDblVerifReq"), HtmlInputHidden).Value
                                    rowDrug("ControlledDrug") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnControlledDrug"), HtmlInputHidden).Value
                                    rowDrug("DblVerifChk") = "N"
                                    rowDrug("DblVerifUserCode") = ""
                                    rowDrug("PTC_OMIT") = "Y"
                                    rowDrug("PTC_OMITOLD") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitOld"), HtmlInputHidden).Value
                                    rowDrug("PTD_OMITTIME") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmitTime"), HtmlInputHidden).Value
                                    rowDrug("PTC_OMITUSCODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnOmiUsCode"), HtmlInputHidden).Value
                                    rowDrug("PDC_SOS") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnSOS"), HtmlInputHidden).Value
                                    rowDrug("EMN_CODE") = DirectCast(rptr_DrugMarking.Items(index).FindControl("hdnExternalMedicineCode"), HtmlInputHidden).Value
                                End If
                            Else
                                ' Without a remark only the message is shown.
                                genFun.RunScript(Me, "ShowError('Error','Omited Reason/Remarks is mandatory');", False)
                            End If
                        End If
                        dtMedicines.Rows.Add(rowDrug)
                    Next
                    rptr_DrugMarking.DataSource = dtMedicines
                    rptr_DrugMarking.DataBind()
            End Select

        Catch ex As Exception
            Dim genFun = New GenFunction
            ' Any error in the three branches, such as a time that fails ParseExact, reaches the
            ' client as a message. JavaScriptStringEncode keeps quotes in the text from breaking
            ' the single-quoted script.
            genFun.RunScript(Me, "ShowError('Error','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');", False)
        Finally
            ' Runs after every command, with or without an error: remark rows are hidden and the
            ' clicked button is focused again.
            _genFun.RunScript(Me, "HideAllRemarkRow()", False)
            If Not String.IsNullOrEmpty(onscreenToFocus.Trim) Then
                _genFun.RunScript(Me, "$('#" & onscreenToFocus & "').focus();", False)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Each filter button reloads the list from the database, which replaces any unsaved changes
    ''' held in the hidden fields. This one registers HideAllRemarkRow to run when the document is
    ''' ready.
    ''' </summary>
    Protected Sub rdBtn_ListAll_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_ListAll.CheckedChanged
        InitializeDrugList("ALL")
        _genFun.RunScript(Me, "HideAllRemarkRow();", True)
    End Sub

    ''' <summary>
    ''' Reloads the one-time prescriptions and hides the remark rows.
    ''' </summary>
    Protected Sub rdBtn_OneTime_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_OneTime.CheckedChanged
        InitializeDrugList("ONETIME")
        _genFun.RunScript(Me, "HideAllRemarkRow()", False)
    End Sub

    ''' <summary>
    ''' The pending view registers no script, and ItemDataBound skips the state styling while this
    ''' button is checked.
    ''' </summary>
    Protected Sub rdBtn_Pending_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_Pending.CheckedChanged
        InitializeDrugList("PENDING")
    End Sub


    ''' <summary>
    ''' Reloads the as-needed doses and hides the remark rows.
    ''' </summary>
    Protected Sub rdBtn_SOS_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_SOS.CheckedChanged
        InitializeDrugList("SOS")
        _genFun.RunScript(Me, "HideAllRemarkRow()", False)
    End Sub

    ''' <summary>
    ''' Reloads today's doses and hides the remark rows.
    ''' </summary>
    Protected Sub rdBtn_Present_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_Present.CheckedChanged
        InitializeDrugList("PRESENT")
        _genFun.RunScript(Me, "HideAllRemarkRow()", False)
    End Sub

    ''' <summary>
    ''' The all-request view is read-only; footerset runs when the document is ready.
    ''' </summary>
    Protected Sub rdBtn_AllRequest_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_AllRequest.CheckedChanged
        InitializeDrugList("ALLREQUEST")
        _genFun.RunScript(Me, "footerset();", True)

    End Sub

    ''' <summary>
    ''' Styles each bound row. It hides the patient columns in the single-patient view, sets the
    ''' action cells by given, rejected or omitted state, and enables the given-time box. It also
    ''' hides the actions for non-SOS doses whose marking time has not come. It reads only the
    ''' hidden fields bound from the current table.
    ''' </summary>
    Protected Sub rptr_DrugMarking_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptr_DrugMarking.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            If IsNothing(Request("AllPatient")) Then
                Dim tdPtNo As HtmlTableCell = DirectCast(e.Item.FindControl("tdPtNoItem"), HtmlTableCell)
                tdPtNo.Visible = False
                Dim tdPtName As HtmlTableCell = DirectCast(e.Item.FindControl("tdPtNameItem"), HtmlTableCell)
                tdPtName.Visible = False
                Dim tdTime As HtmlTableCell = DirectCast(e.Item.FindControl("tdTimeItem"), HtmlTableCell)
                tdTime.Attributes.Add("style", "width:5%")
                Dim tdMedicine As HtmlTableCell = DirectCast(e.Item.FindControl("tdMedicineItem"), HtmlTableCell)
                tdMedicine.Attributes.Add("style", "text-align:left; white-space: normal; word-break: break-word;")

            End If
            Dim strItemRjTime As String = DirectCast(e.Item.FindControl("hdnRejectedTime"), HtmlInputHidden).Value
            ' In the pending view the state styling is skipped.
            If Not (rdBtn_Pending.Checked = True) Then
                ' Rejected rows show a non-clickable reject cell with its dummy image and no omit
                ' controls.
                If DirectCast(e.Item.FindControl("hdnGiven"), HtmlInputHidden).Value = "R" Then

                    DirectCast(e.Item.FindControl("trRejectRowId"), HtmlTableCell).Visible = True
                    Dim trRejectRowId As HtmlTableCell = DirectCast(e.Item.FindControl("trRejectRowId"), HtmlTableCell)
                    trRejectRowId.Style.Add("pointer-events", "none")
                    trRejectRowId.Style.Add("cursor", "default")
                    DirectCast(e.Item.FindControl("dummyRejectedBtn"), HtmlImage).Visible = True
                    DirectCast(e.Item.FindControl("ImgOmit"), HtmlImage).Visible = False
                    DirectCast(e.Item.FindControl("BtnOmit"), ImageButton).Visible = False
                ElseIf DirectCast(e.Item.FindControl("hdnGiven"), HtmlInputHidden).Value = "Y" Then
                    DirectCast(e.Item.FindControl("trRejectRowId"), HtmlTableCell).Style.Add("display", "none")
                    DirectCast(e.Item.FindControl("trGivenRowId"), HtmlTableCell).Style.Add("display", "none")
                    DirectCast(e.Item.FindControl("trOmitRowId"), HtmlTableCell).Style.Add("display", "none")
                    Dim trGivenRowId As HtmlTableCell = DirectCast(e.Item.FindControl("trGivenRowId"), HtmlTableCell)
                    trGivenRowId.Attributes.Add("style", "pointer-events: none;  cursor: default;")
                Else
                    ' Omitted rows that are not given or rejected show the given and omit cells
                    ' and hide the dummy reject image.
                    If DirectCast(e.Item.FindControl("hdnOmitted"), HtmlInputHidden).Value = "Y" Then
                        DirectCast(e.Item.FindControl("dummyRejectedBtn"), HtmlImage).Visible = False
                        DirectCast(e.Item.FindControl("trGivenRowId"), HtmlTableCell).Visible = True
                        DirectCast(e.Item.FindControl("trOmitRowId"), HtmlTableCell).Visible = True
                    End If
                End If
            End If
            ' In the list-all view the given-time box is always enabled. Elsewhere it is enabled
            ' only for rows that are neither given nor omitted, and an empty omit flag counts as
            ' not omitted.
            If (rdBtn_ListAll.Checked = True) Then
                DirectCast(e.Item.FindControl("txtGivenTime"), HtmlInputText).Disabled = False

            ElseIf DirectCast(e.Item.FindControl("hdnGiven"), HtmlInputHidden).Value = "N" And (DirectCast(e.Item.FindControl("hdnOmitted"), HtmlInputHidden).Value = "N" Or DirectCast(e.Item.FindControl("hdnOmitted"), HtmlInputHidden).Value = "") Then
                DirectCast(e.Item.FindControl("txtGivenTime"), HtmlInputText).Disabled = False
            Else
                DirectCast(e.Item.FindControl("txtGivenTime"), HtmlInputText).Disabled = True
            End If

            ' When the hospital hours are above 0, non-SOS doses more than that many hours ahead
            ' lose the edit button and the verification box. For example, a 20:00 dose with 3
            ' hours shows them from 17:00 on.
            If (Convert.ToInt32(hdnHospitalSettingTimeFrame.Value) > 0) Then
                Dim dtDrugTime As DateTime
                Dim dtMarkFrom As DateTime
                Dim Dtsystem As DateTime
                Dtsystem = System.DateTime.Now
                ' hdnDrugTime is parsed with the 12-hour pattern; ParseExact throws on any other
                ' text.
                dtDrugTime = DateTime.ParseExact(DirectCast(e.Item.FindControl("hdnDrugTime"), HtmlInputHidden).Value, "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)

                If dtDrugTime <> Nothing Then
                    ' Negating the text value converts it to a number first.
                    dtMarkFrom = dtDrugTime.AddHours(Convert.ToInt32(-hdnHospitalSettingTimeFrame.Value))
                End If
                If dtMarkFrom > Dtsystem Then
                    If Not DirectCast(e.Item.FindControl("hdnSOS"), HtmlInputHidden).Value = "Y" Then
                        DirectCast(e.Item.FindControl("ListingEdit"), ImageButton).Visible = False
                        DirectCast(e.Item.FindControl("chkDblVerif"), HtmlInputCheckBox).Visible = False
                    End If
                End If
            End If

            Dim strItemDtTm As String = DirectCast(e.Item.FindControl("hdnDrugTime"), HtmlInputHidden).Value
            Dim DbDtTm As DateTime = DateTime.ParseExact(strItemDtTm, "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
            ' The second check uses the same hours but falls back to 10000 when they are 0 or
            ' less. It also blocks the reject, given and omit cells and the given-time box.
            Dim LineTimeFrame As Integer = Val(hdnHospitalSettingTimeFrame.Value)
            If LineTimeFrame <= 0 Then
                LineTimeFrame = 10000
            End If
            Dim dtAddedNextDateTimeFromDb As DateTime
            If DbDtTm <> Nothing Then
                dtAddedNextDateTimeFromDb = DbDtTm.AddHours(-LineTimeFrame)
            End If
            Dim dtToday As DateTime = DateTime.ParseExact(System.DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
            ' The same test as in the Given command: a row is blocked only when its time is later
            ' than now by at least the hours. At 16:00, a 20:00 dose with 3 hours is blocked; with
            ' 5 hours it is not.
            If Not (DbDtTm < dtToday Or dtToday > dtAddedNextDateTimeFromDb) Then
                If Not DirectCast(e.Item.FindControl("hdnSOS"), HtmlInputHidden).Value = "Y" Then
                    DirectCast(e.Item.FindControl("ListingEdit"), ImageButton).Visible = False
                    DirectCast(e.Item.FindControl("chkDblVerif"), HtmlInputCheckBox).Visible = False

                    Dim trRejectRowId As HtmlTableCell = DirectCast(e.Item.FindControl("trRejectRowId"), HtmlTableCell)
                    trRejectRowId.Attributes.Add("style", "pointer-events: none;  cursor: default;")
                    Dim trGivenRowId As HtmlTableCell = DirectCast(e.Item.FindControl("trGivenRowId"), HtmlTableCell)
                    trGivenRowId.Attributes.Add("style", "pointer-events: none;  cursor: default;")
                    Dim trOmitRowId As HtmlTableCell = DirectCast(e.Item.FindControl("trOmitRowId"), HtmlTableCell)
                    trOmitRowId.Attributes.Add("style", "pointer-events: none;  cursor: default;")
                    DirectCast(e.Item.FindControl("txtGivenTime"), HtmlInputText).Disabled = True
                End If
            End If
        End If
        ' The header cells follow the same rule as the item cells, so the columns line up.
        If e.Item.ItemType = ListItemType.Header Then
            If IsNothing(Request("AllPatient")) Then
                Dim tdPtNo As HtmlTableCell = DirectCast(e.Item.FindControl("tdPtNoHeader"), HtmlTableCell)
                tdPtNo.Visible = False
                Dim tdPtName As HtmlTableCell = DirectCast(e.Item.FindControl("tdPtNameHeader"), HtmlTableCell)
                tdPtName.Visible = False
                Dim tdTime As HtmlTableCell = DirectCast(e.Item.FindControl("tdTimeHeader"), HtmlTableCell)
                tdTime.Attributes.Add("style", "width:5%;text-align:left")
                Dim tdMedicine As HtmlTableCell = DirectCast(e.Item.FindControl("tdMedicineHeader"), HtmlTableCell)
                tdMedicine.Attributes.Add("style", "width:30%;text-align:left")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads the high-risk doses and hides the remark rows.
    ''' </summary>
    Protected Sub rdBtn_highRisk_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_highRisk.CheckedChanged
        InitializeDrugList("HIGHRISK")
        _genFun.RunScript(Me, "HideAllRemarkRow()", False)
    End Sub
    ''' <summary>
    ''' Page method called from client script with session access. It checks a second user's login
    ''' and double-verification permission, and refuses the signed-in user so that the verifier is a
    ''' different person. On success it stores the verifier's code in Session("DblVerifUserCode"),
    ''' which the next Given command on a high-risk or controlled row reads and removes. The answer
    ''' is the DataSet XML of one row with UserCode, Auth ("Y" or "N") and ErrMsg.
    ''' </summary>
    <WebMethod(EnableSession:=True)>
    Public Shared Function GetDVUserAuth(ByVal UserName As String, ByVal Pwd As String) As String
        Dim objUserBll As New UserProfileBLL
        Dim objUserDto As New UserProfileDto
        Dim objDrugBll As New DrugBLL
        Dim sRetXml As String
        Dim dsResult As New DataSet
        Dim dtAuth As New DataTable
        dtAuth.Columns.Add("UserCode")
        dtAuth.Columns.Add("Auth")
        dtAuth.Columns.Add("ErrMsg")
        Try
            Dim oDr As DataRow = dtAuth.NewRow()
            objUserDto = objUserBll.ValidateUser(UserName, Pwd)
            If Not String.IsNullOrEmpty(objUserDto.UserCode) Then
                ' The codes are compared trimmed and case-insensitively. The session has to hold a
                ' user code; otherwise the exception's message becomes ErrMsg.
                Dim LoggedUser As String = HttpContext.Current.Session("UserCode")
                If LoggedUser.Trim.ToUpper = objUserDto.UserCode.Trim.ToUpper Then
                    oDr("UserCode") = ""
                    oDr("Auth") = "N"
                    oDr("ErrMsg") = "Loged In User cannot Authenticate"

                Else
                    If objDrugBll.ChkUserPermission(objUserDto.UserCode) Then
                        ' Only a successful check stores the code; a failed check leaves any code
                        ' stored earlier in place.
                        HttpContext.Current.Session("DblVerifUserCode") = objUserDto.UserCode
                        oDr("UserCode") = objUserDto.UserCode
                        oDr("Auth") = "Y"
                        oDr("ErrMsg") = ""
                    Else
                        oDr("UserCode") = ""
                        oDr("Auth") = "N"
                        oDr("ErrMsg") = "Permission Denied"
                    End If
                End If
            Else
                oDr("UserCode") = ""
                oDr("Auth") = "N"
                oDr("ErrMsg") = "Invalid User"
            End If
            dtAuth.Rows.Add(oDr)
            dsResult.Tables.Add(dtAuth)
            ' GetXml writes the data set without its schema.
            sRetXml = dsResult.GetXml
        Catch ex As Exception
            ' On the error path, a fresh row carries the exception text with Auth "N".
            Dim oDr As DataRow = dtAuth.NewRow()
            oDr("UserCode") = ""
            oDr("Auth") = "N"
            oDr("ErrMsg") = ex.Message
            dtAuth.Rows.Add(oDr)
            dsResult.Tables.Add(dtAuth)
            sRetXml = dsResult.GetXml
        End Try

        Return sRetXml
    End Function
    ''' <summary>
    ''' Runs the same checks but does not refuse the signed-in user. On success it stores the user's
    ''' name under "UserVer" plus the user code. MarkToParentSave reads that entry when the save
    ''' request carries UserVer=Y, to credit markings to that user. Nothing in this page removes the
    ''' entry, so later saves in the same session can use it.
    ''' </summary>
    <WebMethod(EnableSession:=True)>
    Public Shared Function GetDVUserAuthDirect(ByVal UserName As String, ByVal Pwd As String) As String
        Dim objUserBll As New UserProfileBLL
        Dim objUserDto As New UserProfileDto
        Dim objDrugBll As New DrugBLL
        Dim sRetXml As String
        Dim dsResult As New DataSet
        Dim dtAuth As New DataTable
        dtAuth.Columns.Add("UserCode")
        dtAuth.Columns.Add("Auth")
        dtAuth.Columns.Add("ErrMsg")
        Try
            Dim oDr As DataRow = dtAuth.NewRow()
            objUserDto = objUserBll.ValidateUser(UserName, Pwd)
            If Not String.IsNullOrEmpty(objUserDto.UserCode) Then
                If objDrugBll.ChkUserPermission(objUserDto.UserCode) Then
                    HttpContext.Current.Session("UserVer" & objUserDto.UserCode) = objUserDto.UserName
                    oDr("UserCode") = objUserDto.UserCode
                    oDr("Auth") = "Y"
                    oDr("ErrMsg") = ""
                Else
                    oDr("UserCode") = ""
                    oDr("Auth") = "N"
                    oDr("ErrMsg") = "Permission Denied"
                End If
            Else
                oDr("UserCode") = ""
                oDr("Auth") = "N"
                oDr("ErrMsg") = "Invalid User"
            End If
            dtAuth.Rows.Add(oDr)
            dsResult.Tables.Add(dtAuth)
            sRetXml = dsResult.GetXml
        Catch ex As Exception
            Dim oDr As DataRow = dtAuth.NewRow()
            oDr("UserCode") = ""
            oDr("Auth") = "N"
            oDr("ErrMsg") = ex.Message
            dtAuth.Rows.Add(oDr)
            dsResult.Tables.Add(dtAuth)
            sRetXml = dsResult.GetXml
        End Try

        Return sRetXml
    End Function

    ''' <summary>
    ''' The controlled-drug view reloads the list and registers no script.
    ''' </summary>
    Protected Sub rdBtn_Controlled_CheckedChanged(sender As Object, e As EventArgs) Handles rdBtn_Controlled.CheckedChanged
        InitializeDrugList("CONTROLLED")
    End Sub
End Class
