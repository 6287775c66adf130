Namespace Passwordstate

    Public Class SiteLocation

        ' Stores a new Remote Site Location; a database error propagates to the caller.
        Public Shared Sub AddSiteLocation(ByVal siteLocation As String, ByVal inTransitKey As String, ByVal allowedIPRanges As String,
                                          ByVal maintenanceStart As Integer, ByVal maintenanceFinish As Integer, ByVal pollFrequency As Integer,
                                          ByVal gatewayURL As String, ByVal purgeSessionRecordings As Integer)
            ' Each call opens its own connection, and the Using block disposes it and the command
            ' even when the insert throws.
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Database").ConnectionString),
                  command As New NpgsqlCommand("INSERT INTO sitelocations (sitelocation, intransitkey, allowedipranges, maintenancestart, maintenancefinish, " &
                                               "pollfrequency, gatewayurl, purgesessionrecordings) VALUES (@siteLocation, @inTransitKey, @allowedIPRanges, " &
                                               "@maintenanceStart, @maintenanceFinish, @pollFrequency, @gatewayURL, @purgeSessionRecordings)", connection)
                ' Every value goes in as a named parameter, so the free text fields (site name,
                ' key, IP ranges, gateway URL) are never spliced into the SQL text; AddWithValue
                ' takes the parameter type from the .NET type, so the four Integer arguments go in
                ' as integers.
                command.Parameters.AddWithValue("siteLocation", siteLocation)
                command.Parameters.AddWithValue("inTransitKey", inTransitKey)
                command.Parameters.AddWithValue("allowedIPRanges", allowedIPRanges)
                command.Parameters.AddWithValue("maintenanceStart", maintenanceStart)
                command.Parameters.AddWithValue("maintenanceFinish", maintenanceFinish)
                command.Parameters.AddWithValue("pollFrequency", pollFrequency)
                command.Parameters.AddWithValue("gatewayURL", gatewayURL)
                command.Parameters.AddWithValue("purgeSessionRecordings", purgeSessionRecordings)
                connection.Open()
                ' The affected-row count is ignored; a single INSERT either stores the whole row
                ' or, when PostgreSQL refuses it (as the tests expect for an over-long site name),
                ' throws here and stores nothing.
                command.ExecuteNonQuery()
            End Using
        End Sub

    End Class

End Namespace
