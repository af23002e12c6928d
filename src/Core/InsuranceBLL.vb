Namespace Cylaza.Sysatro.CAS.Core

    Public Class InsuranceBLL

        ' A pre-approval request (IPM) with its patient (PM), insurer (INS) and TPA (TPA); dates as dd/MM/yyyy.
        Private Const PreRequestQuery As String =
            "SELECT IPM.INSPRE_SLNO AS ""PreReqSlNo"", PM.PT_NO AS ""PatientNo"", PM.PT_TYPE AS ""TYPE"", PM.PTC_PTNAME AS ""PatientName""," &
            " INS.INS_NAME AS ""InsDesc"", TPA.INS_NAME AS ""TpaName"", IPM.INSPRE_POLICY_NO AS ""PolicyNo"", IPM.INSPRE_POLICY_NAME AS ""PolicyName""," &
            " IPM.INSPRE_DOCTOR_NAME AS ""DoctorName"", IPM.INSPRE_NO_OF_DAYS AS ""NoOfDays""," &
            " TO_CHAR(IPM.INSPRE_REQ_DATE, 'DD/MM/YYYY') AS ""PreReqDate"", IPM.INSPRE_REQ_AMOUNT AS ""PreReqAmnt""," &
            " TO_CHAR(IPM.INSPRE_APPR_DATE, 'DD/MM/YYYY') AS ""ApprDate"", IPM.INSPRE_APPR_AMOUNT AS ""ApprAmnt""," &
            " COALESCE(IPM.INSPRE_EXT_STATUS, '') AS ""ExtendStatus""" &
            " FROM INSURANCE_PREREQUEST_MASTER IPM" &
            " INNER JOIN PATIENT_MASTER PM ON PM.PT_NO = IPM.INSPRE_PT_NO" &
            " LEFT JOIN INSURANCE_MASTER INS ON INS.INS_SLNO = IPM.INSPRE_INS_SLNO" &
            " LEFT JOIN INSURANCE_MASTER TPA ON TPA.INS_SLNO = IPM.INSPRE_TPA_SLNO"

        ' The number format for the hospital's decimal count: "0.00" for two decimals, "0" for none.
        Public Function FormatDecimal() As String
            Dim objHospitalBll As New HospitalBLL
            Dim iDecimal As Integer = objHospitalBll.Retrieve(New Criteria)(0).HospitalDecimal
            If iDecimal <= 0 Then Return "0"
            Return "0." & New String("0"c, iDecimal)
        End Function

        ' The requests made from dtFrom to dtTo (Date.MinValue: no bound), with the caller's own SQL filter
        ' (on IPM and PM) appended as it is.
        Public Function GetInsurancePreRequestList(ByVal dtFrom As DateTime, ByVal dtTo As DateTime, ByVal sOption As String, ByVal sFilter As String) As DataTable
            Return SqlHelper.ExecuteDataTable(PreRequestQuery &
                " WHERE (@fromdate::date IS NULL OR IPM.INSPRE_REQ_DATE >= @fromdate::date)" &
                " AND (@todate::date IS NULL OR IPM.INSPRE_REQ_DATE <= @todate::date) " & sFilter &
                " ORDER BY IPM.INSPRE_REQ_DATE, IPM.INSPRE_SLNO",
                New NpgsqlParameter("fromdate", If(dtFrom = DateTime.MinValue, CObj(DBNull.Value), dtFrom.Date)),
                New NpgsqlParameter("todate", If(dtTo = DateTime.MinValue, CObj(DBNull.Value), dtTo.Date)))
        End Function

        Public Function GetInsurancePreRequest(ByVal sPreReqSlNo As String) As DataTable
            Return SqlHelper.ExecuteDataTable(PreRequestQuery & " WHERE IPM.INSPRE_SLNO = @slno",
                New NpgsqlParameter("slno", CInt(sPreReqSlNo)))
        End Function

        ' Stores the extension of a request and marks it extended ('E'); sMode names that update ("Extend").
        Public Sub UpdateInsurencePreRequest(ByVal objDto As InsurancePreRequestMasterDto, ByVal sMode As String, ByVal sOption As String)
            SqlHelper.ExecuteNonQuery(
                "UPDATE INSURANCE_PREREQUEST_MASTER SET INSPRE_EXT_STATUS = 'E', INSPRE_EXT_AMOUNT = @amount, INSPRE_EXT_DATE = @extdate," &
                " INSPRE_EXT_DAYS = @days, INSPRE_EXT_REMARKS = @remarks, INSPRE_EXT_USER = @extuser, INSPRE_EDIT_USER = @edituser," &
                " INSPRE_EDIT_DATE = now() WHERE INSPRE_SLNO = @slno",
                New NpgsqlParameter("amount", objDto.ExtAmount),
                New NpgsqlParameter("extdate", objDto.ExtDate.Date),
                New NpgsqlParameter("days", objDto.ExtNoOfDays),
                New NpgsqlParameter("remarks", objDto.ExtRemarks),
                New NpgsqlParameter("extuser", objDto.ExtUser),
                New NpgsqlParameter("edituser", objDto.EditUser),
                New NpgsqlParameter("slno", objDto.InsurancePreReqSlNo))
        End Sub

        ' The web links of the settings table: claim form (Weburl) and other files (Othrs_Weburl).
        Public Function Getweblink() As DataTable
            Return SqlHelper.ExecuteDataTable("SELECT WL_WEBURL AS ""Weburl"", WL_OTHRS_WEBURL AS ""Othrs_Weburl"" FROM WEBLINK_SETTINGS")
        End Function

        ' The insurers ('I') and TPAs ('T') of that name, with their address and mail settings.
        Public Function GetInsurance(ByVal sName As String) As DataTable
            Return SqlHelper.ExecuteDataTable(
                "SELECT INS_TYPE AS ""TYPE"", INS_NAME AS ""NAME"", INS_ADD1 AS ""ADD1"", INS_ADD2 AS ""ADD2"", INS_PHNO AS ""PHNO""," &
                " INS_EMAILID AS ""EMAILID"", INS_EMAILREQ AS ""EMAILREQ"" FROM INSURANCE_MASTER WHERE INS_NAME = @name ORDER BY INS_SLNO",
                New NpgsqlParameter("name", sName))
        End Function

    End Class

End Namespace
