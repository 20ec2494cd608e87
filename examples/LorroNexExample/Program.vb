Imports LorroNex

Module Program

    Sub Main()
        Dim stats As New StatsService
        ' StartService comes first and StopService last; the logs and trackers created between the
        ' two calls are what the session uploads when it stops.
        stats.StartService("example-api-key")

        Dim log As New EventLog("Example")
        log.LogInformation("Started", "The example started")
        log.LogWarning("Low disk", "Less than 1 GB free")
        log.LogError("Save failed", "The file is read-only", "at Example.Save()", 5)
        log.LogCustom("Exported", "3 records exported")
        ' LogEvent takes an Event built by the caller, so its time and type are chosen here and
        ' not by one of the Log helpers above.
        log.LogEvent(New [Event]("Audit", "User signed in", Date.Now, EventType.Custom))

        Dim units As New DataTracker("Units chosen")
        units.AddStatistic(New Statistic("metre"))
        units.AddStatistic(New Statistic("foot"))

        Dim export As New FeatureTracker("Export")
        export.StartTracking()
        ' The sleep keeps the feature tracked for about 200 ms before it stops.
        Threading.Thread.Sleep(200)
        export.StopTracking()

        stats.StopService()
        Console.WriteLine("Session sent; the stats server prints what it received.")
    End Sub

End Module
