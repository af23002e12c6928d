' A click on a row opens that request for extension; Back returns to the list.
<Collection("Site")>
Public Class OpenRequestTests

    ''' <summary>
    ''' Each detail box is found by the label before it; amounts take two decimals from the hospital
    ''' setting and dates are dd/MM/yyyy.
    ''' </summary>
    <Fact>
    Public Sub ClickOnARowShowsTheRequestAndEnablesSave()
        Using browser As New Browser
            browser.SignIn()
            browser.Search("meera")
            browser.OpenRequest(7)
            Assert.Null(browser.Warning)
            ' The ID joins the stored patient number and patient type with " / ".
            Assert.Equal("000106 / IP", browser.Detail("Patient ID", "divLbl_pId"))
            Assert.Equal("MEERA NAIR", browser.Detail("Patient Name", "divLbl_PatientName"))
            Assert.Equal("Star Health Insurance", browser.Detail("Insurance Company", "divLbl_InsComp"))
            Assert.Equal("MediAssist TPA", browser.Detail("TPA", "divLbl_TpaName"))
            Assert.Equal("SH-1007", browser.Detail("Policy No", "divLbl_PolicyNo"))
            Assert.Equal("Individual Care", browser.Detail("Policy Name", "divLbl_PolicyName"))
            Assert.Equal("Dr. Arun Das", browser.Detail("Doctor", "divLbl_DoctorName"))
            Assert.Equal("6", browser.Detail("No of Days", "divLbl_NoOfDays"))
            Assert.Equal("10/12/2026", browser.Detail("Requested Date", "divLbl_ReqDate"))
            Assert.Equal("52000.75", browser.Detail("Requested Amount", "divLbl_ReqAmnt"))
            Assert.Equal("11/12/2026", browser.Detail("Approved Date", "divLbl_AppDate0"))
            Assert.Equal("50000.00", browser.Detail("Approved Amount", "divLbl_ApprAmount"))
            ' The four extension fields follow their labels in this order; Remarks is a textarea,
            ' not an input.
            Assert.Matches("(?s)Extend Amount</td>\s*<td[^>]*>\s*<input [^>]*id=""txtAmount"".*Extension Days.*id=""txtNoOfDyas""" &
                ".*Extend Date</td>\s*<td[^>]*>\s*<input [^>]*id=""txtExtndDate"".*Remarks</td>\s*<td[^>]*>\s*<textarea [^>]*id=""txtRemarks""", browser.Html)
            ' Save is enabled while a request is open, and the grid is hidden then.
            Assert.DoesNotContain("disabled", browser.Input("btSave"))
            Assert.False(browser.HasElement("divGrid"))

            ' Back shows the list again for the last search, with only request 7 in it, no detail
            ' panel and Save disabled once more.
            browser.Back()
            Assert.Equal({7}, browser.GridRequests)
            Assert.False(browser.HasElement("divDetails"))
            Assert.Contains("disabled=""disabled""", browser.Input("btSave"))
        End Using
    End Sub

    <Fact>
    Public Sub ARequestWithoutDoctorOrPolicyShowsNoneOfTheOneOpenedBefore()
        ' Adds request 10 with no doctor, policy or approval; the schema is reloaded only once per
        ' collection, so this row stays for later tests.
        Site.ExecuteSql("INSERT INTO INSURANCE_PREREQUEST_MASTER (INSPRE_SLNO, INSPRE_PT_NO, INSPRE_INS_SLNO, INSPRE_REQ_DATE, INSPRE_STATUS)" &
            " VALUES (10, '000105', 1, '2026-12-14', 'A')")
        Using browser As New Browser
            browser.SignIn()
            browser.Search("meera")
            browser.OpenRequest(7)
            browser.Back()
            ' Opening 10 right after 7 checks that the boxes take the new row's values and not
            ' 7's, and that null columns show as empty text.
            browser.OpenRequest(10)
            Assert.Equal("", browser.Detail("Doctor", "divLbl_DoctorName"))
            Assert.Equal("", browser.Detail("Policy No", "divLbl_PolicyNo"))
            Assert.Equal("", browser.Detail("Approved Amount", "divLbl_ApprAmount"))
        End Using
    End Sub

    ''' <summary>
    ''' The data already marks request 3 'E', so opening it gives only a warning; the detail panel
    ''' never appears and Save stays disabled.
    ''' </summary>
    <Fact>
    Public Sub ExtendedRequestSaysAlreadyExtendedAndStaysClosed()
        Using browser As New Browser
            browser.SignIn()
            browser.Search("john")
            browser.OpenRequest(3)
            Assert.Equal("Already Extended", browser.Warning)
            Assert.False(browser.HasElement("divDetails"))
            Assert.Contains("disabled=""disabled""", browser.Input("btSave"))
        End Using
    End Sub

End Class
