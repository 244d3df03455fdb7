' Holds one feature request as a plain data object. Every property reads and writes its own field
' directly, with no checks and no derived values. Each reference, such as creator, updater,
' category, project or assignee, is stored twice: once as a numeric ID and once as a display
' string. Nothing here keeps the two halves in step. The child lists of links, documents, remarks
' and linked tasks start empty. The Total* counts and their bitmaps are separate values that
' callers fill themselves.
Namespace Model.Development
Public Class DEV_FeatureRequest

    ''' <summary>
    ''' Zero until a caller assigns it; the class never generates an ID.
    ''' </summary>
    Private _ID As Integer
    Private _CreateDatum As Date
    Private _UpdateDatum As Date
    Private _Name As String
    Private _CreatedByID As Integer
    Private _CreatedBy As String
    Private _UpdatedByID As Integer
    Private _UpdatedBy As String
    Private _PriorityID As DEV_Priorities
    Private _StateID As DEV_States
    ''' <summary>
    ''' Stored as given; the setter does not clamp the value to 0–100.
    ''' </summary>
    Private _PercentComplete As Integer
    ''' <summary>
    ''' Declared as DateTime next to Date fields. In Visual Basic, Date is System.DateTime, so both
    ''' behave the same.
    ''' </summary>
    Private _FinishedDatum As DateTime
    Private _Description As String
    ''' <summary>
    ''' The constructor does not set this field, so it stays at Date.MinValue (01/01/0001) until
    ''' assigned.
    ''' </summary>
    Private _DeadLine As Date
    Private _CategoryID As Integer
    Private _Category As String
    ''' <summary>
    ''' These four lists are created with New, so on a fresh object Urls, Docs, Remarks and
    ''' LinkedTasks read as empty lists rather than Nothing. Their setters still accept Nothing.
    ''' </summary>
    Private _Urls As New List(Of DEV_Url)
    Private _Docs As New List(Of DEV_Doc)
    Private _Remarks As New List(Of DEV_RequestRemark)
    Private _LinkedTasks As New List(Of DEV_Task)
    ''' <summary>
    ''' The counts are kept apart from the lists. Setting Docs does not change TotalDocuments, and
    ''' the same holds for links, tasks and remarks.
    ''' </summary>
    Private _TotalDocuments As Integer
    ''' <summary>
    ''' Bitmap references are only stored here; this class never creates or disposes them.
    ''' </summary>
    Private _DocumentsIcon As Bitmap
    Private _TotalLinks As Integer
    Private _LinksIcon As Bitmap
    Private _TotalTasks As Integer
    Private _TasksIcon As Bitmap
    Private _TotalRemarks As Integer
    Private _RemarksIcon As Bitmap
    Private _ProjectID As Integer
    Private _Project As String
    Private _AssignedToID As Integer
    Private _AssignedTo As String

    ''' <summary>
    ''' Presets the finished, update and create dates to 1 January 1900, so a new request shows that
    ''' value instead of Date.MinValue. DeadLine is left out and stays at Date.MinValue.
    ''' </summary>
    Sub New()
        _FinishedDatum = New DateTime(1900, 1, 1)
        _UpdateDatum = New DateTime(1900, 1, 1)
        _CreateDatum = New DateTime(1900, 1, 1)
    End Sub

    Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal value As Integer)
            _ID = value
        End Set
    End Property

    Property CreateDatum() As Date
        Get
            Return _CreateDatum
        End Get
        Set(ByVal value As Date)
            _CreateDatum = value
        End Set
    End Property

    Property UpdateDatum() As Date
        Get
            Return _UpdateDatum
        End Get
        Set(ByVal value As Date)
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

    Property PriorityID() As DEV_Priorities
        Get
            Return _PriorityID
        End Get
        Set(ByVal value As DEV_Priorities)
            _PriorityID = value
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

    Property DeadLine() As Date
        Get
            Return _DeadLine
        End Get
        Set(ByVal value As Date)
            _DeadLine = value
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

    ''' <summary>
    ''' Returns the live list, not a copy. Adding items through the getter changes this request
    ''' directly.
    ''' </summary>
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

    Property Remarks() As List(Of DEV_RequestRemark)
        Get
            Return _Remarks
        End Get
        Set(ByVal value As List(Of DEV_RequestRemark))
            _Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the linked DEV_Task objects by reference. DEV_Task has its own Requests list, and
    ''' nothing here makes the two sides agree.
    ''' </summary>
    Property LinkedTasks() As List(Of DEV_Task)
        Get
            Return _LinkedTasks
        End Get
        Set(ByVal value As List(Of DEV_Task))
            _LinkedTasks = value
        End Set
    End Property

    Property TotalDocuments() As Integer
        Get
            Return _TotalDocuments
        End Get
        Set(ByVal value As Integer)
            _TotalDocuments = value
        End Set
    End Property

    Property DocumentsIcon() As Bitmap
        Get
            Return _DocumentsIcon
        End Get
        Set(ByVal value As Bitmap)
            _DocumentsIcon = value
        End Set
    End Property

    Property TotalLinks() As Integer
        Get
            Return _TotalLinks
        End Get
        Set(ByVal value As Integer)
            _TotalLinks = value
        End Set
    End Property

    Property LinksIcon() As Bitmap
        Get
            Return _LinksIcon
        End Get
        Set(ByVal value As Bitmap)
            _LinksIcon = value
        End Set
    End Property

    Property TotalTasks() As Integer
        Get
            Return _TotalTasks
        End Get
        Set(ByVal value As Integer)
            _TotalTasks = value
        End Set
    End Property

    Property TasksIcon() As Bitmap
        Get
            Return _TasksIcon
        End Get
        Set(ByVal value As Bitmap)
            _TasksIcon = value
        End Set
    End Property

    Property TotalRemarks() As Integer
        Get
            Return _TotalRemarks
        End Get
        Set(ByVal value As Integer)
            _TotalRemarks = value
        End Set
    End Property

    Property RemarksIcon() As Bitmap
        Get
            Return _RemarksIcon
        End Get
        Set(ByVal value As Bitmap)
            _RemarksIcon = value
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

    ''' <summary>
    ''' AssignedToID and AssignedTo are set independently; changing one leaves the other as it was.
    ''' </summary>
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

End Class
End Namespace
