Namespace Cylaza.Sysatro.CAS.Domain

    ' The filter that a BLL's Retrieve appends to its query; a criteria with no condition selects every row.
    Public Class Criteria
        Public Function GetCriteria() As String
            Return ""
        End Function
    End Class

End Namespace
