' Search the approved pre-approval requests by name, patient ID and request dates.
<Collection("Site")>
Public Class SearchTests

    ''' <summary>
    ''' The name part matches without regard to case; rows are ordered by request date and then
    ''' serial number, which gives 3, 1, 2, 6, and amounts show two decimals.
    ''' </summary>
    <Fact>
    Public Sub SearchByPartOfANameListsTheApprovedRequestsWithFormattedAmounts()
        Using browser As New Browser
            browser.SignIn()
            browser.Search("menon")
            Assert.Equal({3, 1, 2, 6}, browser.GridRequests)
            Assert.Matches("(?s)<td[^>]*>000101</td>.*>ANITA MENON</span>.*<td[^>]*>Star Health Insurance</td><td[^>]*>MediAssist TPA</td>" &
                "<td[^>]*>SH-1001</td><td[^>]*>02/11/2026</td>.*<td[^>]*>45000.00</td>.*<td[^>]*>40000.50</td>.*<td[^>]*>03/11/2026</td>", browser.GridRow(1))
            ' Request 3 is marked 'E' next to the name; request 6 has not been extended and shows
            ' no mark.
            Assert.Matches(">JOHN MENON</span>\s*<span [^>]*>E</span>", browser.GridRow(3))
            Assert.DoesNotContain(">E</span>", browser.GridRow(6))
        End Using
    End Sub

    <Fact>
    Public Sub ANameWithAngleBracketsShowsAsItIsStored()
        ' The name must reach the grid HTML-encoded, so the angle brackets show as text and do not
        ' become markup.
        Site.ExecuteSql("INSERT INTO PATIENT_MASTER VALUES ('000107', 'SUNIL <JR> VARMA', 'IP');" &
            "INSERT INTO INSURANCE_PREREQUEST_MASTER (INSPRE_SLNO, INSPRE_PT_NO, INSPRE_INS_SLNO, INSPRE_REQ_DATE, INSPRE_STATUS)" &
            " VALUES (8, '000107', 1, '2026-12-12', 'A')")
        Using browser As New Browser
            browser.SignIn()
            browser.Search("varma")
            Assert.Contains(">SUNIL &lt;JR&gt; VARMA</span>", browser.GridRow(8))
        End Using
    End Sub

    <Fact>
    Public Sub DatesBoundTheListOnBothEnds()
        Using browser As New Browser
            browser.SignIn()
            ' The query compares with >= and <=, so both bounds are inclusive and requests on
            ' either end date stay in the list.
            browser.Search("menon", sFrom:="02/11/2026", sTo:="20/11/2026")
            Assert.Equal({1, 2}, browser.GridRequests)
        End Using
    End Sub

    <Fact>
    Public Sub PatientIdIsSearchedAsItIsStored()
        Using browser As New Browser
            browser.SignIn()
            ' PatientNumberConvert trims " 101" and pads it to "000101", the stored form, and the
            ' page writes that value back into the box.
            browser.Search(sPatientId:=" 101")
            Assert.Equal({1, 6}, browser.GridRequests)
            Assert.Contains("value=""000101""", browser.Input("txtPtNo"))
        End Using
    End Sub

    <Fact>
    Public Sub WrongDatesWarnAndNoMatchSaysNoDataFound()
        Using browser As New Browser
            browser.SignIn()
            ' A From date without a To date is refused, 31 February fails the parse, and a From
            ' later than To is refused; a search with no match shows an empty grid and a message,
            ' not a warning.
            browser.Search("menon", sFrom:="01/11/2026")
            Assert.Equal("Enter To Date", browser.Warning)
            browser.Search("menon", sFrom:="31/02/2026", sTo:="20/11/2026")
            Assert.Equal("Enter Valid From Date", browser.Warning)
            browser.Search("menon", sFrom:="21/11/2026", sTo:="20/11/2026")
            Assert.Equal("From Date Should Not Be Greater Than To Date", browser.Warning)
            browser.Search("nobody")
            Assert.Null(browser.Warning)
            Assert.Empty(browser.GridRequests)
            Assert.Contains("No Data Found.", browser.Html)
        End Using
    End Sub

End Class
