' Save the extension of an open request, and mail it to its TPA, or where it has none to its insurer.
<Collection("Site")>
Public Class SaveExtensionTests

    ''' <summary>
    ''' Signs in as nurse7 so that both user columns can be checked against the session's user code.
    ''' </summary>
    <Fact>
    Public Sub SaveStoresTheExtensionAndMailsTheTpa()
        Using browser As New Browser
            browser.SignIn("nurse7")
            browser.Search("anita")
            browser.OpenRequest(1)
            ' The arguments are amount, days, a date as dd/MM/yyyy and remarks, as the user types
            ' them.
            browser.Save("5000", "3", "20/12/2026", "Three more days")
            Assert.Null(browser.Warning)
            Assert.Contains("ShowSuccess();", browser.Html)
            ' After the save the page goes back to the grid, and the row shows 'E' next to the
            ' name.
            Assert.Matches(">ANITA MENON</span>\s*<span [^>]*>E</span>", browser.GridRow(1))
            Assert.False(browser.HasElement("divDetails"))
        End Using
        ' The row is read from the database after the browser is closed; the date column comes
        ' back as DateOnly and the amount as a number that CDec reads.
        Dim request = Site.ReadRequest(1)
        Assert.Equal("E", CStr(request("INSPRE_EXT_STATUS")))
        Assert.Equal(5000D, CDec(request("INSPRE_EXT_AMOUNT")))
        Assert.Equal(3, CInt(request("INSPRE_EXT_DAYS")))
        Assert.Equal(New DateOnly(2026, 12, 20), DirectCast(request("INSPRE_EXT_DATE"), DateOnly))
        Assert.Equal("Three more days", CStr(request("INSPRE_EXT_REMARKS")))
        Assert.Equal("nurse7", CStr(request("INSPRE_EXT_USER")))
        Assert.Equal("nurse7", CStr(request("INSPRE_EDIT_USER")))
        ' With the predicate, exactly one mail that names this patient must reach the TPA; the
        ' folder is shared and is emptied only once per collection, so other mails may be there
        ' too.
        Dim mail As String = Assert.Single(Site.MailsTo("tpa@mediassist.test"), Function(m) m.Contains("ANITA MENON"))
        ' The body should hold the TPA's name and address, the patient ID, the requested and
        ' approved amounts, then the new date, days and amount; the extension amount appears as
        ' typed, with no two-decimal format.
        Assert.Matches("(?s)MediAssist TPA<br/>88 MG Road.*000101 / IP.*45000.00.*40000.50.*20/12/2026.*>3</td>.*>5000</td>", mail)
        ' The logo is referenced by content ID, so it travels inside the mail as an embedded part.
        Assert.Contains("cid:HospitalLogo.png", mail)
    End Sub

    ''' <summary>
    ''' Request 2 has no TPA, so its mail must reach the insurer and not the TPA; opening request 7
    ''' first checks that the TPA box is cleared.
    ''' </summary>
    <Fact>
    Public Sub WithoutATpaTheMailGoesToTheInsurer()
        Using browser As New Browser
            browser.SignIn()
            browser.Search("menon")
            browser.OpenRequest(7)
            browser.Back()
            browser.OpenRequest(2)
            Assert.Equal("", browser.Detail("TPA", "divLbl_TpaName"))
            browser.Save("2500", "2", "22/12/2026", "")
            Assert.Contains("ShowSuccess();", browser.Html)
        End Using
        Assert.Single(Site.MailsTo("claims@starhealth.test"), Function(m) m.Contains("RAHUL MENON"))
        Assert.DoesNotContain(Site.MailsTo("tpa@mediassist.test"), Function(m) m.Contains("RAHUL MENON"))
    End Sub

    ''' <summary>
    ''' The data sets request 5's company to want no mail, so the extension is still stored but no
    ''' mail reaches that company's address.
    ''' </summary>
    <Fact>
    Public Sub NoMailGoesToACompanyThatWantsNone()
        Using browser As New Browser
            browser.SignIn()
            browser.Search("david")
            browser.OpenRequest(5)
            browser.Save("1000", "1", "23/12/2026", "")
            Assert.Contains("ShowSuccess();", browser.Html)
        End Using
        Assert.Equal("E", CStr(Site.ReadRequest(5)("INSPRE_EXT_STATUS")))
        Assert.Empty(Site.MailsTo("desk@quiettpa.test"))
    End Sub

    ''' <summary>
    ''' Each field is made wrong in turn, and the warnings come in the order amount, days, date; the
    ''' request stays open and its status stays null.
    ''' </summary>
    <Fact>
    Public Sub MissingAmountOrDaysOrAWrongDateWarnsAndStoresNothing()
        Using browser As New Browser
            browser.SignIn()
            browser.Search("anita")
            browser.OpenRequest(6)
            browser.Save("", "2", "20/12/2026", "")
            Assert.Equal("Enter Amount", browser.Warning)
            browser.Save("700", "", "20/12/2026", "")
            Assert.Equal("Enter No of days", browser.Warning)
            ' Day 32 fails the exact dd/MM/yyyy parse.
            browser.Save("700", "2", "32/12/2026", "")
            Assert.Equal("Enter Valid  Date", browser.Warning)
            Assert.True(browser.HasElement("divDetails"))
        End Using
        Assert.True(IsDBNull(Site.ReadRequest(6)("INSPRE_EXT_STATUS")))
    End Sub

End Class
