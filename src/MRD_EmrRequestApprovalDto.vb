Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' One ticked request of the approval page: its patient and serial number.
    ''' </summary>
    Public Class MRD_EmrRequestApprovalDto
        Public Property PatientNo As String
        Public Property ErnSlno As String
    End Class

End Namespace
