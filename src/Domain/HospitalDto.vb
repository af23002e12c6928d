Namespace Cylaza.Sysatro.CAS.Domain

    ' One row of the hospital settings table (HOSPITAL_MASTER).
    Public Class HospitalDto
        Public Property HospitalName As String
        Public Property HospitalAddress1 As String
        Public Property HospitalAddress2 As String
        Public Property HospitalAddress3 As String
        Public Property HospitalAddress4 As String
        ''' <summary>
        ''' FormatDecimal turns 2 into "0.00", and 0 or less into "0".
        ''' </summary>
        Public Property HospitalDecimal As Integer
        Public Property flashmail As String
        Public Property mailidpwd As String
        ''' <summary>
        ''' The mail columns are kept as the text that is stored; only smtpport is read as a number.
        ''' </summary>
        Public Property mailserverip As String
        Public Property sslenable As String
        Public Property smtpport As Integer
    End Class

End Namespace
