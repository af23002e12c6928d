Namespace Cylaza.Sysatro.CAS.Core

    Public Class PatientBLL

        ' Patient numbers are stored upper case, and a plain number zero-padded to this width.
        Private Const PatientNumberWidth As Integer = 6

        ' The patient number as PATIENT_MASTER.PT_NO stores it, from what the user typed ("42 " gives "000042").
        Public Function PatientNumberConvert(ByVal sPatientNo As String) As String
            Dim sNumber As String = sPatientNo.Trim.ToUpper
            If sNumber <> "" AndAlso sNumber.All(AddressOf Char.IsDigit) Then sNumber = sNumber.PadLeft(PatientNumberWidth, "0"c)
            Return sNumber
        End Function

    End Class

End Namespace
