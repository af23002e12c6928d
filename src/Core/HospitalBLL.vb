Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Turns the rows of HOSPITAL_MASTER into HospitalDto objects; InsuranceBLL.FormatDecimal takes
    ''' the decimal count from the first one.
    ''' </summary>
    Public Class HospitalBLL

        ' The hospital settings rows that the criteria selects.
        Public Function Retrieve(ByVal objCriteria As Criteria) As List(Of HospitalDto)
            ' The criteria text goes into the SQL just before ORDER BY, so it must be empty or
            ' begin with its own WHERE; the Criteria shown returns "", so every row comes back,
            ' ordered by HOSP_SLNO.
            Dim dt As DataTable = SqlHelper.ExecuteDataTable(
                "SELECT HOSP_NAME, HOSP_ADD1, HOSP_ADD2, HOSP_ADD3, HOSP_ADD4, HOSP_DECIMAL, HOSP_FLASHMAIL, HOSP_MAILIDPWD," &
                " HOSP_MAILSERVERIP, HOSP_SSLENABLE, HOSP_SMTPPORT FROM HOSPITAL_MASTER" & objCriteria.GetCriteria() & " ORDER BY HOSP_SLNO")
            Dim lstHospital As New List(Of HospitalDto)
            For Each dr As DataRow In dt.Rows
                ' CInt throws on a DBNull in HOSP_DECIMAL or HOSP_SMTPPORT, so those columns need
                ' values; the text columns become "" when null, as DBNull.ToString gives an empty
                ' string.
                lstHospital.Add(New HospitalDto With {
                    .HospitalName = dr("HOSP_NAME").ToString,
                    .HospitalAddress1 = dr("HOSP_ADD1").ToString,
                    .HospitalAddress2 = dr("HOSP_ADD2").ToString,
                    .HospitalAddress3 = dr("HOSP_ADD3").ToString,
                    .HospitalAddress4 = dr("HOSP_ADD4").ToString,
                    .HospitalDecimal = CInt(dr("HOSP_DECIMAL")),
                    .flashmail = dr("HOSP_FLASHMAIL").ToString,
                    .mailidpwd = dr("HOSP_MAILIDPWD").ToString,
                    .mailserverip = dr("HOSP_MAILSERVERIP").ToString,
                    .sslenable = dr("HOSP_SSLENABLE").ToString,
                    .smtpport = CInt(dr("HOSP_SMTPPORT"))})
            Next
            ' FormatDecimal reads element 0, so it needs at least one row here.
            Return lstHospital
        End Function

    End Class

End Namespace
