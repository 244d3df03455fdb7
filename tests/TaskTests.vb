Imports System.Globalization
Imports System.Threading

''' <summary>
''' Checks task totals and HTML templates, and how planning entries and work logs show their time,
''' clone themselves and read values through to their task.
''' </summary>
Public Class TaskTests

    <Theory>
    <InlineData(5, "000:05:00")>
    <InlineData(1510, "025:10:00")>
    <InlineData(6000, "100:00:00")>
    Public Sub TotalsAreShownAsHoursMinutesSeconds(minutes As Integer, expected As String)
        ' Totals are minutes shown as hours:minutes:seconds with hours padded to three digits, so
        ' 1510 minutes is 25 h 10 min, 025:10:00, and 6000 gives 100:00:00.
        Dim task As New DEV_Task With {.WorkTotal = minutes, .ScheduleTotal = minutes}
        Assert.Equal(expected, task.WorkTotalFormat)
        Assert.Equal(expected, task.ScheduleTotalFormat)
    End Sub

    <Theory>
    <InlineData(False, False, "$$ListName$$:")>
    <InlineData(True, False, "Planning:<li>Ann <em>(02/03/2024)</em></li>")>
    <InlineData(False, True, "Werk Gechiedenis:<li>Bob <em>(04/05/2024)</em></li>")>
    <InlineData(True, True, "Planning:<li>Ann <em>(02/03/2024)</em></li><li>Bob <em>(04/05/2024)</em></li>")>
    Public Sub SmallHtmlFillsTheTemplate(withSchedule As Boolean, withWorkLogs As Boolean, expectedList As String)
        ' The description's CR LF pair must come out as <br> in the filled template.
        Dim task As New DEV_Task With {.Name = "Fix", .Project = "Tracker", .Category = "UI", .AssignedTo = "Cas",
            .StartDatum = New Date(2024, 1, 9), .DeadLine = New Date(2024, 12, 31), .Description = "a" & vbCrLf & "b"}
        task.Schedules.Add(New DEV_TaskSchedule With {.ScheduleBy = "Ann", .ScheduleDate = New Date(2024, 3, 2)})
        task.WorkLogs.Add(New DEV_WorkLog With {.WorkBy = "Bob", .WorkDate = New Date(2024, 5, 4)})
        ' The invariant culture pins the date separator to a slash; the Finally restores the
        ' thread's culture so later tests are unaffected.
        Dim culture = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Try
            ' Dates read day first (9 January 2024 gives 09/01/2024), unset priority and state
            ' show as Low and Open, and $$List$$ holds schedule items before work-log items; with
            ' neither list $$ListName$$ stays as typed and $$List$$ becomes empty.
            Assert.Equal("Fix|Tracker|Low|UI|09/01/2024|31/12/2024|Open|Cas|a<br>b|" & expectedList,
                task.GetTaskSmallHtml("$$Name$$|$$Project$$|$$Priority$$|$$Category$$|$$Startdate$$|$$DeadLine$$|" &
                    "$$Status$$|$$Assignedto$$|$$Beschrijving$$|$$ListName$$:$$List$$", withSchedule, withWorkLogs))
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub SmallHtmlLeavesAnUnsetDescriptionBlank()
        ' A task whose description was never set fills $$Beschrijving$$ with an empty string.
        Assert.Equal("[]", New DEV_Task().GetTaskSmallHtml("[$$Beschrijving$$]", False, False))
    End Sub

    <Fact>
    Public Sub PlanningEntryShowsItsTimeClonesAndReadsThroughToItsTask()
        Dim entry As New DEV_TaskSchedule With {.ScheduleID = 7, .TaskID = 3, .ScheduleBy = "Ann",
            .ScheduleDate = New Date(2024, 3, 2), .ScheduleMinutes = 90, .Description = "plan"}
        ' 90 minutes reads as 1 hour and 30 minutes, written 1u30.
        Assert.Equal("1u30", entry.ItemTime)
        Assert.Equal("Ann", entry.ItemBy)
        Assert.Equal(New Date(2024, 3, 2), entry.ItemDate)

        entry.Task = New DEV_Task With {.Project = "Tracker", .AssignedTo = "Cas", .DepartmentID = 2,
            .PercentComplete = 40, .PriorityID = CType(2, DEV_Priorities), .StateID = CType(3, DEV_States), .ScheduleTotal = 90}
        ' The Task_ properties copy the linked task's values, its schedule total formatted as
        ' hours:minutes:seconds.
        Assert.Equal("Tracker", entry.Task_Project)
        Assert.Equal(CType(2, DEV_Priorities), entry.Task_PriorityID)
        Assert.Equal(CType(3, DEV_States), entry.Task_StateID)
        Assert.Equal("001:30:00", entry.Task_ScheduleTotalFormat)

        ' The clone copies the entry's own fields but not its task link, so each Task_ property
        ' falls back to an empty string or the zero value Low or Open.
        Dim clone = entry.GetMyClone()
        Assert.Equal({7, 3, 90}, {clone.ScheduleID, clone.TaskID, clone.ScheduleMinutes})
        Assert.Equal("plan", clone.Description)
        Assert.Null(clone.Task)
        Assert.Equal("", clone.Task_Project)
        Assert.Equal(DEV_Priorities.Low, clone.Task_PriorityID)
        Assert.Equal(DEV_States.Open, clone.Task_StateID)
        Assert.Equal("", clone.Task_ScheduleTotalFormat)
    End Sub

    <Fact>
    Public Sub WorkLogShowsItsTimeClonesAndReadsThroughToItsTask()
        Dim log As New DEV_WorkLog With {.WorkLogID = 8, .TaskID = 3, .WorkBy = "Bob",
            .WorkDate = New Date(2024, 5, 4), .WorkMinutes = 65, .Description = "done"}
        ' Minutes are not padded: 65 minutes is 1u5, not 1u05.
        Assert.Equal("1u5", log.ItemTime)
        Assert.Equal("Bob", log.ItemBy)
        Assert.Equal(New Date(2024, 5, 4), log.ItemDate)

        log.Task = New DEV_Task With {.AssignedTo = "Cas", .PriorityID = CType(2, DEV_Priorities), .WorkTotal = 65}
        Assert.Equal("Cas", log.Task_AssignedTo)
        Assert.Equal(CType(2, DEV_Priorities), log.Task_PriorityID)
        Assert.Equal("001:05:00", log.Task_WorkTotalFormat)

        ' As with planning entries, the clone drops the task link and its read-through values fall
        ' back to empty or Low.
        Dim clone = log.GetMyClone()
        Assert.Equal({8, 3, 65}, {clone.WorkLogID, clone.TaskID, clone.WorkMinutes})
        Assert.Equal("done", clone.Description)
        Assert.Null(clone.Task)
        Assert.Equal("", clone.Task_AssignedTo)
        Assert.Equal(DEV_Priorities.Low, clone.Task_PriorityID)
        Assert.Equal("", clone.Task_WorkTotalFormat)
    End Sub

End Class
