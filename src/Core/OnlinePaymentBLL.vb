Imports System.Configuration
Imports System.Data
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Reads payments from the database named by the "Payments" connection string; each call builds
    ''' its own adapter and connection and returns a new DataTable.
    ''' </summary>
    Public Class OnlinePaymentBLL

        ' The payments from the start of fromDate to the end of toDate, with their patient. Status is
        ' "All", "Failure", "Success" or "Pending"; every other argument filters only when it is not
        ' empty, and matches exactly.
        Public Function GetPaymentDetails(ByVal patientNo As String, ByVal transType As String, ByVal fromDate As Date, ByVal toDate As Date,
                                          ByVal payFrom As String, ByVal status As String, ByVal gatewayID As String, ByVal transID As String) As DataTable
            ' An empty code switches the status filter off, so "All", and any status text not
            ' listed below, returns payments of every status.
            Dim code As String = ""
            Select Case status
                Case "Failure" : code = "F"
                Case "Success" : code = "S"
                Case "Pending" : code = "N"
            End Select
            Dim dt As New DataTable
            ' Each optional filter is written as (@x = '' OR column = @x), so an empty string
            ' turns it off, and the gateway number is compared as text. The inner join leaves out
            ' payments whose patient is not in PATIENT. The quoted aliases keep the column names
            ' upper case in the DataTable, while the unquoted txndate comes back lower case.
            Using da As New NpgsqlDataAdapter("SELECT p.OPC_PGRECEIPTNO AS ""OPC_PGRECEIPTNO"", p.OPC_PGPAYMENTMODE AS ""OPC_PGPAYMENTMODE""," &
                    " p.OPC_TRANSACTIONID AS ""OPC_TRANSACTIONID"", to_char(p.OPD_DATE, 'DD/MM/YYYY') AS txndate, p.OPC_PGTXNID AS ""OPC_PGTXNID""," &
                    " p.OPC_TRANSTYPE AS ""OPC_TRANSTYPE"", t.PT_NO AS ""PT_NO"", t.PTC_PTNAME AS ""PTC_PTNAME"", p.OPN_AMOUNT AS ""OPN_AMOUNT""," &
                    " p.OPC_INFO AS ""Info"", p.OPC_FROM AS ""OPC_FROM"", p.OPC_PAYMENTSTATUS AS ""OPC_PAYMENTSTATUS"", p.OPD_DATE AS ""OPD_DATE""" &
                    " FROM ONLINEPAYMENT p JOIN PATIENT t ON t.PT_NO = p.PT_NO WHERE p.OPD_DATE >= @from AND p.OPD_DATE < @to" &
                    " AND (@patno = '' OR p.PT_NO = @patno) AND (@transtype = '' OR p.OPC_TRANSTYPE = @transtype)" &
                    " AND (@payfrom = '' OR p.OPC_FROM = @payfrom) AND (@status = '' OR p.OPC_PAYMENTSTATUS = @status)" &
                    " AND (@gateway = '' OR p.PG_SLNO::text = @gateway) AND (@transid = '' OR p.OPC_TRANSACTIONID = @transid)" &
                    " ORDER BY p.OPD_DATE",
                    ConfigurationManager.ConnectionStrings("Payments").ConnectionString)
                With da.SelectCommand.Parameters
                    .AddWithValue("from", fromDate.Date)
                    ' The upper bound is exclusive at the midnight after toDate, so all of toDate
                    ' counts: a toDate of 5 March at any hour gives OPD_DATE < 6 March 00:00. For
                    ' a toDate of 31/12/9999, AddDays throws and no query runs.
                    .AddWithValue("to", toDate.Date.AddDays(1))
                    .AddWithValue("patno", patientNo)
                    .AddWithValue("transtype", transType)
                    .AddWithValue("payfrom", payFrom)
                    .AddWithValue("status", code)
                    .AddWithValue("gateway", gatewayID)
                    .AddWithValue("transid", transID)
                End With
                ' Fill opens and closes the connection itself.
                da.Fill(dt)
            End Using
            Return dt
        End Function

    End Class
End Namespace
