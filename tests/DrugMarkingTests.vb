Imports System.Globalization

''' <summary>
''' What nurses do on the Drug Marking page, over HTTP against the started site and its sample
''' ward (db/seed.sql). Each test works on doses no other test changes.
''' </summary>
Public Class DrugMarkingTests
    ''' <summary>
    ''' Query strings that open the page for one sample admission each. The tests for the ward-wide
    ''' list and for user verification use "AllPatient=Y" or add "&amp;UserVer=Y" instead.
    ''' </summary>
    Private Const Patient1 As String = "IpNo=IP0001&Pt_No=PT1001"
    Private Const Patient2 As String = "IpNo=IP0002&Pt_No=PT1002"

    ''' <summary>
    ''' Every call builds a new PageClient signed in as sUser, nurse1 by default. Reopening after a
    ''' save therefore reads what was stored, not what the earlier page held. A Nothing filter keeps
    ''' the page's starting filter, which the first test shows is rdBtn_Present.
    ''' </summary>
    Private Shared Function OpenAt(ByVal sQuery As String, ByVal sFilter As String, Optional ByVal sUser As String = "nurse1") As PageClient
        Dim page As New PageClient(sUser)
        page.Open(sQuery)
        If sFilter IsNot Nothing Then page.Filter(sFilter)
        Return page
    End Function

    <Fact>
    Public Sub PatientPage_ShowsBannerVitalsAndTodaysDoses()
        Dim page As PageClient = OpenAt(Patient1, Nothing)
        ' The banner is matched verbatim, including the &nbsp; separators the page writes between
        ' the name and the sex.
        Assert.Contains("John Mathew&nbsp;,&nbsp;  <span>Male/ ", page.Html)
        Assert.Matches(">\s*Dr\. RAVI KUMAR\s*<", page.Html)
        Assert.Matches("id=""div_Height""[^>]*>170\.00<", page.Html)
        Assert.Matches("id=""divLbl_Weight""[^>]*>72\.50<", page.Html)
        ' &#8451; is the HTML entity for the degree Celsius sign, which the page writes after each
        ' temperature.
        Assert.Contains("37.2&#8451;", page.Html)
        Assert.Contains("By Ben Joseph", page.Html)
        ' the newest entries in both vitals tables have no recorder
        Assert.Contains("37.6&#8451;", page.Html)
        Assert.Matches(">\s*7\.36\s*<", page.Html)
        Assert.Contains("Medications Listed Upto ", page.Html)
        ' With no filter picked, the page starts on rdBtn_Present and lists only doses scheduled
        ' for today. Assert.All passes on an empty list, so this line alone does not prove any
        ' dose is shown.
        Assert.Equal("rdBtn_Present", page.Value("GridFilter"))
        Assert.All(page.Rows(), Sub(r) Assert.Equal(DateTime.Today, page.Scheduled(r).Date))
    End Sub

    <Fact>
    Public Sub AllPatients_ListsEveryPatientWithoutBanner()
        ' With AllPatient=Y neither banner block is rendered and a patient-number column is added.
        ' The patients are read from each row's hdnIpNo field, and Distinct removes the repeats
        ' from patients with several doses.
        Dim page As PageClient = OpenAt("AllPatient=Y", Nothing)
        Assert.DoesNotContain("id=""div_patInfo""", page.Html)
        Assert.DoesNotContain("id=""divBlock2""", page.Html)
        Assert.Contains("tdPtNoHeader", page.Html)
        Dim patients = page.Rows().Select(Function(r) page.Value(r & "$hdnIpNo")).Distinct().ToList()
        Assert.Contains("IP0001", patients)
        Assert.Contains("IP0002", patients)
    End Sub

    <Fact>
    Public Sub Filters_SelectTheirDoses()
        Dim page As PageClient = OpenAt(Patient1, Nothing)
        ' Each check switches the filter and first requires at least one row, so the rule cannot
        ' pass on an empty grid. Every row must then meet the rule, and a failure message names
        ' the filter and the row.
        Dim check = Sub(sFilter As String, rule As Func(Of String, Boolean))
                        page.Filter(sFilter)
                        Assert.NotEmpty(page.Rows())
                        Assert.All(page.Rows(), Sub(r) Assert.True(rule(r), sFilter & " lists " & r))
                    End Sub
        check("rdBtn_OneTime", Function(r) page.Value(r & "$hdnPdcSlno") = "4")
        check("rdBtn_SOS", Function(r) page.Value(r & "$hdnSOS") = "Y")
        check("rdBtn_highRisk", Function(r) page.Value(r & "$hdnDblVerifReq") = "Y")
        check("rdBtn_Controlled", Function(r) page.Value(r & "$hdnControlledDrug") = "Y")
        ' DateTime.Now is read at assertion time, so a dose whose time falls between rendering and
        ' checking still counts as pending.
        check("rdBtn_Pending", Function(r) page.Value(r & "$hdnGiven") = "N" AndAlso page.Scheduled(r) <= DateTime.Now)
        check("rdBtn_ListAll", Function(r) page.Value(r & "$hdnGiven") = "N" AndAlso page.Value(r & "$hdnOmitted") = "")
        ' rdBtn_AllRequest has no rule of its own. The next line proves it also lists given doses,
        ' which the rdBtn_ListAll rule excludes.
        check("rdBtn_AllRequest", Function(r) True)
        Assert.Contains(page.Rows(), Function(r) page.Value(r & "$hdnGiven") = "Y")
        ' Changing only the filter leaves the page without a btSave control, under either its name
        ' or its id.
        Assert.DoesNotContain("name=""btSave""", page.Html)
        Assert.DoesNotContain("id=""btSave""", page.Html)
    End Sub

    <Fact>
    Public Sub MarkGiven_AtScheduledTime_IsSavedAndShownAfterReload()
        Dim page As PageClient = OpenAt(Patient1, "rdBtn_ListAll")
        Dim row As String = page.Row(1, -60)
        Dim scheduled As DateTime = page.Scheduled(row)
        ' ListingEdit only changes hdnGiven on the returned page. Nothing is written until Save,
        ' after which Stored reads the column for that dose number and scheduled time. U01 is the
        ' code saved for nurse1, the default user.
        page.Click(row, "ListingEdit")
        Assert.Equal("Y", page.Value(row & "$hdnGiven"))
        page.Save()
        Assert.Contains("ShowError('Info','Data Saved')", page.Html)
        Assert.Equal("Y", PageClient.Stored("ptc_given", 1, scheduled))
        Assert.Equal("U01", PageClient.Stored("given_uscode", 1, scheduled))

        ' A new client is used so the check reads the database. rdBtn_AllRequest is needed because
        ' rdBtn_ListAll hides doses already given.
        page = OpenAt(Patient1, "rdBtn_AllRequest")
        Dim reloaded As String = page.Rows().First(Function(r) page.Value(r & "$hdnPdcSlno") = "1" AndAlso page.Scheduled(r) = scheduled)
        Assert.Equal("Y", page.Value(reloaded & "$hdnGiven"))
    End Sub

    <Fact>
    Public Sub MarkGiven_AtPickedTime_StoresThatTime()
        Dim page As PageClient = OpenAt(Patient2, "rdBtn_ListAll")
        Dim row As String = page.Row(7, -40)
        Dim scheduled As DateTime = page.Scheduled(row)
        ' The picked time is 25 minutes after the schedule, written in PageClient.DateFormat with
        ' the invariant culture. It is posted into both txtGivenTime and hdnAltTime. For a
        ' 10:00:00 dose the stored given_time reads that day at 10:25:00 in yyyy-MM-dd HH:mm:ss
        ' form.
        Dim picked As String = scheduled.AddMinutes(25).ToString(PageClient.DateFormat, CultureInfo.InvariantCulture)
        page.Save(row & "$txtGivenTime", picked, row & "$hdnAltTime", picked)
        Assert.Contains("Data Saved", page.Html)
        Assert.Equal(scheduled.AddMinutes(25).ToString("yyyy-MM-dd HH:mm:ss"), PageClient.Stored("given_time", 7, scheduled))
    End Sub

    <Fact>
    Public Sub MarkGiven_MoreThanTheStationsHoursEarly_IsRefused()
        Dim page As PageClient = OpenAt(Patient1, "rdBtn_ListAll")
        ' Of the serial-1 doses, only this one is picked with a positive 90. The page refuses the
        ' marking, nothing is saved, and hdnGiven stays N.
        Dim row As String = page.Row(1, 90)
        page.Click(row, "ListingEdit")
        Assert.Contains("Permission Denied, Marking Done Before Scheduled Time", page.Html)
        Assert.Equal("N", page.Value(row & "$hdnGiven"))
    End Sub

    <Fact>
    Public Sub UnMark_WithinTheHospitalsTimeFrame_IsSaved()
        Dim page As PageClient = OpenAt(Patient2, "rdBtn_OneTime")
        Dim row As String = page.Row(8, -60)
        Dim scheduled As DateTime = page.Scheduled(row)
        ' Dose 8 starts out given. A second ListingEdit click toggles it back to N, and after
        ' saving, Stored returns an empty given_time.
        Assert.Equal("Y", page.Value(row & "$hdnGiven"))
        page.Click(row, "ListingEdit")
        Assert.Equal("N", page.Value(row & "$hdnGiven"))
        page.Save()
        Assert.Equal("N", PageClient.Stored("ptc_given", 8, scheduled))
        Assert.Equal("", PageClient.Stored("given_time", 8, scheduled))
    End Sub

    <Fact>
    Public Sub DoubleVerification_IsRequired_ThenMarksWithTheVerifier()
        Dim page As PageClient = OpenAt(Patient1, "rdBtn_ListAll")
        ' This first click posts no verification fields at all and is refused.
        page.Click(page.Row(2, -30), "ListingEdit")
        Assert.Contains("Medicine Requires Double Verification", page.Html)

        Dim row As String = page.Row(3, -20)
        Dim scheduled As DateTime = page.Scheduled(row)
        ' These fields claim verification by U02 before GetDVUserAuth has been called. The click
        ' is still refused, so the posted fields alone do not satisfy the check.
        Dim verified As String() = {"hidDoubleVerify", "S", row & "$chkDblVerif", "on", row & "$hdnDblVerifChk", "Y", row & "$hdnDblVerifUserCode", "U02"}
        page.Click(row, "ListingEdit", verified)
        Assert.Contains("Medicine Requires Double Verification", page.Html)
        Assert.Equal("N", page.Value(row & "$hdnGiven"))

        ' Only after nurse2's credentials pass GetDVUserAuth, which answers Auth Y and UserCode
        ' U02, does the same post mark the dose.
        Dim answer As String = page.PageMethod("GetDVUserAuth", "nurse2", "nurse2")
        Assert.Contains("<Auth>Y</Auth>", answer)
        Assert.Contains("<UserCode>U02</UserCode>", answer)
        page.Click(row, "ListingEdit", verified)
        Assert.Equal("Y", page.Value(row & "$hdnGiven"))
        ' one verification serves one marking
        Dim other As String = page.Row(2, -30)
        page.Click(other, "ListingEdit", "hidDoubleVerify", "S", other & "$hdnDblVerifChk", "Y", other & "$hdnDblVerifUserCode", "U02")
        Assert.Contains("Medicine Requires Double Verification", page.Html)
        Assert.Equal("N", page.Value(other & "$hdnGiven"))
        ' Saving stores the verifier's code and the check flag next to the marking.
        page.Save()
        Assert.Equal("Y", PageClient.Stored("ptc_given", 3, scheduled))
        Assert.Equal("Y", PageClient.Stored("dbl_verif_chk", 3, scheduled))
        Assert.Equal("U02", PageClient.Stored("dbl_verif_uscode", 3, scheduled))
    End Sub

    <Fact>
    Public Sub GetDVUserAuth_RefusesSignedInUserUserWithoutPermissionAndWrongPassword()
        ' Signed in as nurse2, asking nurse2 to verify is refused as the signed-in user. nurse3
        ' lacks the permission, and a wrong password for nurse1 is an invalid user. The direct
        ' method answers nurse3 with Auth N rather than a message.
        Dim page As PageClient = OpenAt(Patient1, Nothing, "nurse2")
        Assert.Contains("Loged In User cannot Authenticate", page.PageMethod("GetDVUserAuth", "nurse2", "nurse2"))
        Assert.Contains("Permission Denied", page.PageMethod("GetDVUserAuth", "nurse3", "nurse3"))
        Assert.Contains("Invalid User", page.PageMethod("GetDVUserAuth", "nurse1", "wrong"))
        Assert.Contains("<Auth>N</Auth>", page.PageMethod("GetDVUserAuthDirect", "nurse3", "nurse3"))
    End Sub

    <Fact>
    Public Sub UserVerification_SavesTheVerifiedUserAsMarker()
        Dim page As PageClient = OpenAt(Patient2 & "&UserVer=Y", "rdBtn_ListAll")
        ' UserVer=Y reaches the browser as the script variable sUserVer.
        Assert.Contains("var sUserVer = 'Y';", page.Html)
        Dim answer As String = page.PageMethod("GetDVUserAuthDirect", "nurse2", "nurse2")
        Assert.Contains("<UserCode>U02</UserCode>", answer)
        Dim row As String = page.Row(7, -10)
        Dim scheduled As DateTime = page.Scheduled(row)
        ' U02 has just verified through GetDVUserAuthDirect, so the marker posted for this dose is
        ' kept.
        page.Click(row, "ListingEdit", row & "$hdnMarkedUser", "BEN JOSEPH", row & "$hdnMarkedUserCode", "U02")
        ' a user who did not verify is not taken from the form
        Dim other As String = page.Row(7, -25)
        Dim otherScheduled As DateTime = page.Scheduled(other)
        page.Click(other, "ListingEdit", other & "$hdnMarkedUser", "CARA D'SOUZA", other & "$hdnMarkedUserCode", "U03")
        page.Save()
        Assert.Equal("Y", PageClient.Stored("ptc_given", 7, scheduled))
        Assert.Equal("U02", PageClient.Stored("given_uscode", 7, scheduled))
        ' For the dose whose posted marker U03 never verified, the signed-in user's U01 is stored
        ' instead.
        Assert.Equal("U01", PageClient.Stored("given_uscode", 7, otherScheduled))
    End Sub

    <Fact>
    Public Sub Reject_WithReason_IsSaved()
        Dim page As PageClient = OpenAt(Patient1, "rdBtn_ListAll")
        Dim row As String = page.Row(4, -120)
        Dim scheduled As DateTime = page.Scheduled(row)
        ' Rejecting sets hdnGiven to R. The saved reason goes to given_remarks, the same column
        ' used for omissions and plain remarks.
        page.Click(row, "RejectedBtn", row & "$txtAreaRemarks", "Patient refused")
        Assert.Equal("R", page.Value(row & "$hdnGiven"))
        page.Save()
        Assert.Equal("R", PageClient.Stored("ptc_given", 4, scheduled))
        Assert.Equal("U01", PageClient.Stored("rejected_uscode", 4, scheduled))
        Assert.Equal("Patient refused", PageClient.Stored("given_remarks", 4, scheduled))
    End Sub

    <Fact>
    Public Sub Omit_WithReason_IsSaved()
        Dim page As PageClient = OpenAt(Patient2, "rdBtn_ListAll")
        Dim row As String = page.Row(6, -50)
        Dim scheduled As DateTime = page.Scheduled(row)
        ' Omitting leaves hdnGiven alone and sets hdnOmitted instead, which is saved as ptc_omit.
        page.Click(row, "BtnOmit", row & "$txtAreaRemarks", "Nil by mouth")
        Assert.Equal("Y", page.Value(row & "$hdnOmitted"))
        page.Save()
        Assert.Equal("Y", PageClient.Stored("ptc_omit", 6, scheduled))
        Assert.Equal("U01", PageClient.Stored("omit_uscode", 6, scheduled))
        Assert.Equal("Nil by mouth", PageClient.Stored("given_remarks", 6, scheduled))
    End Sub

    <Fact>
    Public Sub RejectAndOmit_WithoutReason_AreRefused()
        Dim page As PageClient = OpenAt(Patient1, "rdBtn_ListAll")
        Dim row As String = page.Row(1, 30)
        ' Both buttons are clicked without txtAreaRemarks, and each refusal is matched by its
        ' exact message text. A dose that is not omitted carries an empty hdnOmitted, not N.
        page.Click(row, "RejectedBtn")
        Assert.Contains("Rejected Reason/Remarks is mandatory", page.Html)
        Assert.Equal("N", page.Value(row & "$hdnGiven"))
        page.Click(row, "BtnOmit")
        Assert.Contains("Omited Reason/Remarks is mandatory", page.Html)
        Assert.Equal("", page.Value(row & "$hdnOmitted"))
    End Sub

    <Fact>
    Public Sub Remark_OnGivenDose_IsSaved()
        Dim page As PageClient = OpenAt(Patient1, "rdBtn_SOS")
        Dim row As String = page.Row(5, -240)
        Dim scheduled As DateTime = page.Scheduled(row)
        ' No button is clicked here. The remark is saved because hdnChkChangeRemark is posted as Y
        ' alongside the text.
        page.Save(row & "$txtAreaRemarks", "Settled after dose", row & "$hdnChkChangeRemark", "Y")
        Assert.Contains("Data Saved", page.Html)
        Assert.Equal("Settled after dose", PageClient.Stored("given_remarks", 5, scheduled))
    End Sub

    <Fact>
    Public Sub Save_ChecksGivenTimeDateFormatAndEmptyList()
        Dim page As PageClient = OpenAt(Patient1, "rdBtn_ListAll")
        Dim pending As String = page.Row(1, 300)
        ' A remark on a pending dose with no given time is refused. The remark is not stored
        ' either, so given_remarks stays empty.
        page.Save(pending & "$txtAreaRemarks", "Check later")
        Assert.Contains("ShowError('Error','Enter Given Time')", page.Html)
        Assert.Equal("", PageClient.Stored("given_remarks", 1, page.Scheduled(pending)))

        page = OpenAt(Patient1, "rdBtn_SOS")
        ' Month 31 cannot be parsed whichever order day and month are read in, so the date format
        ' error is raised.
        page.Save(page.Row(5, -240) & "$hdnAltTime", "31/31/2026 10:00:00 AM")
        Assert.Contains("Invalid Date Time Format", page.Html)

        page = OpenAt(Patient2, "rdBtn_Controlled")
        ' Saving patient 2 from the rdBtn_Controlled view with nothing clicked is refused because
        ' there is nothing to mark.
        page.Save()
        Assert.Contains("Cannot save request. There are no item to mark", page.Html)
    End Sub

    <Fact>
    Public Sub NoSession_SendsToSignInAndBack()
        Dim page As New PageClient(Nothing)
        page.Open(Patient1)
        Assert.Contains("name=""Password""", page.Html)
        ' Without a session the sign-in form is served, and its ReturnUrl is written with
        ' HttpUtility.UrlEncode, which uses lowercase hex. So "/" becomes %2f and "?" becomes %3f,
        ' and the query IpNo=IP0001&Pt_No=PT1001 becomes IpNo%3dIP0001%26Pt_No%3dPT1001, which the
        ' Replace calls rebuild.
        Assert.Contains("ReturnUrl=%2fNS%2fDrugMarking.aspx%3f" & Patient1.Replace("=", "%3d").Replace("&", "%26"), page.Html)
    End Sub
End Class
