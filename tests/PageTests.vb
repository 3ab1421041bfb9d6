Imports System.Globalization
Imports System.Linq
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test, so each test gets its own Site, with its own Run
''' prefix, cookies and rows, and Dispose removes those rows afterwards.
''' </summary>
Public Class PageTests
    Implements IDisposable

    ReadOnly user As New Site()
    ''' <summary>
    ''' A random serial number, also used as +1 to +3, so tests run side by side are unlikely to
    ''' share gateway numbers.
    ''' </summary>
    ReadOnly gateway As Integer = New Random().Next(1000, 1000000)

    Public Sub Dispose() Implements IDisposable.Dispose
        user.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the invariant culture so that the expected text does not depend on the culture of the
    ''' test machine.
    ''' </summary>
    Shared Function Shown(ByVal value As Date, ByVal format As String) As String
        Return value.ToString(format, CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub OpensAfterSignInWithYesterdayToTodayAndTheLists()
        Assert.Equal(HttpStatusCode.OK, user.Open().StatusCode)
        Assert.Equal(Shown(Date.Today.AddDays(-1), "dd/MM/yyyy"), user.Field("txtfrom"))
        Assert.Equal(Shown(Date.Today, "dd/MM/yyyy"), user.Field("txtto"))
        Assert.Equal({"All", "Failed", "Payment Initiated", "Succes"}, user.Options("cmbStatus"))
        ' A new hospital, Run, has no saved gateways, so only "All" is listed.
        Assert.Equal({"All"}, user.Options("ddlPayGateway"))
        Assert.Matches("<table id=""tblrptpat""[\s\S]*<th>#</th>[\s\S]*<th>Status</th>", user.Html)
    End Sub

    <Fact>
    Public Sub SendsARequestWithNoSessionToTheSignIn()
        ' Redirects are not followed, so the 302 itself is seen. The new client has no session
        ' cookie, so the page finds no hospital code.
        Using client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
            Dim response As HttpResponseMessage = client.GetAsync(Site.Page).Result
            Assert.Equal(HttpStatusCode.Found, response.StatusCode)
            Assert.EndsWith("/Login.aspx", response.Headers.Location.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub FirstLoadListsTheSavedGatewaysOnceEachAndThePaymentsOfYesterdayAndToday()
        user.AddGateway(user.Run, gateway, "First " & user.Run)
        ' Saving the same gateway twice must still list it once. The gateways of another hospital
        ' and of portal type "K" must not be listed at all.
        user.AddGateway(user.Run, gateway, "First " & user.Run)
        user.AddGateway(user.Run, gateway + 1, "Second " & user.Run)
        user.AddGateway("X" & user.Run, gateway + 2, "Other hospital")
        user.AddGateway(user.Run, gateway + 3, "Other portal", "K")
        user.AddPayment("TODAY", "P1", gateway, Site.Day(0), 1500D, "S")
        ' Day(1, 0) is midnight at the start of yesterday, which is kept by >= from. Day(2, 23) is
        ' the hour just before that, so OLD falls outside.
        user.AddPayment("YESTERDAY", "P1", gateway, Site.Day(1, 0), 20D, "N")
        user.AddPayment("OLD", "P1", gateway, Site.Day(2, 23), 30D, "F")
        user.Open()
        Assert.Equal({"All", "First " & user.Run, "Second " & user.Run}, user.Options("ddlPayGateway"))
        ' Rows come in date order, so yesterday's payment comes first.
        Assert.Equal({"YESTERDAY", "TODAY"}, user.Rows().Keys.ToArray())
        ' Rows collapses whitespace, so the amount, shown with two decimals, stands between single
        ' spaces.
        Assert.Contains(" 1500.00 ", user.Rows()("TODAY"))
        Assert.Contains(" Success ", user.Rows()("TODAY"))
    End Sub

    <Fact>
    Public Sub EachFilterShowsJustTheMatchingPayments()
        user.AddGateway(user.Run, gateway, "First")
        user.AddGateway(user.Run, gateway + 1, "Second")
        user.AddPayment("A", "P1", gateway, Site.Day(0), 10D, "S")
        user.AddPayment("B", "P2", gateway + 1, Site.Day(0, 11), 250.5D, "F")
        user.AddPayment("C", "P1", gateway, Site.Day(3, 15), 99D, "N")
        Dim today As String = Shown(Date.Today, "dd/MM/yyyy"), threeDaysAgo As String = Shown(Date.Today.AddDays(-3), "dd/MM/yyyy")
        user.Open()

        ' A one-day range still finds C at 15:00 three days ago, because the upper bound moves to
        ' the next midnight.
        user.Search(threeDaysAgo, threeDaysAgo)
        Assert.Equal({"C"}, user.Rows().Keys.ToArray())
        Dim row As String = user.Rows()("C")
        For Each shownText As String In {Shown(Site.Day(3, 15), "dd/MM/yyyy hh:mm tt"), " 99.00 ", "Name " & user.Run & "P1", "Payment Initiated"}
            Assert.Contains(shownText, row)
        Next

        ' The transaction ID is posted with spaces around it and still matches B.
        user.Search(threeDaysAgo, today, transID:=" " & user.Run & "B ")
        Assert.Equal({"B"}, user.Rows().Keys.ToArray())
        Assert.Contains(" Failed ", user.Rows()("B"))

        ' A lower-case patient number with spaces around it still matches, and the box shows it
        ' again upper case.
        user.Search(threeDaysAgo, today, patient:=" " & user.Run.ToLowerInvariant() & "p1 ")
        Assert.Equal({"C", "A"}, user.Rows().Keys.ToArray())
        Assert.Equal(user.Run & "P1", user.Field("txtPatientNo"))

        ' F, S and N are the posted values of cmbStatus, and each one picks out a single payment.
        For Each status In {New With {.Code = "F", .Rows = {"B"}}, New With {.Code = "S", .Rows = {"A"}}, New With {.Code = "N", .Rows = {"C"}}}
            user.Search(threeDaysAgo, today, status:=status.Code)
            Assert.Equal(status.Rows, user.Rows().Keys.ToArray())
        Next

        user.Search(threeDaysAgo, today, gateway:=(gateway + 1).ToString())
        Assert.Equal({"B"}, user.Rows().Keys.ToArray())

        ' A search that fails (the day after 31/12/9999 can't be held) shows no rows from before, and says so.
        user.Search(threeDaysAgo, "31/12/9999")
        Assert.Empty(user.Rows())
        Assert.Contains("alert('Search failed. Please try again.');", user.Html)
    End Sub

    <Fact>
    Public Sub ClearResetsTheFieldsToTodayAndShowsTodaysPayments()
        user.AddGateway(user.Run, gateway, "First")
        user.AddPayment("TODAY", "P1", gateway, Site.Day(0), 10D, "S")
        user.AddPayment("YESTERDAY", "P1", gateway, Site.Day(1), 10D, "S")
        user.Open()
        ' Clear is posted with every field filled in. All of them go back to today-to-today, "A"
        ' and "0", and only today's payment is shown.
        user.Search("01/01/2020", "01/02/2020", "X", "Y", "F", gateway.ToString(), button:="btnClear")
        For Each field In {"txtfrom", "txtto", "txtTransID", "txtPatientNo", "cmbStatus", "ddlPayGateway"}.Zip(
                {Shown(Date.Today, "dd/MM/yyyy"), Shown(Date.Today, "dd/MM/yyyy"), "", "", "A", "0"}, Function(name, value) New With {name, value})
            Assert.Equal(field.value, user.Field(field.name))
        Next
        Assert.Equal({"TODAY"}, user.Rows().Keys.ToArray())
    End Sub

    <Fact>
    Public Sub ABlankDateBoxFallsBackToYesterdayToToday()
        user.AddPayment("TODAY", "P1", gateway, Site.Day(0), 10D, "S")
        user.AddPayment("YESTERDAY", "P1", gateway, Site.Day(1), 10D, "S")
        user.AddPayment("OLD", "P1", gateway, Site.Day(3), 10D, "S")
        user.Open()
        ' With the from box blank, both boxes go back to yesterday-to-today, even though the to
        ' box was given three days ago, so OLD is not shown.
        user.Search("", Shown(Date.Today.AddDays(-3), "dd/MM/yyyy"))
        Assert.Equal(Shown(Date.Today.AddDays(-1), "dd/MM/yyyy"), user.Field("txtfrom"))
        Assert.Equal(Shown(Date.Today, "dd/MM/yyyy"), user.Field("txtto"))
        Assert.Equal({"YESTERDAY", "TODAY"}, user.Rows().Keys.ToArray())
    End Sub

    <Fact>
    Public Sub ServesEveryScriptAndStyleSheetThePageNames()
        user.Open()
        ' The addresses are HTML-decoded because an & in a query string is written as &amp; in the
        ' page.
        Dim addresses = Regex.Matches(user.Html, "<(?:script src|link href)=""([^""]+)""").Cast(Of Match)().Select(Function(m) WebUtility.HtmlDecode(m.Groups(1).Value)).ToArray()
        ' Adding a script or style sheet to the page, or removing one, changes this count.
        Assert.Equal(10, addresses.Length)
        For Each address As String In addresses
            ' Each address is resolved against the page's own URL, so relative paths work.
            Dim response As HttpResponseMessage = user.Client.GetAsync(New Uri(New Uri(Site.Page), address)).Result
            Assert.True(response.IsSuccessStatusCode, address & ": " & response.StatusCode.ToString())
        Next
    End Sub
End Class
