Imports System.Configuration
Imports System.Data
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Holds one connection string for the lists and saves of EMR access requests, and opens a new
    ''' PostgreSQL connection on each call.
    ''' </summary>
    Public Class MRD_EmrRequestApprovalBLL

        ''' <summary>
        ''' Read when the object is built, so a missing "CAS" entry fails at New rather than at the
        ''' first query.
        ''' </summary>
        Private ReadOnly _connectionString As String = ConfigurationManager.ConnectionStrings("CAS").ConnectionString

        ''' <summary>
        ''' Lists the hospital's EMR access requests dated from fromDate to toDate, both included:
        ''' pending ones when flag is "N", approved ones when it is "Y".
        ''' </summary>
        Public Function GetEmrRequestList(ByVal fromDate As DateTime, ByVal toDate As DateTime, ByVal flag As String, ByVal hoCode As String) As DataTable
            Dim dtReq As New DataTable
            Using con As New NpgsqlConnection(_connectionString)
                ' Quoted aliases keep their upper- and mixed-case names, since PostgreSQL folds
                ' unquoted names to lower case. Callers read columns such as "ERN_SLNO" by these
                ' names. The order puts older request dates first, so two requests from two days
                ' ago and today list as 3,1,2.
                Dim cmd As New NpgsqlCommand("SELECT r.ern_slno AS ""ERN_SLNO"", r.pt_no, p.pt_name AS ""ptName"", p.pt_sex AS ""ptSex"", p.pt_age AS ""ptAge"", " &
                    "r.erd_reqdate AS ""ERD_ReqDATE"", r.duration AS ""Duration"", r.do_code AS ""Do_code"", d.doc_name, r.erc_reqreason AS ""ERC_REQREASON"", r.erc_approvedate AS ""ERC_APPROVEDATE"" " &
                    "FROM emr_request r JOIN patient p ON p.pt_no = r.pt_no JOIN doctor d ON d.do_code = r.do_code " &
                    "WHERE r.ho_code = @hocode AND r.erc_approved = @flag AND r.erd_reqdate BETWEEN @fromdate AND @todate ORDER BY r.erd_reqdate, r.ern_slno", con)
                cmd.Parameters.AddWithValue("hocode", hoCode)
                cmd.Parameters.AddWithValue("flag", flag)
                ' .Date drops the time of day, and the Date type sends only the day, so BETWEEN
                ' takes in both whole end days.
                cmd.Parameters.AddWithValue("fromdate", NpgsqlTypes.NpgsqlDbType.Date, fromDate.Date)
                cmd.Parameters.AddWithValue("todate", NpgsqlTypes.NpgsqlDbType.Date, toDate.Date)
                Dim da As New NpgsqlDataAdapter(cmd)
                ' Fill opens the closed connection itself and closes it again, which is why no
                ' Open call comes before it.
                da.Fill(dtReq)
            End Using
            Return dtReq
        End Function

        ''' <summary>
        ''' Approves (flag "Y") or cancels the approval of (flag "N") the listed requests of the
        ''' hospital in one transaction. Returns True when it saved any, False when none matched.
        ''' </summary>
        Public Function SaveEmrRequest(ByVal lstEmrrequest As List(Of MRD_EmrRequestApprovalDto), ByVal flag As String, ByVal userCode As String, ByVal hoCode As String) As Boolean
            Dim intSaved As Integer = 0
            Using con As New NpgsqlConnection(_connectionString)
                con.Open()
                ' If any update throws, Commit is never reached and disposing the transaction
                ' rolls back the updates already made, so a list is saved whole or not at all.
                Using trn As NpgsqlTransaction = con.BeginTransaction()
                    For Each objReq As MRD_EmrRequestApprovalDto In lstEmrrequest
                        ' The "<> @flag" test skips rows already in the target state, so they add
                        ' nothing to the count. Approving an approved request returns False. With
                        ' flag "N" both CASE expressions have no ELSE, so cancelling clears the
                        ' approval date and the approving user to NULL.
                        Dim cmd As New NpgsqlCommand("UPDATE emr_request SET erc_approved = @flag, " &
                            "erc_approvedate = CASE WHEN @flag = 'Y' THEN now() END, erc_approveuser = CASE WHEN @flag = 'Y' THEN @usercode END " &
                            "WHERE ern_slno = @slno AND pt_no = @ptno AND ho_code = @hocode AND erc_approved <> @flag", con, trn)
                        cmd.Parameters.AddWithValue("flag", flag)
                        cmd.Parameters.AddWithValue("usercode", userCode)
                        cmd.Parameters.AddWithValue("slno", CInt(objReq.ErnSlno))
                        cmd.Parameters.AddWithValue("ptno", objReq.PatientNo)
                        cmd.Parameters.AddWithValue("hocode", hoCode)
                        ' Sums the rows changed by each request. Ticking 3 and 2 while both are
                        ' pending gives 1 + 1 = 2.
                        intSaved += cmd.ExecuteNonQuery()
                    Next
                    trn.Commit()
                End Using
            End Using
            Return intSaved > 0
        End Function

    End Class

End Namespace
