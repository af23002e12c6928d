' Drives the page as a browser does: a cookie session, GETs, and full form posts that send back every field
' of the last page (__VIEWSTATE among them) with the values that the test types.
Public Class Browser
    Implements IDisposable

    Private ReadOnly _client As HttpClient
    Public Property Html As String
    Public Property Url As Uri

    Public Sub New()
        _client = New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer()})
    End Sub

    Public Sub Open(ByVal sUrl As String)
        Keep(_client.GetAsync(sUrl).Result)
    End Sub

    ' Opens the page and signs in at the stand-in sign-in page that it sends the user to.
    Public Sub SignIn(Optional ByVal sUserCode As String = "nurse1")
        Open(Site.PageUrl)
        Keep(_client.PostAsync(Url, New FormUrlEncodedContent({New KeyValuePair(Of String, String)("UserCode", sUserCode)})).Result)
    End Sub

    ' Posts the page's form with the given fields; a button is clicked by naming it with its value.
    Public Sub Post(ByVal ParamArray fields As String())
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input[^>]*>")
            Dim sName As String = Attribute(input.Value, "name")
            Dim sType As String = Attribute(input.Value, "type")
            If sName Is Nothing OrElse sType = "submit" OrElse sType = "image" OrElse sType = "button" Then Continue For
            form(sName) = If(Attribute(input.Value, "value"), "")
        Next
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(fields(i)) = fields(i + 1)
        Next
        Keep(_client.PostAsync(Site.PageUrl, New FormUrlEncodedContent(form)).Result)
    End Sub

    Public Sub Search(Optional ByVal sName As String = "", Optional ByVal sPatientId As String = "",
                      Optional ByVal sFrom As String = "", Optional ByVal sTo As String = "")
        Post("txtPatName", sName, "txtPtNo", sPatientId, "txtFDate", sFrom, "txtTDate", sTo, "btnSearch", "Search[Alt+R]")
    End Sub

    ' Clicks the grid's row of that request, as the page's script does: hdnPreReqNo, then the hidden vvv0.
    Public Sub OpenRequest(ByVal slNo As Integer)
        Post("hdnPreReqNo", slNo.ToString, "vvv0", "")
    End Sub

    Public Sub Back()
        Post("vvv", "Back")
    End Sub

    Public Sub Save(ByVal sAmount As String, ByVal sDays As String, ByVal sDate As String, ByVal sRemarks As String)
        Post("txtAmount", sAmount, "txtNoOfDyas", sDays, "txtExtndDate", sDate, "txtRemarks", sRemarks, "btSave", " Save[Alt+S]")
    End Sub

    ' The warning that the page shows with ShowError, or Nothing.
    Public ReadOnly Property Warning As String
        Get
            Dim m As Match = Regex.Match(Html, "ShowError\('Warning','([^']*)'\);")
            Return If(m.Success, m.Groups(1).Value, Nothing)
        End Get
    End Property

    ' The requests that the grid lists, by their serial number.
    Public ReadOnly Property GridRequests As List(Of Integer)
        Get
            Return Regex.Matches(Html, "name=""grdBatch\$ctl\d+\$hdnSlNo"" value=""(\d+)""").Select(Function(m) CInt(m.Groups(1).Value)).ToList()
        End Get
    End Property

    ' The grid's row of that request.
    Public Function GridRow(ByVal slNo As Integer) As String
        Return Regex.Match(Html, "<tr>((?!</tr>).)*\$hdnSlNo"" value=""" & slNo & """((?!</tr>).)*</tr>", RegexOptions.Singleline).Value
    End Function

    ' The tag of the input with that id.
    Public Function Input(ByVal sId As String) As String
        Return Regex.Match(Html, "<input[^>]*\sid=""" & sId & """[^>]*>").Value
    End Function

    ' The text of a detail box, after its label: "Patient Name" gives the content of divLbl_PatientName.
    Public Function Detail(ByVal sLabel As String, ByVal sBoxId As String) As String
        Dim m As Match = Regex.Match(Html, Regex.Escape(sLabel) & "</td>\s*<td[^>]*>\s*<div id=""" & sBoxId & """[^>]*>([^<]*)</div>")
        Return If(m.Success, Net.WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    Public Function HasElement(ByVal sId As String) As Boolean
        Return Html.Contains("id=""" & sId & """")
    End Function

    Private Sub Keep(ByVal response As HttpResponseMessage)
        Assert.True(response.IsSuccessStatusCode, CInt(response.StatusCode) & " from " & response.RequestMessage.RequestUri.ToString)
        Url = response.RequestMessage.RequestUri
        Html = response.Content.ReadAsStringAsync().Result
    End Sub

    Private Shared Function Attribute(ByVal sTag As String, ByVal sName As String) As String
        Dim m As Match = Regex.Match(sTag, "\s" & sName & "=""([^""]*)""")
        Return If(m.Success, Net.WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _client.Dispose()
    End Sub

End Class
