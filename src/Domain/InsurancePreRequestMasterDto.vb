Namespace Cylaza.Sysatro.CAS.Domain

    ' The extension of one pre-approval request (INSURANCE_PREREQUEST_MASTER).
    Public Class InsurancePreRequestMasterDto
        ''' <summary>
        ''' UpdateInsurencePreRequest matches this against INSPRE_SLNO.
        ''' </summary>
        Public Property InsurancePreReqSlNo As Integer
        Public Property ExtAmount As Double
        ''' <summary>
        ''' Only the date part is stored, because the update passes .Date.
        ''' </summary>
        Public Property ExtDate As DateTime
        Public Property ExtNoOfDays As Integer
        Public Property ExtRemarks As String
        Public Property ExtUser As String
        Public Property EditUser As String
    End Class

End Namespace
