Imports Cylaza.Mediware.CAS.Domain
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Business methods for scheduled doses and for the two hour limits the page checks against.
    ''' Each method opens and closes its own connection through DataAccess, and only
    ''' MarkDrugToPatient writes.
    ''' </summary>
    Public Class DrugBLL

        ''' <summary>
        ''' PostgreSQL to_char pattern with a 12-hour clock and an AM/PM marker, so a dose at
        ''' 14:05:09 comes back with the time part 02:05:09 PM. The page parses these strings with
        ''' the .NET pattern "dd/MM/yyyy hh:mm:ss tt", so both have to change together.
        ''' </summary>
        Private Const DateFormat As String = "DD/MM/YYYY HH12:MI:SS AM"

        ''' <summary>
        ''' The scheduled doses of one in-patient, or of every patient of the nursing station when
        ''' sIpNo is empty, in time order, narrowed by sFilter:
        ''' PRESENT today's doses; PENDING due now or earlier and not yet given, rejected or omitted;
        ''' ALL every dose not yet given, rejected or omitted; ALLREQUEST every dose;
        ''' ONETIME one-time prescriptions; SOS as-needed ones; HIGHRISK high-risk drugs;
        ''' CONTROLLED controlled drugs.
        ''' </summary>
        Public Function GetDrugForPatietTodayList(ByVal sOutletCode As String, ByVal sIpNo As String, ByVal sFilter As String) As DataTable
            ' RowSlno is a text row number in the same order as ORDER BY, and the page matches its
            ' Given, Reject and Omit commands against it. An empty @ipno takes every in-patient of
            ' the outlet. The CASE has no branch for ALLREQUEST, so that value, an empty filter
            ' and any unknown one all fall to ELSE TRUE and return every dose. PENDING and PRESENT
            ' use localtimestamp and current_date, which are the database session's clock rather
            ' than the web server's.
            Dim sSql As String =
                "SELECT row_number() OVER (ORDER BY s.ptd_datetime, s.pdc_slno)::text AS ""RowSlno"", p.pdc_slno AS ""PDC_SLNO"", " &
                " to_char(s.ptd_datetime, @fmt) AS ""PTD_DATE"", to_char(s.ptd_datetime, 'DD/MM/YYYY HH24:MI:SS') AS ""PTD_DATE24HRS"", " &
                " ip.pt_no AS ""PtNo"", ip.ip_no AS ""IP_NO"", p.it_code AS ""IT_CODE"", to_char(s.ptd_datetime, @fmt) AS ""PTD_DATETIME"", " &
                " ip.patient_name AS ""PTC_PTNAME"", ip.bed_no AS ""BDC_NO"", i.itc_desc AS ""ITC_DESC"", i.strength AS ""strength"", " &
                " p.dosage AS ""PDN_DOSAGE"", i.uom_desc AS ""UomDesc"", p.frequency AS ""frequency"", p.route_desc AS ""MrRouteDesc"", " &
                " p.remark_desc AS ""RemarkDesc"", p.period_of_days AS ""PeriodOfDays"", p.period_type AS ""PeriodType"", " &
                " s.ptc_given AS ""PTC_GIVEN"", to_char(s.given_time, @fmt) AS ""GivenTime"", to_char(s.given_time, 'DD/MM/YYYY HH24:MI:SS') AS ""GivenTime24"", " &
                " i.high_risk AS ""DblVerifReqed"", i.controlled AS ""ControlledDrug"", s.dbl_verif_chk AS ""DblVerifChk"", " &
                " s.given_remarks AS ""PtcGivenRemarks"", s.dbl_verif_uscode AS ""DblVerifUserCode"", i.category_alias AS ""MCC_ALIAS"", " &
                " to_char(s.rejected_time, @fmt) AS ""PTD_REJECTEDTIME"", s.rejected_uscode AS ""PTC_REJECTEDUSCODE"", s.ptc_omit AS ""PTC_OMIT"", " &
                " to_char(s.omit_time, @fmt) AS ""PTD_OMITTIME"", s.omit_uscode AS ""PTC_OMITUSCODE"", p.sos AS ""PDC_SOS"", i.external_code AS ""EMN_CODE"" " &
                "FROM drug_schedule s JOIN prescription p ON p.pdc_slno = s.pdc_slno " &
                " JOIN item i ON i.it_code = p.it_code JOIN inpatient ip ON ip.ip_no = p.ip_no " &
                "WHERE ip.outlet_code = @outlet AND (@ipno = '' OR ip.ip_no = @ipno) AND CASE @filter " &
                " WHEN 'PRESENT' THEN s.ptd_datetime::date = current_date " &
                " WHEN 'PENDING' THEN s.ptd_datetime <= localtimestamp AND s.ptc_given = 'N' AND s.ptc_omit = 'N' " &
                " WHEN 'ALL' THEN s.ptc_given = 'N' AND s.ptc_omit = 'N' " &
                " WHEN 'ONETIME' THEN p.one_time = 'Y' " &
                " WHEN 'SOS' THEN p.sos = 'Y' " &
                " WHEN 'HIGHRISK' THEN i.high_risk = 'Y' " &
                " WHEN 'CONTROLLED' THEN i.controlled = 'Y' " &
                " ELSE TRUE END " &
                "ORDER BY s.ptd_datetime, s.pdc_slno"
            ' If(…, "") turns Nothing into an empty string, so a missing in-patient number selects
            ' the whole outlet and a missing filter falls to ELSE TRUE. One "fmt" parameter serves
            ' every to_char call.
            Return DataAccess.GetDataTable(sSql, New NpgsqlParameter("fmt", DateFormat), New NpgsqlParameter("outlet", sOutletCode),
                                           New NpgsqlParameter("ipno", If(sIpNo, "")), New NpgsqlParameter("filter", If(sFilter, "")))
        End Function

        ''' <summary>
        ''' Stores every dose of the list in one transaction: given flag, time and user, double
        ''' verification, rejection and omission with their time and user, and the remark.
        ''' </summary>
        Public Function MarkDrugToPatient(ByVal lstDrugs As List(Of DrugMarkingDto)) As Boolean
            ' Every SET expression reads the row as it was before the update. So given_uscode
            ' tests the old ptc_given even though ptc_given is assigned last, and re-saving a dose
            ' already given keeps its first user. A CASE without ELSE yields NULL, so given,
            ' rejection and omission details are cleared whenever the dose leaves that state.
            ' Rejection time and user are kept once set. Omission time and user are stamped only
            ' when @omitold is not 'Y': omit 'Y' with omitold 'N' stamps the current time, while
            ' omit 'Y' with omitold 'Y' keeps the stored values.
            Dim sSql As String =
                "UPDATE drug_schedule SET " &
                " given_time = CASE WHEN @marked = 'Y' THEN COALESCE(@giventime, ptd_datetime) END, " &
                " given_uscode = CASE WHEN @marked <> 'Y' THEN NULL WHEN ptc_given = 'Y' THEN given_uscode ELSE @user END, " &
                " dbl_verif_chk = CASE WHEN @marked = 'Y' AND @dblchk = 'Y' THEN 'Y' ELSE 'N' END, " &
                " dbl_verif_uscode = CASE WHEN @marked = 'Y' AND @dblchk = 'Y' THEN NULLIF(@dbluser, '') END, " &
                " rejected_time = CASE WHEN @marked = 'R' THEN COALESCE(rejected_time, localtimestamp) END, " &
                " rejected_uscode = CASE WHEN @marked = 'R' THEN COALESCE(rejected_uscode, @user) END, " &
                " ptc_omit = CASE WHEN @omit = 'Y' THEN 'Y' ELSE 'N' END, " &
                " omit_time = CASE WHEN @omit = 'Y' AND @omitold <> 'Y' THEN localtimestamp WHEN @omit = 'Y' THEN omit_time END, " &
                " omit_uscode = CASE WHEN @omit = 'Y' AND @omitold <> 'Y' THEN @user WHEN @omit = 'Y' THEN omit_uscode END, " &
                " given_remarks = CASE WHEN @remarkchanged OR @remarks <> '' THEN NULLIF(@remarks, '') ELSE given_remarks END, " &
                " ptc_given = @marked " &
                "WHERE pdc_slno = @slno AND ptd_datetime = @dt"
            ' Used only to write the log when the save fails.
            Dim genFunc As New GenFunction
            Try
                ' One connection and one transaction hold every dose, so a failure on any row
                ' leaves nothing committed. Leaving the Using block without Commit disposes the
                ' transaction, which rolls it back.
                Using oConn As NpgsqlConnection = DataAccess.OpenConnection()
                    Using oTrans As NpgsqlTransaction = oConn.BeginTransaction()
                        For Each oDrug As DrugMarkingDto In lstDrugs
                            ' A fresh command for each dose keeps parameter names from clashing,
                            ' and each command is bound to the shared transaction.
                            Using oCmd As New NpgsqlCommand(sSql, oConn, oTrans)
                                ' A mark of Nothing is saved as "N", which means not given.
                                oCmd.Parameters.AddWithValue("marked", If(oDrug.Marked, "N"))
                                ' GivenTime still at its default (Nothing, i.e. DateTime.MinValue)
                                ' means no other time was entered. It is sent as NULL, so the
                                ' SQL's COALESCE falls back to the scheduled ptd_datetime. CObj
                                ' gives both branches of If the type Object.
                                oCmd.Parameters.AddWithValue("giventime", If(oDrug.GivenTime = Nothing, CObj(DBNull.Value), oDrug.GivenTime))
                                ' A DBNull value carries no type of its own, so the column type is
                                ' set explicitly for the NULL case as well.
                                oCmd.Parameters("giventime").NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Timestamp
                                oCmd.Parameters.AddWithValue("user", If(oDrug.UserCode, ""))
                                oCmd.Parameters.AddWithValue("dblchk", If(oDrug.DblVerifChked, ""))
                                oCmd.Parameters.AddWithValue("dbluser", If(oDrug.DblVerifUserCode, ""))
                                oCmd.Parameters.AddWithValue("omit", If(oDrug.Omit, ""))
                                oCmd.Parameters.AddWithValue("omitold", If(oDrug.OmitOld, ""))
                                ' Passed as a boolean so the SQL can test @remarkchanged directly.
                                ' When it is true, an empty remark clears given_remarks through
                                ' NULLIF. When it is false, an empty remark keeps the stored one
                                ' and a non-empty remark still replaces it.
                                oCmd.Parameters.AddWithValue("remarkchanged", oDrug.RemarkChanged)
                                ' Trimmed first, so a remark made only of spaces counts as empty.
                                oCmd.Parameters.AddWithValue("remarks", If(oDrug.PtcGivenRemarks, "").Trim)
                                oCmd.Parameters.AddWithValue("slno", oDrug.DrgMrkSlno)
                                ' The scheduled time and slno together form the row key. A value
                                ' that matches no row updates zero rows without raising an
                                ' exception.
                                oCmd.Parameters.AddWithValue("dt", oDrug.dateTime)
                                oCmd.Parameters("dt").NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Timestamp
                                oCmd.ExecuteNonQuery()
                            End Using
                        Next
                        ' Reached only when every dose in the list has been updated.
                        oTrans.Commit()
                    End Using
                End Using
                Return True
            Catch ex As Exception
                ' Any exception, from opening the connection up to Commit, is logged and turned
                ' into False. The page then shows its own error message and keeps the rows as
                ' posted.
                genFunc.AddToLogFile("Method : MarkDrugToPatient , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function

        ''' <summary>Hours after a dose in which the hospital lets a nurse un-mark it.</summary>
        Public Function CheckNursesTimeToMarkDrug(ByVal sHoCode As String) As Integer
            ' Reads the hospital_settings row for the hospital code. No row gives Nothing and so
            ' 0, and the page replaces 0 or less with 10000 hours.
            Dim oHours As Object = DataAccess.GetScalar("SELECT nurse_mark_hours FROM hospital_settings WHERE ho_code = @ho", New NpgsqlParameter("ho", If(sHoCode, "")))
            Return If(oHours Is Nothing, 0, CInt(oHours))
        End Function

        ''' <summary>Hours before a dose from which the nursing station lets it be marked.</summary>
        Public Function CheckDrugmarkHrs(ByVal sOutletCode As String) As Integer
            ' Same lookup for the nursing station's hours; a 0 from a missing row also becomes
            ' 10000 in the page's checks.
            Dim oHours As Object = DataAccess.GetScalar("SELECT drug_mark_hours FROM nursing_station WHERE outlet_code = @outlet", New NpgsqlParameter("outlet", If(sOutletCode, "")))
            Return If(oHours Is Nothing, 0, CInt(oHours))
        End Function

        ''' <summary>Whether the user may double-verify a dose.</summary>
        Public Function ChkUserPermission(ByVal sUserCode As String) As Boolean
            ' CStr of Nothing is Nothing, and VB string comparison treats Nothing as an empty
            ' string, so an unknown user code yields False. Only the exact value "Y" grants the
            ' permission.
            Return CStr(DataAccess.GetScalar("SELECT dbl_verif_permission FROM app_user WHERE user_code = @user", New NpgsqlParameter("user", sUserCode))) = "Y"
        End Function
    End Class
End Namespace
