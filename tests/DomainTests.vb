Imports System.Data
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports Xunit

''' <summary>
''' Checks the request list and save methods against the database, and the strict date parse.
''' </summary>
Public Class DomainTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts from a freshly loaded
    ''' schema.sql.
    ''' </summary>
    Public Sub New()
        Site.ResetDatabase()
    End Sub

    ''' <summary>
    ''' Joins the serial numbers in row order, so each assertion also checks the sort order.
    ''' </summary>
    Private Shared Function Slnos(ByVal dt As DataTable) As String
        Return String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r("ERN_SLNO").ToString()))
    End Function

    <Fact>
    Public Sub ListKeepsToTheDatesTheFlagAndTheHospital()
        Dim objdal As New MRD_EmrRequestApprovalBLL
        ' Over the last three days, pending H01 requests 3, 1 and 2 appear. Request 3 is dated
        ' earlier, so it comes first.
        Assert.Equal("3,1,2", Slnos(objdal.GetEmrRequestList(Date.Today.AddDays(-2), Date.Today, "N", "H01")))
        Assert.Equal("1,2", Slnos(objdal.GetEmrRequestList(Date.Today, Date.Today, "N", "H01")))
        ' Request 4 is the only approved H01 request in the last ten days.
        Assert.Equal("4", Slnos(objdal.GetEmrRequestList(Date.Today.AddDays(-10), Date.Today, "Y", "H01")))
        ' The same day with hospital H02 gives only its own request 6.
        Assert.Equal("6", Slnos(objdal.GetEmrRequestList(Date.Today, Date.Today, "N", "H02")))
    End Sub

    <Fact>
    Public Sub ApprovingMovesARequestToTheApprovedListAndCancellingMovesItBack()
        Dim objdal As New MRD_EmrRequestApprovalBLL
        Dim lst As New List(Of MRD_EmrRequestApprovalDto) From {New MRD_EmrRequestApprovalDto With {.PatientNo = "P1003", .ErnSlno = "3"}}
        Assert.True(objdal.SaveEmrRequest(lst, "Y", "MRD07", "H01"))
        Dim dtAprv As DataTable = objdal.GetEmrRequestList(Date.Today.AddDays(-2), Date.Today, "Y", "H01")
        Assert.Equal("3", Slnos(dtAprv))
        ' The approval date comes from now() in the update, so it falls on today.
        Assert.Equal(Date.Today, CDate(dtAprv.Rows(0)("ERC_APPROVEDATE")).Date)
        Assert.Equal("MRD07", Site.Scalar("SELECT erc_approveuser FROM emr_request WHERE ern_slno = 3"))
        Assert.Equal("1,2", Slnos(objdal.GetEmrRequestList(Date.Today.AddDays(-2), Date.Today, "N", "H01")))

        Assert.True(objdal.SaveEmrRequest(lst, "N", "MRD07", "H01"))
        ' Cancelling puts request 3 back ahead of 1 and 2, because the list sorts by request date
        ' and not by approval.
        Assert.Equal("3,1,2", Slnos(objdal.GetEmrRequestList(Date.Today.AddDays(-2), Date.Today, "N", "H01")))
    End Sub

    <Fact>
    Public Sub SaveThatMatchesNoRequestReturnsFalse()
        Dim objdal As New MRD_EmrRequestApprovalBLL
        ' Request 6 belongs to H02, and request 4 is approved already.
        Assert.False(objdal.SaveEmrRequest(New List(Of MRD_EmrRequestApprovalDto) From {New MRD_EmrRequestApprovalDto With {.PatientNo = "P2001", .ErnSlno = "6"}}, "Y", "MRD07", "H01"))
        ' Request 4 is already "Y", so the update's "<> @flag" test matches no row.
        Assert.False(objdal.SaveEmrRequest(New List(Of MRD_EmrRequestApprovalDto) From {New MRD_EmrRequestApprovalDto With {.PatientNo = "P1001", .ErnSlno = "4"}}, "Y", "MRD07", "H01"))
        ' Request 6 stayed pending, so the hospital filter stopped the first save.
        Assert.Equal("N", Site.Scalar("SELECT erc_approved FROM emr_request WHERE ern_slno = 6"))
    End Sub

    <Fact>
    Public Sub ConvertToDateTakesOnlyADateInTheFormat()
        Dim objGen As New GenFunction
        Dim dt As DateTime
        ' The day comes first in dd/MM/yyyy, so "05/03/2024" is the fifth of March.
        objGen.ConvertToDate("05/03/2024", dt, "dd/MM/yyyy")
        Assert.Equal(New DateTime(2024, 3, 5), dt)
        Assert.Throws(Of FormatException)(Sub() objGen.ConvertToDate("2024-03-05", dt, "dd/MM/yyyy"))
    End Sub

End Class
