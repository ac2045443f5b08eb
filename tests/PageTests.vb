Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Each job of the approval page, through nginx, fastcgi-mono-server4 and PostgreSQL as the start
''' script runs them, posting the form as the page renders it.
''' </summary>
Public Class PageTests

    ''' <summary>
    ''' A new Site for each test has an empty cookie jar, so each test starts signed out.
    ''' </summary>
    Private ReadOnly _site As New Site

    Public Sub New()
        Site.ResetDatabase()
    End Sub

    Private Shared Function Today(Optional ByVal days As Integer = 0) As Date
        Return Date.Today.AddDays(days)
    End Function

    <Fact>
    Public Sub VisitWithoutSignInEndsAtSignInAndAfterSigningInThePageOpens()
        ' Open follows the redirect made by CheckSession and returns the path where it ended.
        Assert.Equal("/Login.aspx", _site.Open(Site.PageUrl))
        _site.SignIn("MRD01", "H01")
        Assert.Contains("id=""btnSave1""", _site.Html)
    End Sub

    <Fact>
    Public Sub OpenSignedInShowsTodayRequestedAndApprove()
        _site.SignIn("MRD01", "H01")
        Dim strToday As String = Date.Now.ToString("dd/MM/yyyy")
        ' With no postback yet, both date boxes hold today in dd/MM/yyyy.
        Assert.Equal(strToday, Site.Attribute(Regex.Match(_site.Html, "<input name=""txtReqFrom""[^>]*>").Value, "value"))
        Assert.Equal(strToday, Site.Attribute(Regex.Match(_site.Html, "<input name=""txtReqTo""[^>]*>").Value, "value"))
        Assert.Contains("checked", Regex.Match(_site.Html, "<input [^>]*id=""optReq""[^>]*>").Value)
        Assert.Equal("Approve", Site.Attribute(Regex.Match(_site.Html, "<input [^>]*id=""btnSave1""[^>]*>").Value, "value"))
    End Sub

    <Fact>
    Public Sub ShowRequestedListsThePendingRequestsOfTheHospital()
        _site.SignIn("MRD01", "H01")
        _site.Show(Today(-2), Today(), "optReq")
        Assert.Equal("3,1,2", _site.Rows("Rptrpatientlist"))
        ' Takes the second data row, request 1, and folds whitespace so the pattern can match
        ' across cells. The pattern checks the running index, that the "<discharge>" reason is
        ' HTML-encoded in both the title and the cell, and the tick box at the end.
        Dim strRow As String = Regex.Replace(Regex.Matches(_site.Html, "<tr class=""RwData"".*?</tr>", RegexOptions.Singleline)(1).Value, "\s+", " ")
        Assert.Matches("<td class=""tblRwIndx""> 2 </td> <td[^>]*> " & Today().ToString("dd/MM/yyyy") & " </td> <td[^>]*> 2 Days </td> <td[^>]*> Dr. Ravi Menon </td> " &
                       "<td[^>]*title='Review of old &lt;discharge&gt; summary'> Review of old &lt;discharge&gt; summary </td> <td id=""[^""]*ptno[^""]*""[^>]*> P1001 <input [^>]*> </td> " &
                       "<td[^>]*> Anil Kumar </td> <td[^>]*> Male </td> <td[^>]*> 54 </td> <td[^>]*> <input [^>]*type=""checkbox""", strRow)
    End Sub

    <Fact>
    Public Sub ShowApprovedListsTheApprovedRequestsWithTheirApprovalDate()
        _site.SignIn("MRD01", "H01")
        _site.Show(Today(-10), Today(), "optAprv")
        ' The approved view fills only RptrAprovecancel, so the pending repeater renders no rows.
        Assert.Equal("", _site.Rows("Rptrpatientlist"))
        Assert.Equal("4", _site.Rows("RptrAprovecancel"))
        ' Request 4 was made five days ago with a duration of one day and approved four days ago,
        ' so its row shows Today(-5), "1 Day" and Today(-4).
        Assert.Matches("<td> " & Today(-5).ToString("dd/MM/yyyy") & " </td> <td> 1 Day </td> <td> " & Today(-4).ToString("dd/MM/yyyy") & " </td> <td> Dr. Susan Thomas </td>", Regex.Replace(_site.Html, "\s+", " "))
        ' The button label follows the chosen option: "Approve" for pending, "Cancel Approval" for
        ' approved.
        Assert.Equal("Cancel Approval", Site.Attribute(Regex.Match(_site.Html, "<input [^>]*id=""btnSave1""[^>]*>").Value, "value"))
    End Sub

    <Fact>
    Public Sub ShowWarnsOfBlankOrReversedDatesAndListsNothing()
        _site.SignIn("MRD01", "H01")
        ' Only the from box is blanked. The other fields keep the values the page rendered.
        _site.PostBack("btnShow", New Dictionary(Of String, String) From {{"txtReqFrom", ""}})
        Assert.Equal("ShowError('Warning','From date cannot be blank')", _site.Messages())
        _site.PostBack("btnShow", New Dictionary(Of String, String) From {{"txtReqFrom", Today().ToString("dd/MM/yyyy")}, {"txtReqTo", ""}})
        Assert.Equal("ShowError('Warning','To date cannot be blank')", _site.Messages())
        ' From today back to two days ago is reversed, so the page warns and lists nothing.
        _site.Show(Today(), Today(-2), "optReq")
        Assert.Equal("ShowError('Warning','To date must be greater than from date')", _site.Messages())
        Assert.Equal("", _site.Rows("Rptrpatientlist"))
    End Sub

    <Fact>
    Public Sub ApproveMovesTheTickedRowsToTheApprovedList()
        ' Signs in as MRD05 so the database check below can tell this save's user from the seed
        ' data's.
        _site.SignIn("MRD05", "H01")
        _site.Show(Today(-2), Today(), "optReq")
        _site.Save("Rptrpatientlist", "3", "2")
        Assert.Equal("ShowSuccess();", _site.Messages())
        ' After the save the page lists again, so only request 1 is left pending.
        Assert.Equal("1", _site.Rows("Rptrpatientlist"))
        Assert.Equal("2", Site.Scalar("SELECT count(*) FROM emr_request WHERE ern_slno IN (2, 3) AND erc_approved = 'Y' AND erc_approveuser = 'MRD05'"))
        _site.Show(Today(-2), Today(), "optAprv")
        ' Request 3 has the earlier request date, so it lists before request 2.
        Assert.Equal("3,2", _site.Rows("RptrAprovecancel"))
        ' With neither option checked the pending list is shown, and it is what Approve saves.
        _site.Show(Today(-2), Today(), "")
        Assert.Equal("Approve", Site.Attribute(Regex.Match(_site.Html, "<input [^>]*id=""btnSave1""[^>]*>").Value, "value"))
        ' Request 1 still comes from Rptrpatientlist, so the pending list shown under no option is
        ' what Approve saves.
        _site.Save("Rptrpatientlist", "1")
        Assert.Equal("ShowSuccess();", _site.Messages())
    End Sub

    <Fact>
    Public Sub CancelApprovalReturnsTheTickedRowToThePendingList()
        _site.SignIn("MRD01", "H01")
        _site.Show(Today(-10), Today(), "optAprv")
        _site.Save("RptrAprovecancel", "4")
        Assert.Equal("ShowSuccess();", _site.Messages())
        Assert.Equal("", _site.Rows("RptrAprovecancel"))
        _site.Show(Today(-10), Today(), "optReq")
        ' Request 4 is pending again and joins 5, 3, 1 and 2 in request-date order.
        Assert.Equal("5,4,3,1,2", _site.Rows("Rptrpatientlist"))
    End Sub

    <Fact>
    Public Sub SaveWithNothingTickedWarns()
        _site.SignIn("MRD01", "H01")
        _site.Show(Today(-2), Today(), "optReq")
        ' No tick boxes are added, so the save finds nothing ticked.
        _site.PostBack("btnSave1", New Dictionary(Of String, String))
        Assert.Equal("ShowError('Warning','No data to save')", _site.Messages())
    End Sub

    <Fact>
    Public Sub FailuresWhileListingAndSavingAreLogged()
        Dim strLog As String = Path.Combine(Site.RepoRoot, "out", "site", "Logs", "ErrorLog.txt")
        ' Deleting the log first makes sure the matches below come from this run.
        If File.Exists(strLog) Then File.Delete(strLog)
        _site.SignIn("MRD01", "H01")
        _site.Show(Today(-2), Today(), "optReq")
        ' Renaming the table makes every query on emr_request fail, in both the save and the list.
        Site.Execute("ALTER TABLE emr_request RENAME TO emr_request_off")
        Try
            _site.Save("Rptrpatientlist", "3")
            Assert.Equal("ShowError('Error','Failed to save EMR request.')", _site.Messages())
            _site.Show(Today(-2), Today(), "optReq")
            Assert.Equal("ShowError('Error','Failed to load EMR request.')", _site.Messages())
        Finally
            ' Runs even when an assertion fails, so the table gets its name back.
            Site.Execute("ALTER TABLE emr_request_off RENAME TO emr_request")
        End Try
        Dim strText As String = File.ReadAllText(strLog)
        ' Each failure is logged under the name of its method, with the database error naming the
        ' missing table.
        Assert.Matches("Method : SaveEmrRequest , Exception: .*emr_request", strText)
        Assert.Matches("Method : Load_EmrRequest , Exception: .*emr_request", strText)
    End Sub

    <Fact>
    Public Sub MarkupSlicesEndAtTagBoundaries()
        _site.SignIn("MRD01", "H01")
        ' The non-greedy match takes the page head up to its first closing tag.
        Dim strHead As String = Regex.Match(_site.Html, "<head.*?</head>", RegexOptions.Singleline).Value
        For Each strFunction In {"function ShowError(title, message)", "function ShowSuccess()", "function scrolltbl()"}
            Assert.Contains(strFunction, strHead)
        Next
        Assert.Matches("</script>\s*</head>", strHead)
        For Each opt In {"optReq", "optAprv"}
            _site.Show(Today(-10), Today(), opt)
            ' Equal counts of opening and closing div tags show that the rendered markup slices
            ' close what they open.
            Assert.Equal(Regex.Matches(_site.Html, "<div[ >]").Count, Regex.Matches(_site.Html, "</div>").Count)
            Dim tables = Regex.Matches(_site.Html, "<table id=""tbl(Req|Aprv)Lst"".*?</table>", RegexOptions.Singleline)
            ' Exactly one list table is rendered, whichever option is chosen.
            Assert.Equal(1, tables.Count)
            Dim intHeader As Integer = Regex.Matches(tables(0).Value, "<th[ >]").Count
            Dim rows = Regex.Matches(tables(0).Value, "<tr class=""RwData"".*?</tr>", RegexOptions.Singleline)
            Assert.NotEmpty(rows)
            For Each row As Match In rows
                ' Each data row must have as many cells as the header has columns.
                Assert.Equal(intHeader, Regex.Matches(row.Value, "<td[ >]").Count)
            Next
        Next
    End Sub

End Class
