Imports System.Configuration
Imports System.Data
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Reads the gateways a hospital has saved, from the "Payments" database.
    ''' </summary>
    Public Class PortalUserBLL

        ' The gateways a hospital has saved, once for each time it saved them; an empty gatewayID
        ' or portalType selects them all.
        Public Function GetSavedGateways(ByVal hoCode As String, ByVal gatewayID As String, ByVal portalType As String) As DataTable
            Dim dt As New DataTable
            ' The hospital code always filters, and matches exactly. Gateway and portal type are
            ' turned off by an empty string, the serial number is compared as text, and there is
            ' no DISTINCT and no ORDER BY.
            Using da As New NpgsqlDataAdapter("SELECT PG_SLNO AS ""PG_SLNO"", PGC_PAYGATEWAYNAME AS ""PGC_PAYGATEWAYNAME"" FROM PORTAL_SAVEDGATEWAY" &
                    " WHERE PGC_HOCODE = @hocode AND (@gateway = '' OR PG_SLNO::text = @gateway) AND (@type = '' OR PGC_PORTALTYPE = @type)",
                    ConfigurationManager.ConnectionStrings("Payments").ConnectionString)
                ' An empty hoCode matches only the rows saved with an empty hospital code.
                da.SelectCommand.Parameters.AddWithValue("hocode", hoCode)
                da.SelectCommand.Parameters.AddWithValue("gateway", gatewayID)
                da.SelectCommand.Parameters.AddWithValue("type", portalType)
                da.Fill(dt)
            End Using
            Return dt
        End Function

    End Class
End Namespace
