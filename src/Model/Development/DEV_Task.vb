' Defines a task and its child records. DEV_Task holds the task's fields plus lists of test logs,
' work logs, schedules, links, documents, feature requests and bug reports, and it renders itself
' into an HTML snippet by filling a placeholder template. DEV_TaskSchedule and DEV_WorkLog are
' parallel time entries measured in minutes. Each can hold a back reference to its DEV_Task and
' passes selected task fields through Task_* properties with fallbacks. DEV_TestLog and DEV_Url
' are plain records. The work and schedule totals on a task are stored values that FormatTotal
' reads as minutes; they are not sums of the lists.
Namespace Model.Development
''' <summary>
''' Has no constructor, so every Date field starts at Date.MinValue and every String at Nothing.
''' DEV_FeatureRequest differs by presetting its dates to 1900-01-01.
''' </summary>
Public Class DEV_Task


    Private _ID As Integer
    Private _CreateDatum As DateTime
    Private _UpdateDatum As DateTime
    Private _Name As String
    Private _CreatedByID As Integer
    Private _CreatedBy As String
    Private _UpdatedByID As Integer
    Private _UpdatedBy As String
    Private _AssignedToID As Integer
    Private _AssignedTo As String
    Private _PriorityID As DEV_Priorities
    Private _ProjectID As Integer
    Private _Project As String
    Private _CategoryID As Integer
    Private _Category As String
    Private _StateID As DEV_States
    Private _PercentComplete As Integer
    Private _FinishedDatum As DateTime
    Private _Description As String
    ''' <summary>
    ''' Published, PublishDescription, PublishNotes and TaskPublishID are independent fields.
    ''' Setting one never changes the others.
    ''' </summary>
    Private _PublishDescription As String
    Private _Published As Boolean
    ''' <summary>
    ''' A single string here, whereas DEV_FeatureRequest keeps its remarks as a list of objects.
    ''' </summary>
    Private _Remarks As String
    Private _DepartmentID As Integer
    Private _StartDatum As Date
    Private _DeadLine As Date
    ''' <summary>
    ''' Kept apart from PriorityID and never read by this class, so any ordering by it happens in
    ''' callers.
    ''' </summary>
    Private _PriorityOrder As Integer
    Private _IsPublic As Boolean
    ''' <summary>
    ''' The test status is stored on the task itself; nothing here derives it from the entries in
    ''' TestLogs.
    ''' </summary>
    Private _TestStatus As DEV_TestStates
    ''' <summary>
    ''' Each list starts empty and is returned by reference, so callers fill it in place. The
    ''' setters replace the list object itself.
    ''' </summary>
    Private _TestLogs As New List(Of DEV_TestLog)
    Private _WorkLogs As New List(Of DEV_WorkLog)
    Private _Schedules As New List(Of DEV_TaskSchedule)
    Private _Urls As New List(Of DEV_Url)
    Private _Docs As New List(Of DEV_Doc)
    ''' <summary>
    ''' DEV_FeatureRequest has its own LinkedTasks list, and each side of the link is filled
    ''' separately.
    ''' </summary>
    Private _Requests As New List(Of DEV_FeatureRequest)
    Private _Bugs As New List(Of DEV_BugReport)
    Private _PublishNotes As String
    Private _TaskPublishID As Integer
    ''' <summary>
    ''' Both totals are taken as minutes by FormatTotal. Callers set them; they are not recomputed
    ''' from WorkLogs or Schedules.
    ''' </summary>
    Private _WorkTotal As Integer
    Private _ScheduleTotal As Integer

    Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property

    Property CreateDatum() As DateTime
        Get
            Return _CreateDatum
        End Get
        Set(ByVal value As DateTime)
            _CreateDatum = value
        End Set
    End Property

    Property UpdateDatum() As DateTime
        Get
            Return _UpdateDatum
        End Get
        Set(ByVal value As DateTime)
            _UpdateDatum = value
        End Set
    End Property

    Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Property CreatedByID() As Integer
        Get
            Return _CreatedByID
        End Get
        Set(ByVal value As Integer)
            _CreatedByID = value
        End Set
    End Property

    Property CreatedBy() As String
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As String)
            _CreatedBy = value
        End Set
    End Property

    Property UpdatedByID() As Integer
        Get
            Return _UpdatedByID
        End Get
        Set(ByVal value As Integer)
            _UpdatedByID = value
        End Set
    End Property

    Property UpdatedBy() As String
        Get
            Return _UpdatedBy
        End Get
        Set(ByVal value As String)
            _UpdatedBy = value
        End Set
    End Property

    Property AssignedToID() As Integer
        Get
            Return _AssignedToID
        End Get
        Set(ByVal value As Integer)
            _AssignedToID = value
        End Set
    End Property

    Property AssignedTo() As String
        Get
            Return _AssignedTo
        End Get
        Set(ByVal value As String)
            _AssignedTo = value
        End Set
    End Property

    Property PriorityID() As DEV_Priorities
        Get
            Return _PriorityID
        End Get
        Set(ByVal value As DEV_Priorities)
            _PriorityID = value
        End Set
    End Property

    Property ProjectID() As Integer
        Get
            Return _ProjectID
        End Get
        Set(ByVal value As Integer)
            _ProjectID = value
        End Set
    End Property

    Property Project() As String
        Get
            Return _Project
        End Get
        Set(ByVal value As String)
            _Project = value
        End Set
    End Property

    Property CategoryID() As Integer
        Get
            Return _CategoryID
        End Get
        Set(ByVal value As Integer)
            _CategoryID = value
        End Set
    End Property

    Property Category() As String
        Get
            Return _Category
        End Get
        Set(ByVal value As String)
            _Category = value
        End Set
    End Property

    Property StateID() As DEV_States
        Get
            Return _StateID
        End Get
        Set(ByVal value As DEV_States)
            _StateID = value
        End Set
    End Property

    Property PercentComplete() As Integer
        Get
            Return _PercentComplete
        End Get
        Set(ByVal value As Integer)
            _PercentComplete = value
        End Set
    End Property

    Property FinishedDatum() As DateTime
        Get
            Return _FinishedDatum
        End Get
        Set(ByVal value As DateTime)
            _FinishedDatum = value
        End Set
    End Property

    Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    Property PublishDescription() As String
        Get
            Return _PublishDescription
        End Get
        Set(ByVal value As String)
            _PublishDescription = value
        End Set
    End Property

    Property Published() As Boolean
        Get
            Return _Published
        End Get
        Set(ByVal value As Boolean)
            _Published = value
        End Set
    End Property

    Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    Property DepartmentID() As Integer
        Get
            Return _DepartmentID
        End Get
        Set(ByVal value As Integer)
            _DepartmentID = value
        End Set
    End Property

    Property StartDatum() As Date
        Get
            Return _StartDatum
        End Get
        Set(ByVal value As Date)
            _StartDatum = value
        End Set
    End Property

    Property DeadLine() As Date
        Get
            Return _DeadLine
        End Get
        Set(ByVal value As Date)
            _DeadLine = value
        End Set
    End Property

    Property PriorityOrder() As Integer
        Get
            Return _PriorityOrder
        End Get
        Set(ByVal value As Integer)
            _PriorityOrder = value
        End Set
    End Property

    Property IsPublic() As Boolean
        Get
            Return _IsPublic
        End Get
        Set(ByVal value As Boolean)
            _IsPublic = value
        End Set
    End Property

    Property TestStatus() As DEV_TestStates
        Get
            Return _TestStatus
        End Get
        Set(ByVal value As DEV_TestStates)
            _TestStatus = value
        End Set
    End Property

    Property TestLogs() As List(Of DEV_TestLog)
        Get
            Return _TestLogs
        End Get
        Set(ByVal value As List(Of DEV_TestLog))
            _TestLogs = value
        End Set
    End Property

    Property WorkLogs() As List(Of DEV_WorkLog)
        Get
            Return _WorkLogs
        End Get
        Set(ByVal value As List(Of DEV_WorkLog))
            _WorkLogs = value
        End Set
    End Property

    Property Schedules() As List(Of DEV_TaskSchedule)
        Get
            Return _Schedules
        End Get
        Set(ByVal value As List(Of DEV_TaskSchedule))
            _Schedules = value
        End Set
    End Property

    Property Urls() As List(Of DEV_Url)
        Get
            Return _Urls
        End Get
        Set(ByVal value As List(Of DEV_Url))
            _Urls = value
        End Set
    End Property

    Property Docs() As List(Of DEV_Doc)
        Get
            Return _Docs
        End Get
        Set(ByVal value As List(Of DEV_Doc))
            _Docs = value
        End Set
    End Property

    Property Requests() As List(Of DEV_FeatureRequest)
        Get
            Return _Requests
        End Get
        Set(ByVal value As List(Of DEV_FeatureRequest))
            _Requests = value
        End Set
    End Property

    Property Bugs() As List(Of DEV_BugReport)
        Get
            Return _Bugs
        End Get
        Set(ByVal value As List(Of DEV_BugReport))
            _Bugs = value
        End Set
    End Property

    Property PublishNotes() As String
        Get
            Return _PublishNotes
        End Get
        Set(ByVal value As String)
            _PublishNotes = value
        End Set
    End Property

    Property TaskPublishID() As Integer
        Get
            Return _TaskPublishID
        End Get
        Set(ByVal value As Integer)
            _TaskPublishID = value
        End Set
    End Property

    Property WorkTotal() As Integer
        Get
            Return _WorkTotal
        End Get
        Set(ByVal value As Integer)
            _WorkTotal = value
        End Set
    End Property

    ''' <summary>
    ''' Recomputed from _WorkTotal on every read, so it always reflects the current total.
    ''' </summary>
    ReadOnly Property WorkTotalFormat() As String
        Get
            Return FormatTotal(_WorkTotal)
        End Get
    End Property

    Property ScheduleTotal() As Integer
        Get
            Return _ScheduleTotal
        End Get
        Set(ByVal value As Integer)
            _ScheduleTotal = value
        End Set
    End Property

    ReadOnly Property ScheduleTotalFormat() As String
        Get
            Return FormatTotal(_ScheduleTotal)
        End Get
    End Property

    ''' <summary>
    ''' Turns a minute count into hhh:mm:ss, with seconds fixed at 00. Example: for 125, minutes are
    ''' 125 Mod 60 = 5, padded to 05. Hours are (125 - 5) \ 60 = 2, padded to 002. The result is
    ''' 002:05:00. Hours get at least three digits: 25 hours becomes 025, and 1000 hours stays 1000.
    ''' </summary>
    Private Function FormatTotal(ByVal _total As Integer) As String
        Dim _uur As Integer
        Dim _minutes As Integer
        Dim _seconds As String = "00"
        ' In Visual Basic, Mod keeps the sign of the dividend, so the padding below expects a
        ' total of zero or more.
        _minutes = _total Mod 60
        Dim _minSt As String
        If _minutes < 10 Then
            _minSt = "0" & _minutes
        Else
            ' Implicit Integer-to-String conversion; values from 10 to 59 already have two digits.
            _minSt = _minutes
        End If
        ' Removing the remainder first makes the division exact, leaving whole hours only.
        _uur = (_total - _minutes) \ 60
        Dim _uurSt As String = ""
        ' The prefix holds only the missing zeros: 7 hours gets 00 (007), 42 hours gets 0 (042),
        ' and 100 or more gets none.
        If _uur < 10 Then
            _uurSt = "00"
        ElseIf _uur < 100 Then
            _uurSt = "0"
        End If
        Return _uurSt & _uur & ":" & _minSt & ":" & _seconds
    End Function

    ''' <summary>
    ''' Fills the template with plain String.Replace. Every occurrence of a placeholder is replaced,
    ''' and placeholder names must match in case. The template must not be Nothing. A string
    ''' property that is Nothing simply removes its placeholder, because String.Replace with a null
    ''' new value deletes the matches.
    ''' </summary>
    Function GetTaskSmallHtml(ByVal template As String, ByVal withSchedule As Boolean, _
                              ByVal withWorkLogs As Boolean) As String

        Dim _result As String
        _result = template
        _result = _result.Replace("$$Name$$", Name)
        _result = _result.Replace("$$Project$$", Project)
        ' Enum ToString gives the member name, or the number when the value matches no member.
        _result = _result.Replace("$$Priority$$", PriorityID.ToString)
        _result = _result.Replace("$$Category$$", Category)
        ' In a custom format, / becomes the current culture's date separator, so the output can
        ' differ between machines. An unset StartDatum or DeadLine prints as 01/01/0001, because
        ' DEV_Task has no constructor to preset it.
        _result = _result.Replace("$$Startdate$$", StartDatum.ToString("dd/MM/yyyy"))
        _result = _result.Replace("$$DeadLine$$", DeadLine.ToString("dd/MM/yyyy"))
        _result = _result.Replace("$$Status$$", StateID.ToString)
        _result = _result.Replace("$$Assignedto$$", AssignedTo)
        ' An unset Description leaves a blank like the fields above. Only CRLF pairs become <br>;
        ' a lone LF or CR stays as it is.
        _result = _result.Replace("$$Beschrijving$$", If(Description, "").Replace(vbCrLf, "<br>"))
        Dim _List As String = ""
        ' Both list blocks write to the same _List and the same $$ListName$$. With both flags set,
        ' the label becomes Planning and the work log items follow the schedule items in one list.
        ' With neither flag set, $$ListName$$ stays in the output and $$List$$ becomes empty. For
        ' Each requires the list it walks to be a list, not Nothing.
        If withSchedule Then
            _result = _result.Replace("$$ListName$$", "Planning")
            For Each _schedule In Schedules
                ' The & operator treats a ScheduleBy of Nothing as an empty string, so the item
                ' still renders.
                _List = _List & "<li>" & _schedule.ScheduleBy & " <em>(" & _schedule.ScheduleDate.ToString("dd/MM/yyyy") & ")</em></li>"
            Next
        End If
        If withWorkLogs Then
            ' This label takes effect only when the schedule block has not already replaced the
            ' placeholder; otherwise the Replace finds nothing.
            _result = _result.Replace("$$ListName$$", "Werk Gechiedenis")
            For Each _workLog In WorkLogs
                _List = _List & "<li>" & _workLog.WorkBy & " <em>(" & _workLog.WorkDate.ToString("dd/MM/yyyy") & ")</em></li>"
            Next
        End If
        ' Runs even when no list was built, so $$List$$ never survives into the output.
        _result = _result.Replace("$$List$$", _List)
        Return _result
    End Function

End Class
''' <summary>
''' One planned time slot of a task: who, on which date and for how many minutes. It can hold an
''' optional reference back to its DEV_Task.
''' </summary>
Public Class DEV_TaskSchedule

    ''' <summary>
    ''' Creator, last updater and scheduled person are each stored as an ID and a name. Nothing ties
    ''' the two halves of each pair together.
    ''' </summary>
    Private _ScheduleID As Integer
    Private _TaskID As Integer
    Private _TaskName As String
    Private _CreationDate As Date
    Private _CreationByID As Integer
    Private _CreationBy As String
    Private _LastUpdateDate As Date
    Private _LastUpdateByID As Integer
    Private _LastUpdateBy As String
    Private _ScheduleDate As Date
    Private _ScheduleByID As Integer
    Private _ScheduleBy As String
    Private _Description As String
    Private _ScheduleMinutes As Integer
    ''' <summary>
    ''' An optional back reference that GetMyClone leaves out. TaskID is stored separately and is
    ''' never checked against it.
    ''' </summary>
    Private _Task As DEV_Task

    Property ScheduleID() As Integer
        Get
            Return _ScheduleID
        End Get
        Set(ByVal value As Integer)
            _ScheduleID = value
        End Set
    End Property

    Property TaskID() As Integer
        Get
            Return _TaskID
        End Get
        Set(ByVal value As Integer)
            _TaskID = value
        End Set
    End Property

    Property TaskName() As String
        Get
            Return _TaskName
        End Get
        Set(ByVal value As String)
            _TaskName = value
        End Set
    End Property

    Property CreationDate() As Date
        Get
            Return _CreationDate
        End Get
        Set(ByVal value As Date)
            _CreationDate = value
        End Set
    End Property

    Property CreationByID() As Integer
        Get
            Return _CreationByID
        End Get
        Set(ByVal value As Integer)
            _CreationByID = value
        End Set
    End Property

    Property CreationBy() As String
        Get
            Return _CreationBy
        End Get
        Set(ByVal value As String)
            _CreationBy = value
        End Set
    End Property

    Property LastUpdateDate() As Date
        Get
            Return _LastUpdateDate
        End Get
        Set(ByVal value As Date)
            _LastUpdateDate = value
        End Set
    End Property

    Property LastUpdateByID() As Integer
        Get
            Return _LastUpdateByID
        End Get
        Set(ByVal value As Integer)
            _LastUpdateByID = value
        End Set
    End Property

    Property LastUpdateBy() As String
        Get
            Return _LastUpdateBy
        End Get
        Set(ByVal value As String)
            _LastUpdateBy = value
        End Set
    End Property

    Property ScheduleDate() As Date
        Get
            Return _ScheduleDate
        End Get
        Set(ByVal value As Date)
            _ScheduleDate = value
        End Set
    End Property

    Property ScheduleByID() As Integer
        Get
            Return _ScheduleByID
        End Get
        Set(ByVal value As Integer)
            _ScheduleByID = value
        End Set
    End Property

    Property ScheduleBy() As String
        Get
            Return _ScheduleBy
        End Get
        Set(ByVal value As String)
            _ScheduleBy = value
        End Set
    End Property

    Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    Property ScheduleMinutes() As Integer
        Get
            Return _ScheduleMinutes
        End Get
        Set(ByVal value As Integer)
            _ScheduleMinutes = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt from ScheduleMinutes on each read.
    ''' </summary>
    ReadOnly Property ScheduleTimeSpan() As TimeSpan
        Get
            Return TimeSpan.FromMinutes(_ScheduleMinutes)
        End Get
    End Property
    ''' <summary>
    ''' Hours is only the hour part of the TimeSpan (0 to 23), so whole days drop out: 1500 minutes
    ''' is 1 day and 1 hour and gives 1u0. Minutes are not padded, so 65 gives 1u5. Unlike
    ''' FormatTotal, there is no seconds part.
    ''' </summary>
    ReadOnly Property ScheduleHoursMinutes() As String
        Get
            Return ScheduleTimeSpan.Hours.ToString & "u" & ScheduleTimeSpan.Minutes.ToString
        End Get
    End Property

    ''' <summary>
    ''' Copies every stored field except Task, so the copy's Task is Nothing and its Task_*
    ''' properties return the fallbacks until a task is set. ScheduleID is copied too, so the copy
    ''' carries the same ID as the source.
    ''' </summary>
    Public Function GetMyClone() As DEV_TaskSchedule
        Dim _result As New DEV_TaskSchedule
        With _result
            .CreationBy = CreationBy
            .CreationByID = CreationByID
            .CreationDate = CreationDate
            .Description = Description
            .LastUpdateBy = LastUpdateBy
            .LastUpdateByID = LastUpdateByID
            .LastUpdateDate = LastUpdateDate
            .ScheduleBy = ScheduleBy
            .ScheduleByID = ScheduleByID
            .ScheduleDate = ScheduleDate
            .ScheduleID = ScheduleID
            .ScheduleMinutes = ScheduleMinutes
            .TaskID = TaskID
            .TaskName = TaskName
        End With
        Return _result
    End Function

    Property Task() As DEV_Task
        Get
            Return _Task
        End Get
        Set(ByVal value As DEV_Task)
            _Task = value
        End Set
    End Property

    ''' <summary>
    ''' Fallbacks when Task is Nothing: an empty string for text, Low for priority, 0 for numbers
    ''' and Open for state. The two total formats give an empty string rather than
    ''' "000:00:00".
    ''' </summary>
    ReadOnly Property Task_Project() As String
        Get
            If Task IsNot Nothing Then
                Return Task.Project
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' With no task attached, Low and Open are returned. A real task holding those same values
    ''' looks identical through these properties.
    ''' </summary>
    ReadOnly Property Task_PriorityID() As DEV_Priorities
        Get
            If Task IsNot Nothing Then
                Return Task.PriorityID
            Else
                Return DEV_Priorities.Low
            End If
        End Get
    End Property
    ReadOnly Property Task_AssignedTo() As String
        Get
            If Task IsNot Nothing Then
                Return Task.AssignedTo
            Else
                Return ""
            End If
        End Get
    End Property
    ReadOnly Property Task_DepartmentID() As Integer
        Get
            If Task IsNot Nothing Then
                Return Task.DepartmentID
            Else
                Return 0
            End If
        End Get
    End Property
    ReadOnly Property Task_StateID() As DEV_States
        Get
            If Task IsNot Nothing Then
                Return Task.StateID
            Else
                Return DEV_States.Open
            End If
        End Get
    End Property
    ReadOnly Property Task_PercentComplete() As Integer
        Get
            If Task IsNot Nothing Then
                Return Task.PercentComplete
            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gives the task-wide formatted schedule total, not this entry's own ScheduleMinutes.
    ''' </summary>
    ReadOnly Property Task_WorkTotalFormat() As String
        Get
            If Task IsNot Nothing Then
                Return Task.WorkTotalFormat
            Else
                Return ""
            End If
        End Get
    End Property

    ReadOnly Property Task_ScheduleTotalFormat() As String
        Get
            If Task IsNot Nothing Then
                Return Task.ScheduleTotalFormat
            Else
                Return ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Maps to the schedule fields. DEV_WorkLog defines ItemBy, ItemDate and ItemTime over its work
    ''' fields, so both kinds of entry expose person, date and duration under matching names.
    ''' </summary>
    ReadOnly Property ItemBy() As String
        Get
            Return ScheduleBy
        End Get
    End Property
    ReadOnly Property ItemDate() As Date
        Get
            Return ScheduleDate
        End Get
    End Property
    ReadOnly Property ItemTime() As String
        Get
            Return ScheduleHoursMinutes
        End Get
    End Property

End Class
''' <summary>
''' A plain record of one test on a task, with its own DEV_TestStates value. It holds TaskID but no
''' object reference to the task.
''' </summary>
Public Class DEV_TestLog

    Private _TestID As Integer
    Private _TaskID As Integer
    Private _CreationDate As Date
    Private _CreationByID As Integer
    Private _CreationBy As String
    Private _LastUpdateDate As Date
    Private _LastUpdateByID As Integer
    Private _LastUpdateBy As String
    ''' <summary>
    ''' Kept separate from CreationDate; the record stores both.
    ''' </summary>
    Private _TestDate As Date
    Private _TestByID As Integer
    Private _TestBy As String
    Private _Remarks As String
    Private _StateID As DEV_TestStates

    Property TestID() As Integer
        Get
            Return _TestID
        End Get
        Set(ByVal value As Integer)
            _TestID = value
        End Set
    End Property

    Property TaskID() As Integer
        Get
            Return _TaskID
        End Get
        Set(ByVal value As Integer)
            _TaskID = value
        End Set
    End Property

    Property CreationDate() As Date
        Get
            Return _CreationDate
        End Get
        Set(ByVal value As Date)
            _CreationDate = value
        End Set
    End Property

    Property CreationByID() As Integer
        Get
            Return _CreationByID
        End Get
        Set(ByVal value As Integer)
            _CreationByID = value
        End Set
    End Property

    Property CreationBy() As String
        Get
            Return _CreationBy
        End Get
        Set(ByVal value As String)
            _CreationBy = value
        End Set
    End Property

    Property LastUpdateDate() As Date
        Get
            Return _LastUpdateDate
        End Get
        Set(ByVal value As Date)
            _LastUpdateDate = value
        End Set
    End Property

    Property LastUpdateByID() As Integer
        Get
            Return _LastUpdateByID
        End Get
        Set(ByVal value As Integer)
            _LastUpdateByID = value
        End Set
    End Property

    Property LastUpdateBy() As String
        Get
            Return _LastUpdateBy
        End Get
        Set(ByVal value As String)
            _LastUpdateBy = value
        End Set
    End Property

    Property TestDate() As Date
        Get
            Return _TestDate
        End Get
        Set(ByVal value As Date)
            _TestDate = value
        End Set
    End Property

    Property TestByID() As Integer
        Get
            Return _TestByID
        End Get
        Set(ByVal value As Integer)
            _TestByID = value
        End Set
    End Property

    Property TestBy() As String
        Get
            Return _TestBy
        End Get
        Set(ByVal value As String)
            _TestBy = value
        End Set
    End Property

    Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            _Remarks = value
        End Set
    End Property

    Property StateID() As DEV_TestStates
        Get
            Return _StateID
        End Get
        Set(ByVal value As DEV_TestStates)
            _StateID = value
        End Set
    End Property

End Class
''' <summary>
''' A plain link record. UrlType holds a DEV_LinkType, and no field is checked against any other.
''' </summary>
Public Class DEV_Url

    Private _ID As Integer
    Private _LinkID As Integer
    Private _CreationDate As Date
    Private _LastUpdateDate As Date
    ''' <summary>
    ''' Stored as given, with no parsing or format check.
    ''' </summary>
    Private _Url As String
    Private _CreationByID As Integer
    Private _CreationBy As String
    Private _LastUpdateByID As Integer
    Private _LastUpdateBy As String
    Private _UrlType As DEV_LinkType

    Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property

    Property LinkID() As Integer
        Get
            Return _LinkID
        End Get
        Set(ByVal value As Integer)
            _LinkID = value
        End Set
    End Property

    Property CreationDate() As Date
        Get
            Return _CreationDate
        End Get
        Set(ByVal value As Date)
            _CreationDate = value
        End Set
    End Property

    Property LastUpdateDate() As Date
        Get
            Return _LastUpdateDate
        End Get
        Set(ByVal value As Date)
            _LastUpdateDate = value
        End Set
    End Property

    Property Url() As String
        Get
            Return _Url
        End Get
        Set(ByVal value As String)
            _Url = value
        End Set
    End Property

    Property CreationByID() As Integer
        Get
            Return _CreationByID
        End Get
        Set(ByVal value As Integer)
            _CreationByID = value
        End Set
    End Property

    Property CreationBy() As String
        Get
            Return _CreationBy
        End Get
        Set(ByVal value As String)
            _CreationBy = value
        End Set
    End Property

    Property LastUpdateByID() As Integer
        Get
            Return _LastUpdateByID
        End Get
        Set(ByVal value As Integer)
            _LastUpdateByID = value
        End Set
    End Property

    Property LastUpdateBy() As String
        Get
            Return _LastUpdateBy
        End Get
        Set(ByVal value As String)
            _LastUpdateBy = value
        End Set
    End Property

    Property UrlType() As DEV_LinkType
        Get
            Return _UrlType
        End Get
        Set(ByVal value As DEV_LinkType)
            _UrlType = value
        End Set
    End Property

End Class
''' <summary>
''' Mirrors DEV_TaskSchedule for time actually worked. WorkMinutes, WorkDate and WorkBy take the
''' place of ScheduleMinutes, ScheduleDate and ScheduleBy, and the Task_* fallbacks and Item* names
''' work the same way.
''' </summary>
Public Class DEV_WorkLog

    Private _WorkLogID As Integer
    Private _TaskID As Integer
    Private _TaskName As String
    Private _CreationDate As Date
    Private _CreationByID As Integer
    Private _CreationBy As String
    Private _LastUpdateDate As Date
    Private _LastUpdateByID As Integer
    Private _LastUpdateBy As String
    Private _WorkDate As Date
    Private _WorkByID As Integer
    Private _WorkBy As String
    Private _Description As String
    ''' <summary>
    ''' Minutes; WorkTimeSpan and WorkHoursMinutes are derived from this field on each read.
    ''' </summary>
    Private _WorkMinutes As Integer
    ''' <summary>
    ''' An optional back reference, set by callers. It is not loaded from TaskID here, and
    ''' GetMyClone does not copy it.
    ''' </summary>
    Private _Task As DEV_Task

    Property WorkLogID() As Integer
        Get
            Return _WorkLogID
        End Get
        Set(ByVal value As Integer)
            _WorkLogID = value
        End Set
    End Property

    Property TaskID() As Integer
        Get
            Return _TaskID
        End Get
        Set(ByVal value As Integer)
            _TaskID = value
        End Set
    End Property

    Property TaskName() As String
        Get
            Return _TaskName
        End Get
        Set(ByVal value As String)
            _TaskName = value
        End Set
    End Property

    Property CreationDate() As Date
        Get
            Return _CreationDate
        End Get
        Set(ByVal value As Date)
            _CreationDate = value
        End Set
    End Property

    Property CreationByID() As Integer
        Get
            Return _CreationByID
        End Get
        Set(ByVal value As Integer)
            _CreationByID = value
        End Set
    End Property

    Property CreationBy() As String
        Get
            Return _CreationBy
        End Get
        Set(ByVal value As String)
            _CreationBy = value
        End Set
    End Property

    Property LastUpdateDate() As Date
        Get
            Return _LastUpdateDate
        End Get
        Set(ByVal value As Date)
            _LastUpdateDate = value
        End Set
    End Property

    Property LastUpdateByID() As Integer
        Get
            Return _LastUpdateByID
        End Get
        Set(ByVal value As Integer)
            _LastUpdateByID = value
        End Set
    End Property

    Property LastUpdateBy() As String
        Get
            Return _LastUpdateBy
        End Get
        Set(ByVal value As String)
            _LastUpdateBy = value
        End Set
    End Property

    Property WorkDate() As Date
        Get
            Return _WorkDate
        End Get
        Set(ByVal value As Date)
            _WorkDate = value
        End Set
    End Property

    Property WorkByID() As Integer
        Get
            Return _WorkByID
        End Get
        Set(ByVal value As Integer)
            _WorkByID = value
        End Set
    End Property

    Property WorkBy() As String
        Get
            Return _WorkBy
        End Get
        Set(ByVal value As String)
            _WorkBy = value
        End Set
    End Property

    Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    Property WorkMinutes() As Integer
        Get
            Return _WorkMinutes
        End Get
        Set(ByVal value As Integer)
            _WorkMinutes = value
        End Set
    End Property

    ReadOnly Property WorkTimeSpan() As TimeSpan
        Get
            Return TimeSpan.FromMinutes(_WorkMinutes)
        End Get
    End Property

    ''' <summary>
    ''' Follows the same rule as ScheduleHoursMinutes: whole days drop out and minutes are not
    ''' padded. So 150 minutes gives 2u30, and 1445 minutes (1 day, 0 hours, 5 minutes) gives 0u5.
    ''' </summary>
    ReadOnly Property WorkHoursMinutes() As String
        Get
            Return WorkTimeSpan.Hours.ToString & "u" & WorkTimeSpan.Minutes.ToString
        End Get
    End Property

    ''' <summary>
    ''' Copies all stored fields except Task, including WorkLogID. The copy starts with no task
    ''' reference, so its Task_* properties return the fallbacks.
    ''' </summary>
    Public Function GetMyClone() As DEV_WorkLog
        Dim _result As New DEV_WorkLog
        With _result
            .CreationBy = CreationBy
            .CreationByID = CreationByID
            .CreationDate = CreationDate
            .Description = Description
            .LastUpdateBy = LastUpdateBy
            .LastUpdateByID = LastUpdateByID
            .LastUpdateDate = LastUpdateDate
            .WorkBy = WorkBy
            .WorkByID = WorkByID
            .WorkDate = WorkDate
            .WorkLogID = WorkLogID
            .WorkMinutes = WorkMinutes
            .TaskID = TaskID
            .TaskName = TaskName
        End With
        Return _result
    End Function

    Property Task() As DEV_Task
        Get
            Return _Task
        End Get
        Set(ByVal value As DEV_Task)
            _Task = value
        End Set
    End Property

    ''' <summary>
    ''' Same fallbacks as DEV_TaskSchedule when Task is Nothing: empty strings, Low, Open and 0.
    ''' </summary>
    ReadOnly Property Task_Project() As String
        Get
            If Task IsNot Nothing Then
                Return Task.Project
            Else
                Return ""
            End If
        End Get
    End Property

    ReadOnly Property Task_PriorityID() As DEV_Priorities
        Get
            If Task IsNot Nothing Then
                Return Task.PriorityID
            Else
                Return DEV_Priorities.Low
            End If
        End Get
    End Property

    ReadOnly Property Task_AssignedTo() As String
        Get
            If Task IsNot Nothing Then
                Return Task.AssignedTo
            Else
                Return ""
            End If
        End Get
    End Property

    ReadOnly Property Task_DepartmentID() As Integer
        Get
            If Task IsNot Nothing Then
                Return Task.DepartmentID
            Else
                Return 0
            End If
        End Get
    End Property

    ReadOnly Property Task_StateID() As DEV_States
        Get
            If Task IsNot Nothing Then
                Return Task.StateID
            Else
                Return DEV_States.Open
            End If
        End Get
    End Property
    ReadOnly Property Task_PercentComplete() As Integer
        Get
            If Task IsNot Nothing Then
                Return Task.PercentComplete
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Gives the task-wide formatted work total, not this entry's own WorkMinutes.
    ''' </summary>
    ReadOnly Property Task_WorkTotalFormat() As String
        Get
            If Task IsNot Nothing Then
                Return Task.WorkTotalFormat
            Else
                Return ""
            End If
        End Get
    End Property

    ReadOnly Property Task_ScheduleTotalFormat() As String
        Get
            If Task IsNot Nothing Then
                Return Task.ScheduleTotalFormat
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Uses the same names as DEV_TaskSchedule, mapped here to the work fields.
    ''' </summary>
    ReadOnly Property ItemBy() As String
        Get
            Return WorkBy
        End Get
    End Property
    ReadOnly Property ItemDate() As Date
        Get
            Return WorkDate
        End Get
    End Property
    ReadOnly Property ItemTime() As String
        Get
            Return WorkHoursMinutes
        End Get
    End Property
End Class
End Namespace
