''' <summary>
''' Speaks HTTP to the page served by ./run.sh test, with the rows of tests/DrugSchedule.sql loaded.
''' </summary>
Public Class PageTests
    ''' <summary>
    ''' The server must already be listening here, with the seeded rows loaded.
    ''' </summary>
    Private Const PageUrl As String = "http://localhost:8080/EMR/DrugScheduleStatusView.aspx"
    Private Shared ReadOnly Client As New HttpClient()

    <Fact>
    Public Sub OpensTheSearchFormWithTheCloseAddress()
        Dim html = Client.GetStringAsync(PageUrl & "?From=RPT&pt_no=P0'01&Ipno=IP7").Result
        Assert.Contains("id=""btnSearch""", html)
        Assert.Contains("<option selected=""selected"" value=""1"">Pending</option>", html)
        Assert.Contains("setValue('txtDateFrom', '" & Date.Today.ToString("dd/MM/yyyy") & "');", html)
        Assert.Contains("if ('RPT' == ""RPT"")", html)
        Assert.Contains("'IPConsult.aspx?pt_no=' + 'P0\u002701' + ""&Ipno="" + 'IP7'", html)
    End Sub

    <Fact>
    Public Sub RefusesMarkupInTheQuery()
        ' An encoded <b> in From makes ASP.NET refuse the request with status 500 instead of
        ' rendering it.
        Assert.Equal(HttpStatusCode.InternalServerError, Client.GetAsync(PageUrl & "?From=%3Cb%3E").Result.StatusCode)
    End Sub

    <Fact>
    Public Sub SearchFiltersByStatus()
        ' IP001 appears under both status 1 and status 2, so an admission is listed under each
        ' status its schedules hold.
        Assert.Equal({"IP001", "IP002", "IP003", "IP004"}, Search("0"))
        Assert.Equal({"IP001", "IP002"}, Search("1"))
        Assert.Equal({"IP001", "IP003"}, Search("2"))
        Assert.Equal({"IP004"}, Search("3"))
    End Sub

    <Fact>
    Public Sub SearchFiltersByPatientIdAndName()
        Assert.Equal({"IP001", "IP002"}, Search("0", patientId:="P001"))
        Assert.Equal({"IP004"}, Search("0", patientName:="nai"))
    End Sub

    <Fact>
    Public Sub SearchFiltersByTheDateRangeOnlyWhenChecked()
        Assert.Equal({"IP003", "IP004"}, Search("0", dateChecked:=True, fromDate:="10/11/2026", toDate:="15/11/2026"))
        Assert.Equal({"IP002"}, Search("0", dateChecked:=True, fromDate:="01/12/2026"))
        ' "2026-11-01" fails the dd/MM/yyyy parse, so only the upper bound 05/11/2026 filters.
        Assert.Equal({"IP001"}, Search("0", dateChecked:=True, fromDate:="2026-11-01", toDate:="05/11/2026"))
        ' Without dateChecked the chkDate field is not posted, so both dates are ignored.
        Assert.Equal({"IP001", "IP002", "IP003", "IP004"}, Search("0", fromDate:="10/11/2026", toDate:="15/11/2026"))
    End Sub

    <Fact>
    Public Sub SearchMatchingNothingShowsOnlyTheHeaders()
        Assert.Empty(Search("0", patientId:="P999"))
    End Sub

    ''' <summary>
    ''' Posts the search as the browser does, in a partial postback, and returns the ip_no of each
    ''' listed row.
    ''' </summary>
    Private Shared Function Search(status As String, Optional patientId As String = "", Optional patientName As String = "",
                                   Optional dateChecked As Boolean = False, Optional fromDate As String = "", Optional toDate As String = "") As String()
        ' A fresh GET supplies the __VIEWSTATE and __EVENTVALIDATION values that the postback must
        ' send back.
        Dim page = Client.GetStringAsync(PageUrl).Result
        ' ScriptManager1 names the panel and the control that triggers it, and the btnSearch entry
        ' carrying the button's text is what raises its Click event.
        Dim fields As New Dictionary(Of String, String) From {
            {"ScriptManager1", "UpdatePanel1|btnSearch"}, {"__EVENTTARGET", ""}, {"__EVENTARGUMENT", ""},
            {"__VIEWSTATE", Hidden(page, "__VIEWSTATE")}, {"__EVENTVALIDATION", Hidden(page, "__EVENTVALIDATION")},
            {"txtPatientID", patientId}, {"txtPatientName", patientName}, {"cmbStatus", status},
            {"hidFromDate", fromDate}, {"hidToDate", toDate}, {"__ASYNCPOST", "true"}, {"btnSearch", "Search[Alt+R]"}}
        ' Browsers omit unchecked boxes from a post, so chkDate is sent only when it is checked.
        If dateChecked Then fields.Add("chkDate", "on")
        Using request As New HttpRequestMessage(HttpMethod.Post, PageUrl)
            ' This header asks for the partial-rendering delta rather than a full page.
            request.Headers.Add("X-MicrosoftAjax", "Delta=true")
            request.Content = New FormUrlEncodedContent(fields)
            Dim delta = Client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
            ' The grid header must appear even when no rows match.
            Assert.Contains("Admit Date", delta)
            ' The array comparisons depend on row order, which comes from the query's ORDER BY
            ' pt_no, ip_no.
            Return Regex.Matches(delta, "<input[^>]*hdnIPNo[^>]*value=""([^""]*)""").Select(Function(m) m.Groups(1).Value).ToArray()
        End Using
    End Function

    Private Shared Function Hidden(html As String, name As String) As String
        ' The value attribute must directly follow the id attribute; when nothing matches, this
        ' returns an empty string.
        Return Regex.Match(html, "id=""" & name & """ value=""([^""]*)""").Groups(1).Value
    End Function
End Class
