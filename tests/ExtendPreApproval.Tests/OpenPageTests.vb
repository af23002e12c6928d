' A signed-in user opens the page and sees the search form; one who is not signed in is sent to sign in.
<Collection("Site")>
Public Class OpenPageTests

    ''' <summary>
    ''' The regex anchors the doctype at the start and &lt;/html&gt; at the end, so it checks the
    ''' order of the search form, the grid area, Save and the message button; no detail panel shows
    ''' before a request is opened.
    ''' </summary>
    <Fact>
    Public Sub SignedInUserSeesTheSearchFormWithTheHospitalDecimals()
        Using browser As New Browser
            browser.SignIn()
            Assert.Equal("/Insurance/ExtendPreApproval.aspx", browser.Url.AbsolutePath)
            Assert.Matches("(?s)^<!DOCTYPE html>.*<title>Extend Pre Approval</title>.*var MsgButtonId = 'MsgButton';.*</head>\s*<body>" &
                ".*<form [^>]*id=""DailyVisitEntry"".*<div id=""SummaryDiv""[^>]*>.*Patient ID\s*</td>\s*<td>\s*<input [^>]*id=""txtPtNo""" &
                ".*Patient Name.*id=""txtPatName"".*From Date.*id=""txtFDate"".*To Date.*id=""txtTDate"".*id=""btnSearch""[^>]*" &
                "/>\s*</td>\s*</tr>\s*</table>\s*</div>\s*<div id=""divResult"">\s*<div id=""divGrid"".*</div>\s*<input name=""hdnInsSlNo""" &
                ".*<div style=""height: 60px"">\s*</div>\s*</div>\s*</div>.*id=""btSave""[^>]*/>\s*</td>\s*<td>\s*<input [^>]*id=""MsgButton""" &
                ".*</form>\s*</body>\s*</html>\s*$", browser.Html)
            ' The format for two decimals, which the schema's hospital row holds; the last test
            ' here covers zero.
            Assert.Contains("id=""hdndecimal"" type=""hidden"" value=""0.00""", browser.Html)
            Assert.False(browser.HasElement("divDetails"))
        End Using
    End Sub

    ''' <summary>
    ''' HttpClient follows the redirect, so Url ends at the sign-in path.
    ''' </summary>
    <Fact>
    Public Sub UserWhoIsNotSignedInIsSentToSignIn()
        Using browser As New Browser
            browser.Open(Site.PageUrl)
            Assert.Equal("/Login.aspx", browser.Url.AbsolutePath)
            Assert.Contains("name=""UserCode""", browser.Html)
        End Using
    End Sub

    <Fact>
    Public Sub AmountsFollowTheHospitalsDecimalCount()
        ' This changes the shared hospital row, so Finally restores the value 2 for the tests that
        ' follow; with the format "0", request 7's requested amount of 52000.75 shows as 52001.
        Site.ExecuteSql("UPDATE HOSPITAL_MASTER SET HOSP_DECIMAL = 0")
        Try
            Using browser As New Browser
                browser.SignIn()
                Assert.Contains("id=""hdndecimal"" type=""hidden"" value=""0""", browser.Html)
                browser.Search("MEERA")
                Assert.Contains(">52001</td>", browser.Html)
            End Using
        Finally
            Site.ExecuteSql("UPDATE HOSPITAL_MASTER SET HOSP_DECIMAL = 2")
        End Try
    End Sub

End Class
