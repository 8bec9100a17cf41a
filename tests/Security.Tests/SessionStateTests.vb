''' <summary>
''' Tests that the flight page's choices survive in session state to the retrieve page. The test
''' picks a departure day on the calendar and two cities, posts Check Flights, and reads the trip
''' back on the next page. A fresh session then shows an empty trip.
''' </summary>
<Collection("Sites")>
Public Class SessionStateTests

    Private ReadOnly Server As SiteServer

    Public Sub New(ByVal server As SiteServer)
        Me.Server = server
    End Sub

    <Fact>
    Public Sub CheckFlightsCarriesTheTripToTheFlightList()
        Dim browser As New Browser(Server)
        Dim page As String = browser.Page("/ASPSessionState/FL_Session_State.aspx")
        Assert.Matches("id=""Cal_Departure_Date"" style=""background-color:Khaki", page)

        ' A day that the departure calendar shows, as days since 1 January 2000; the return date stays unpicked.
        Dim day As String = Regex.Match(page, "__doPostBack\('Cal_Departure_Date','(\d+)'\)").Groups(1).Value
        ' Posting __EVENTTARGET and __EVENTARGUMENT is how the calendar's day link posts back; the
        ' answer is kept because its hidden fields carry the new view state to the next postback.
        page = Browser.Text(browser.PostBack("/ASPSessionState/FL_Session_State.aspx", page,
            "__EVENTTARGET", "Cal_Departure_Date", "__EVENTARGUMENT", day))
        Dim answer As HttpResponseMessage = browser.PostBack("/ASPSessionState/FL_Session_State.aspx", page,
            "cbo_Departure_City", "Portland", "cbo_Destination_City", "Chicago", "cmd_Check_Flights", "Check Flights")
        Assert.Equal("/ASPSessionState/Retrieve_Session_State.aspx", Browser.RedirectPath(answer))

        Dim trip As String = browser.Page("/ASPSessionState/Retrieve_Session_State.aspx")
        Assert.Equal("Portland", Browser.Span(trip, "lbl_Departure_City"))
        Assert.Equal("Chicago", Browser.Span(trip, "lbl_Destination_City"))
        Assert.Equal(New DateTime(2000, 1, 1).AddDays(CInt(day)), Date.Parse(Browser.Span(trip, "lbl_Departure_Date"), Globalization.CultureInfo.InvariantCulture))
        ' No return day was picked, so the return date comes back as DateTime.MinValue.
        Assert.Equal(DateTime.MinValue, Date.Parse(Browser.Span(trip, "lbl_Return_Date"), Globalization.CultureInfo.InvariantCulture))
        ' The outbound pair goes from Portland to Chicago, and the return pair reverses it.
        Assert.Equal({"Portland", "Chicago", "Chicago", "Portland"},
            {Browser.Span(trip, "lbl_Flight_Dest"), Browser.Span(trip, "lbl_Flight_Dest2"), Browser.Span(trip, "lbl_Flight_Ret"), Browser.Span(trip, "lbl_Flight_Ret2")})
        Assert.Matches("id=""DataGrid1""[\s\S]*<td>NB101</td>[\s\S]*id=""DataGrid2""[\s\S]*<td>NB202</td>", trip)

        ' Opened by a new session, before any trip is picked: the flights with no trip.
        trip = New Browser(Server).Page("/ASPSessionState/Retrieve_Session_State.aspx")
        ' With no session values the city label is empty, but the grids still render their
        ' flights.
        Assert.Equal("", Browser.Span(trip, "lbl_Departure_City"))
        Assert.Matches("id=""DataGrid1""[\s\S]*<td>NB101</td>", trip)
    End Sub

End Class
