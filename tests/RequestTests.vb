''' <summary>
''' Checks that new bug reports and feature requests start with create, update and finished dates of
''' 1 January 1900, a Date.MinValue deadline and empty remark and linked-task lists.
''' </summary>
Public Class RequestTests

    <Fact>
    Public Sub BugReportsAndFeatureRequestsStartWithUnsetDatesAndEmptyLists()
        Dim bug As New DEV_BugReport
        Dim request As New DEV_FeatureRequest
        For Each unset In {bug.CreateDatum, bug.UpdateDatum, bug.FinishedDatum,
                           request.CreateDatum, request.UpdateDatum, request.FinishedDatum}
            Assert.Equal(#1/1/1900#, unset)
        Next
        Assert.Equal(Date.MinValue, bug.DeadLine)
        Assert.Equal(Date.MinValue, request.DeadLine)
        Assert.Empty(bug.Remarks)
        Assert.Empty(bug.LinkedTasks)
        Assert.Empty(request.Remarks)
        Assert.Empty(request.LinkedTasks)
    End Sub

    <Fact>
    Public Sub BugRemarkIsDatedWhenMade()
        ' Reading the clock before and after construction brackets the remark's timestamp.
        Dim before = Date.Now
        Dim remark As New DEV_BugRemark
        Assert.InRange(remark.DateAdded, before, Date.Now)
    End Sub

End Class
