Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Npgsql

' Drives the started site as a browser does, and puts the rows a test needs into its database.
' Every row a test adds carries its own prefix, Run, so that a test reads only its own payments.
Public Class Site
    Implements IDisposable

    Public Shared ReadOnly Address As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080")
    Public Shared ReadOnly Page As String = Address & "/PP/OnlinePaymentSearch.aspx"
    Shared ReadOnly ConnectionString As String = Regex.Match(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/Web.config")), "connectionString=""([^""]*)""").Groups(1).Value

    Public ReadOnly Run As String = "R" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpperInvariant()
    Public ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Public Html As String

    Public Shared Function Day(ByVal daysAgo As Integer, Optional ByVal hour As Integer = 10) As Date
        Return Date.Today.AddDays(-daysAgo).AddHours(hour)
    End Function

    Public Sub Execute(ByVal sql As String, ParamArray values() As Object)
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, values(i))
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub AddGateway(ByVal hoCode As String, ByVal slno As Integer, ByVal name As String, Optional ByVal portalType As String = "P")
        Execute("INSERT INTO PORTAL_SAVEDGATEWAY VALUES (@p0, @p1, @p2, @p3)", hoCode, slno, name, portalType)
    End Sub

    ' Adds the patient Run & patient, named "Name " & Run & patient, unless there already.
    Public Sub AddPayment(ByVal id As String, ByVal patient As String, ByVal gateway As Integer, ByVal paidOn As Date, ByVal amount As Decimal, ByVal status As String)
        Execute("INSERT INTO PATIENT VALUES (@p0, @p1) ON CONFLICT DO NOTHING", Run & patient, "Name " & Run & patient)
        Execute("INSERT INTO ONLINEPAYMENT (OPC_TRANSACTIONID, PT_NO, PG_SLNO, OPD_DATE, OPN_AMOUNT, OPC_PAYMENTSTATUS) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                Run & id, Run & patient, gateway, paidOn, amount, status)
    End Sub

    ' Signs in to the hospital Run through the sign-in stand-in, which sends the browser on to the page.
    Public Function Open() As HttpResponseMessage
        Dim response As HttpResponseMessage = Client.GetAsync(Address & "/Login.aspx?hocode=" & Run).Result
        Html = response.Content.ReadAsStringAsync().Result
        Return response
    End Function

    ' Posts the form back as the browser does, with the page's hidden fields, the given fields and the button.
    Public Sub Post(ByVal button As String, ByVal fields As Dictionary(Of String, String))
        Dim form As New Dictionary(Of String, String)(fields)
        For Each hidden As Match In Regex.Matches(Html, "<input type=""hidden"" name=""(__\w+)"" id=""\w+"" value=""([^""]*)""")
            form(hidden.Groups(1).Value) = WebUtility.HtmlDecode(hidden.Groups(2).Value)
        Next
        form(button) = Regex.Match(Html, "name=""" & button & """ value=""([^""]*)""").Groups(1).Value
        Html = Client.PostAsync(Page, New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result
    End Sub

    Public Sub Search(ByVal fromText As String, ByVal toText As String, Optional ByVal transID As String = "", Optional ByVal patient As String = "",
                      Optional ByVal status As String = "A", Optional ByVal gateway As String = "0", Optional ByVal button As String = "butsearch")
        Post(button, New Dictionary(Of String, String) From {{"txtfrom", fromText}, {"txtto", toText}, {"txtTransID", transID},
             {"txtPatientNo", patient}, {"cmbStatus", status}, {"ddlPayGateway", gateway}})
    End Sub

    ' The value of an input, or the selected option of a list.
    Public Function Field(ByVal name As String) As String
        Dim input As Match = Regex.Match(Html, "<input[^>]*name=""" & name & """[^>]*>")
        If input.Success Then Return Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value
        Return Regex.Match(Html, "<select name=""" & name & """[\s\S]*?<option selected=""selected"" value=""([^""]*)""").Groups(1).Value
    End Function

    Public Function Options(ByVal name As String) As String()
        Dim list As String = Regex.Match(Html, "<select name=""" & name & """[\s\S]*?</select>").Value
        Return Regex.Matches(list, "<option[^>]*>([^<]*)</option>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    ' This test's rows of the results, by transaction ID without the prefix, each with its rendered text.
    Public Function Rows() As Dictionary(Of String, String)
        Return Regex.Matches(Html, "data-TxnID= """ & Run & "(\w+)""[\s\S]*?</tr>").Cast(Of Match)().
            ToDictionary(Function(m) m.Groups(1).Value, Function(m) Regex.Replace(m.Value, "\s+", " "))
    End Function

    ' Takes the test's rows out again, so that they show in no other search.
    Public Sub Dispose() Implements IDisposable.Dispose
        Execute("DELETE FROM ONLINEPAYMENT WHERE OPC_TRANSACTIONID LIKE @p0", Run & "%")
        Execute("DELETE FROM PATIENT WHERE PT_NO LIKE @p0", Run & "%")
        Execute("DELETE FROM PORTAL_SAVEDGATEWAY WHERE PGC_HOCODE LIKE @p0", "%" & Run)
        Client.Dispose()
    End Sub
End Class
