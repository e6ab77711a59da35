Imports Cylaza.Mediware.CAS.Domain
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Reads and writes lab results. A string argument that filters a list lists all when it is "".</summary>
    Public Class LabResultBLL
        ''' <summary>The header of one test of a bill: patient, bill, sample and the minutes since the sample was collected.</summary>
        Public Function GetPatientInfoForResEntStl(ByVal bmcSlno As String, ByVal pdSubCode As String, ByVal bmcCnt As String) As DataTable
            ' The lateral subquery works out, once per row, the whole minutes since collection and
            ' the age on the bill date. Integer / and % split the minutes, so 135 gives '2 Hrs 15
            ' Mins', while actelapsetime keeps 135 for comparing with pdn_duration. That duration
            ' comes from the sub-procedure s, not from the main procedure m. A null collection
            ' time makes elapsetime null, because || with NULL is NULL.
            Return Db.Query("select b.bm_no, b.bmd_date, p.pt_no, p.sac_alias, p.ptc_name, b.bmc_ipop, p.ptc_sex, b.doc_name, t.smc_slno," &
                " e.minutes / 60 || ' Hrs ' || e.minutes % 60 || ' Mins' as elapsetime, e.minutes as actelapsetime, s.pdn_duration, t.tsc_worklistno," &
                " date_part('year', e.age)::int as ptn_yearage, date_part('month', e.age)::int as ptn_monthage, date_part('day', e.age)::int as ptn_dayage," &
                " m.pdc_desc as mainprocedure" &
                " from testresult t join bill b on b.bmc_slno = t.bmc_slno join patient p on p.pt_no = b.pt_no" &
                " join lab_procedure m on m.pd_code = t.pd_code join lab_procedure s on s.pd_code = t.tsc_pdcodesub" &
                " cross join lateral (select floor(extract(epoch from now() - t.tsd_colltime) / 60)::int as minutes, age(b.bmd_date, p.ptd_dob) as age) e" &
                " where t.bmc_slno = @p0 and t.tsc_pdcodesub = @p1 and t.bmc_cnt = @p2", bmcSlno, pdSubCode, bmcCnt)
        End Function

        Public Function GetDefaultLabTechnician(ByVal userCode As String) As DataTable
            ' An unknown user, or one without a technician, gives an empty table.
            Return Db.Query("select l.lt_code, l.ltc_desc from users u join lab_technician l on l.lt_code = u.lt_code where u.user_code = @p0", userCode)
        End Function

        Public Function GetLabTechnician(ByVal ltCode As String, ByVal ltDesc As String) As DataTable
            ' An empty ltCode makes the first test true and so drops the code filter. The name is
            ' a case-insensitive contains-match, so 'cel' finds 'Celine Mathew' and '' matches
            ' every non-null name.
            Return Db.Query("select lt_code, ltc_desc from lab_technician where (@p0 = '' or lt_code = @p0) and ltc_desc ilike @p1 order by ltc_desc", ltCode, "%" & ltDesc & "%")
        End Function

        Public Function GetSpecimens(ByVal smcDesc As String) As DataTable
            Return Db.Query("select sm_code, smc_desc from specimen where smc_desc ilike @p0 order by smc_desc", "%" & smcDesc & "%")
        End Function

        Public Function GetAntibiotics(ByVal abcDesc As String) As DataTable
            Return Db.Query("select ab_code, abc_desc from antibiotic where abc_desc ilike @p0 order by abc_desc", "%" & abcDesc & "%")
        End Function

        Public Function GetLabParameter(ByVal hoCode As String, ByVal lbCode As String) As LABParameterSettingDTO
            Dim setting As New LABParameterSettingDTO
            Dim table As DataTable = Db.Query("select worklist_required, sc_required from lab_parameter where ho_code = @p0 and lb_code = @p1", hoCode, lbCode)
            ' With no row, both properties keep the default Char, which is neither 'Y' nor 'N'.
            ' With several rows, only the first is read, in no set order.
            If table.Rows.Count > 0 Then
                setting.WorkListRequired = CChar(table.Rows(0)("worklist_required"))
                setting.SCRequired = CChar(table.Rows(0)("sc_required"))
            End If
            Return setting
        End Function

        ''' <summary>The stored antibiotics of the test's microscopy result, as rows of the page's antibiotics table.</summary>
        Public Function GetAntibioticsForResult(ByVal bmcSlno As String, ByVal bmcCnt As String, ByVal pdSubCode As String, ByVal status As Char) As DataTable
            ' The constants Saved = 1 and Removed = 0 mark each loaded row as stored and not
            ' deleted, which are the flags SaveMicroscopyResultEntry acts on. status is not read.
            Return Db.Query("select a.abc_desc as AntbioticsName, a.ab_code as AntbioticsCode, x.mra_doze as Doze, x.mra_duration as Duration, 1 as Saved, 0 as Removed" &
                " from microscopy_antibiotic x join microscopy_result r on r.mrc_slno = x.mrc_slno join antibiotic a on a.ab_code = x.ab_code" &
                " where r.bmc_slno = @p0 and r.bmc_cnt = @p1 and r.tsc_pdcodesub = @p2 order by x.mra_slno", bmcSlno, bmcCnt, pdSubCode)
        End Function

        ''' <summary>The test's microscopy result with its hide and check flags; no row before the first save.</summary>
        Public Function GetMicroscopyMaster(ByVal bmcSlno As String, ByVal bmcCnt As String, ByVal pdSubCode As String, ByVal status As Char) As DataTable
            Return Db.Query("select r.mrc_labno, r.mrc_preliminary, r.mrc_diagnosis, r.preliminary_date, r.mrd_colldate, r.mrd_receipt, r.clinical_detl," &
                " r.mrc_report, r.mrc_opinion, r.mrc_site, r.sm_code, r.mrc_done, r.mrc_slno, t.tsc_resulthide, t.tsc_checked" &
                " from microscopy_result r join testresult t on t.bmc_slno = r.bmc_slno and t.bmc_cnt = r.bmc_cnt and t.tsc_pdcodesub = r.tsc_pdcodesub" &
                " where r.bmc_slno = @p0 and r.bmc_cnt = @p1 and r.tsc_pdcodesub = @p2", bmcSlno, bmcCnt, pdSubCode)
        End Function

        ''' <summary>Stores the result, its antibiotics and the test's flags, and marks the test's result entered.
        ''' A result already verified (check flag Y) is left alone: ReturnStatus "C" with the test's name.</summary>
        Public Function SaveMicroscopyResultEntry(ByVal result As MicroscopyResult) As MicroscopyResult
            ' Any exception, such as a missing test row at Rows(0), is logged and gives 'E'.
            ' Disposing the uncommitted transaction rolls back what was already written, so no
            ' partial result stays.
            Try
                Using con As NpgsqlConnection = Db.Open(), tran As NpgsqlTransaction = con.BeginTransaction()
                    ' Every Db call gets this connection and so runs in the transaction. for
                    ' update of t locks the test row until the transaction ends, so saves of one
                    ' test run one at a time and the verified check cannot go stale.
                    Dim test As DataTable = Db.Query(con, "select t.tsc_checked, p.pdc_desc from testresult t join lab_procedure p on p.pd_code = t.tsc_pdcodesub" &
                        " where t.bmc_slno = @p0 and t.bmc_cnt = @p1 and t.tsc_pdcodesub = @p2 for update of t", result.BillNo, result.BmcCnt, result.PdCode)
                    If test.Rows(0)("tsc_checked").ToString = "Y" Then
                        ' Nothing has been written yet, so the stored result stays as it was.
                        result.ReturnStatus = "C"
                        result.ReturnRemark = test.Rows(0)("pdc_desc").ToString
                        Return result
                    End If

                    ' One array serves both statements. Positions 0 to 17 fill the insert's
                    ' columns, and 18 is Slno, read only by the update's where; the update
                    ' therefore leaves the row's bill, count and sub-procedure unchanged.
                    Dim fields() As Object = {result.LabNo, result.ReceivedDate, result.ClinicalReceivedDate, result.ProvisionalReceivedDate, result.SpecimenCode,
                        result.Site, result.ClinicalData, result.ProvisionalDiagnosis, result.PreliminaryReport, result.FinalReport, result.Opinion, result.EntryDone,
                        result.MultiHospitalCode, result.UserCode, result.OuCode, result.BillNo, result.BmcCnt, result.PdCode, result.Slno}
                    If result.Mode = "Save" Then
                        ' The new key from ExecuteScalar goes into Slno before the antibiotic
                        ' loops use it as @p0, and it goes back to the caller.
                        result.Slno = CInt(Db.Execute(con, "insert into microscopy_result (mrc_labno, mrd_colldate, preliminary_date, mrd_receipt, sm_code, mrc_site," &
                            " clinical_detl, mrc_diagnosis, mrc_preliminary, mrc_report, mrc_opinion, mrc_done, ho_code, mrc_user, ou_code, bmc_slno, bmc_cnt, tsc_pdcodesub)" &
                            " values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17) returning mrc_slno", fields))
                    Else
                        Db.Execute(con, "update microscopy_result set mrc_labno = @p0, mrd_colldate = @p1, preliminary_date = @p2, mrd_receipt = @p3, sm_code = @p4," &
                            " mrc_site = @p5, clinical_detl = @p6, mrc_diagnosis = @p7, mrc_preliminary = @p8, mrc_report = @p9, mrc_opinion = @p10, mrc_done = @p11," &
                            " ho_code = @p12, mrc_user = @p13, ou_code = @p14 where mrc_slno = @p18", fields)
                    End If

                    ' And evaluates both sides but gives the same result as AndAlso here. Only
                    ' rows that were stored and then removed are deleted; a removed new row has
                    ' nothing to delete.
                    For Each antibiotic As Antibiotics In result.ListOfAntibiotics.Where(Function(a) a.Saved And a.Removed)
                        Db.Execute(con, "delete from microscopy_antibiotic where mrc_slno = @p0 and ab_code = @p1", result.Slno, antibiotic.AntibioticCode)
                    Next
                    ' Kept rows are updated when stored and inserted when new, matched on result
                    ' key and antibiotic code. Deletes run first, so a removed stored row plus a
                    ' new row for the same antibiotic end as one fresh row.
                    For Each antibiotic As Antibiotics In result.ListOfAntibiotics.Where(Function(a) Not a.Removed)
                        Db.Execute(con, If(antibiotic.Saved,
                            "update microscopy_antibiotic set mra_doze = @p2, mra_duration = @p3 where mrc_slno = @p0 and ab_code = @p1",
                            "insert into microscopy_antibiotic (mrc_slno, ab_code, mra_doze, mra_duration) values (@p0, @p1, @p2, @p3)"),
                            result.Slno, antibiotic.AntibioticCode, antibiotic.Doze, antibiotic.Duration)
                    Next

                    ' tsc_checked 'Y' makes the check above refuse every later save. tsc_entered =
                    ' 'Y' is what GetResultVerification and GetSelectedResultForTempPrint filter
                    ' on, so the test appears there only after a save.
                    Db.Execute(con, "update testresult set tsc_resulthide = @p3, tsc_checked = @p4, tsc_entered = 'Y' where bmc_slno = @p0 and bmc_cnt = @p1 and tsc_pdcodesub = @p2",
                        result.BillNo, result.BmcCnt, result.PdCode, result.HideResult, result.ProvisionalResult)
                    tran.Commit()
                    result.ReturnStatus = "T"
                End Using
            Catch ex As Exception
                Call New GenFunction().AddToLogFile("Method : SaveMicroscopyResultEntry , Exception: " & ex.Message, ex, "", "")
                result.ReturnStatus = "E"
            End Try
            Return result
        End Function

        ''' <summary>The entered results of the lab for the bill, narrowed by the SQL criteria, which names the table testresult.
        ''' The remaining arguments narrow the list on other screens; this one passes them empty.</summary>
        Public Function GetResultVerification(ByVal sampleNo As String, ByVal lbCode As String, ByVal criteria As String, ByVal hoCode As String, ByVal bmcSlno As String,
                                              ByVal ptNo As String, ByVal pending As Boolean, ByVal printed As Boolean, ByVal verified As Boolean, ByVal orderBy As String) As DataTable
            ' criteria is joined into the SQL text rather than bound, so it must be SQL that can
            ' follow the where clause, such as 'and ...', and must name the table as testresult.
            ' sampleNo, ptNo, pending, printed, verified and orderBy are not read, and rows come
            ' in no set order.
            Return Db.Query("select testresult.tsc_printed, testresult.tsc_resulthide, testresult.bmc_slno, testresult.bmc_cnt, b.bm_no, testresult.pd_code," &
                " testresult.tsc_pdcodesub, testresult.pdc_testreptype as pdc_reptype, p.pg_code, testresult.smc_slno" &
                " from testresult join bill b on b.bmc_slno = testresult.bmc_slno join lab_procedure p on p.pd_code = testresult.tsc_pdcodesub" &
                " where testresult.tsc_entered = 'Y' and testresult.lb_code = @p0 and b.ho_code = @p1 and testresult.bmc_slno = @p2 " & criteria, lbCode, hoCode, bmcSlno)
        End Function

        ''' <summary>The entered results of the bill.</summary>
        Public Function GetSelectedResultForTempPrint(ByVal bmcSlno As String) As DataTable
            ' Unlike GetResultVerification, there is no lab or hospital filter, tsc_resulthide is
            ' renamed tsc_resulthideparam and pdc_testreptype keeps its name, so the two tables'
            ' columns differ.
            Return Db.Query("select t.tsc_printed, t.tsc_resulthide as tsc_resulthideparam, t.bmc_slno, t.bmc_cnt, b.bm_no, t.pd_code, t.tsc_pdcodesub," &
                " t.pdc_testreptype, p.pg_code, t.smc_slno from testresult t join bill b on b.bmc_slno = t.bmc_slno join lab_procedure p on p.pd_code = t.tsc_pdcodesub" &
                " where t.tsc_entered = 'Y' and t.bmc_slno = @p0 order by t.bmc_cnt", bmcSlno)
        End Function
    End Class
End Namespace
