' Holds all data of one bug report as plain get/set properties, plus four child lists (URLs,
' documents, remarks, linked tasks) and four count/icon pairs. The constructor sets the creation,
' update and finish dates to 1/1/1900 and ID to 0 before any caller fills in values. No property
' validates or derives anything, so every rule about consistency between fields, lists and totals
' is left to the code that fills the object. Several public properties carry names that differ
' from their backing fields, so a search by field name will not find the property that exposes it.
Imports WindowsApplication1.Model.Exceptions
Imports System.Drawing

Namespace Model.Development

Public Class DEV_BugReport

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''       DEFINE PRIVATE PROPERTIES          ''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private _BugID As Integer
    Private _Name As String
    Private _SystemMessage As String
    Private _SystemDetails As String
    Private _UserMessage As String
    Private _SituationData As String
    ''' <summary>
    ''' Enum-typed, so until assigned it holds the value 0 of DEV_Priorities. _StateID with
    ''' DEV_States behaves the same way.
    ''' </summary>
    Private _PriorityID As DEV_Priorities
    Private _CreationDate As Date
    Private _RequestorID As Integer
    Private _Requestor As String
    Private _StateID As DEV_States
    Private _AssignedToID As Integer
    Private _AssignedTo As String
    ''' <summary>
    ''' No range check is applied anywhere: a value such as 150 or -5 is stored and returned exactly
    ''' as given.
    ''' </summary>
    Private _PercentComplete As Integer
    Private _LastUpdateDate As Date
    Private _LastUpdateByID As Integer
    Private _LastUpdateBy As String
    Private _FinishedDatum As Date
    ''' <summary>
    ''' The constructor does not reset this date, so an unset deadline reads as Date's default of
    ''' 1/1/0001. The other three dates start at 1/1/1900 instead.
    ''' </summary>
    Private _DeadLine As Date
    ''' <summary>
    ''' Its type comes from the Model.Exceptions namespace imported at the top of the file.
    ''' </summary>
    Private _ErrorLocation As EXC_Services
    Private _CategoryID As Integer
    Private _Category As String
    ''' <summary>
    ''' The four lists are created together with the object, so a fresh report returns empty lists
    ''' rather than Nothing. A getter returns Nothing only after Nothing has been assigned through
    ''' its setter.
    ''' </summary>
    Private _Urls As New List(Of DEV_Url)
    Private _Docs As New List(Of DEV_Doc)
    Private _Remarks As New List(Of DEV_BugRemark)
    Private _LinkedTasks As New List(Of DEV_Task)

    ''' <summary>
    ''' The totals and icons are stored separately from the lists and are never computed from them.
    ''' For example, after two Docs.Add calls on a fresh report, TotalDocuments still reads 0 until
    ''' a caller sets it.
    ''' </summary>
    Private _TotalDocuments As Integer
    ''' <summary>
    ''' Bitmap comes from the System.Drawing import. Each icon field holds only the reference it is
    ''' given.
    ''' </summary>
    Private _DocumentsIcon As Bitmap
    Private _TotalLinks As Integer
    Private _LinksIcon As Bitmap
    Private _TotalTasks As Integer
    Private _TasksIcon As Bitmap
    Private _TotalRemarks As Integer
    Private _RemarksIcon As Bitmap

    Public Sub New() 'OVERLOADED DEFAULT CONSTRUCTOR FOR OVERRIEDING DEFAULT FIELD VALUES
        ' Date fields otherwise start at 1/1/0001. Here three of them are set to 1/1/1900 through
        ' their properties: FinishedDatum, UpdateDatum and CreateDatum write _FinishedDatum,
        ' _LastUpdateDate and _CreationDate.
        Me.FinishedDatum = #1/1/1900#
        Me.UpdateDatum = #1/1/1900#
        Me.CreateDatum = #1/1/1900#
        ' Integer already defaults to 0, so this line only makes the starting ID explicit.
        Me.ID = 0
    End Sub


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Property ID() As Integer
        Get
            ' ID reads and writes _BugID; there is no separate _ID field in this class.
            Return Me._BugID
        End Get
        Set(ByVal value As Integer)
            Me._BugID = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            Me._Name = value
        End Set
    End Property

    Public Property SystemMessage() As String
        Get
            Return Me._SystemMessage
        End Get
        Set(ByVal value As String)
            Me._SystemMessage = value
        End Set
    End Property
    Public Property SystemDetails() As String
        Get
            Return Me._SystemDetails
        End Get
        Set(ByVal value As String)
            Me._SystemDetails = value
        End Set
    End Property
    Public Property UserMessage() As String
        Get
            Return Me._UserMessage
        End Get
        Set(ByVal value As String)
            Me._UserMessage = value
        End Set
    End Property
    Public Property SituationData() As String
        Get
            Return Me._SituationData
        End Get
        Set(ByVal value As String)
            Me._SituationData = value
        End Set
    End Property
    Public Property PriorityID() As DEV_Priorities
        Get
            Return Me._PriorityID
        End Get
        Set(ByVal value As DEV_Priorities)
            Me._PriorityID = value
        End Set
    End Property
    Public Property CreateDatum() As Date
        Get
            ' CreateDatum is backed by _CreationDate, one of the three dates the constructor sets
            ' to 1/1/1900.
            Return Me._CreationDate
        End Get
        Set(ByVal value As Date)
            Me._CreationDate = value
        End Set
    End Property
    Public Property RequestorID() As Integer
        Get
            ' RequestorID and Requestor are independent fields, so changing one leaves the other
            ' as it was. The AssignedTo, UpdatedBy and Category pairs work the same way.
            Return Me._RequestorID
        End Get
        Set(ByVal value As Integer)
            Me._RequestorID = value
        End Set
    End Property
    Public Property Requestor() As String
        Get
            Return Me._Requestor
        End Get
        Set(ByVal value As String)
            Me._Requestor = value
        End Set
    End Property
    Public Property StateID() As DEV_States
        Get
            Return Me._StateID
        End Get
        Set(ByVal value As DEV_States)
            Me._StateID = value
        End Set
    End Property
    Public Property AssignedToID() As Integer
        Get
            Return Me._AssignedToID
        End Get
        Set(ByVal value As Integer)
            Me._AssignedToID = value
        End Set
    End Property
    Public Property AssignedTo() As String
        Get
            Return Me._AssignedTo
        End Get
        Set(ByVal value As String)
            Me._AssignedTo = value
        End Set
    End Property
    Public Property PercentComplete() As Integer
        Get
            Return Me._PercentComplete
        End Get
        Set(ByVal value As Integer)
            Me._PercentComplete = value
        End Set
    End Property
    Public Property UpdateDatum() As Date
        Get
            ' UpdateDatum is backed by _LastUpdateDate, which the constructor sets to 1/1/1900.
            Return Me._LastUpdateDate
        End Get
        Set(ByVal value As Date)
            Me._LastUpdateDate = value
        End Set
    End Property
    Public Property LastUpdateByID() As Integer
        Get
            Return Me._LastUpdateByID
        End Get
        Set(ByVal value As Integer)
            Me._LastUpdateByID = value
        End Set
    End Property
    Public Property UpdatedBy() As String
        Get
            ' The property is named UpdatedBy but is backed by _LastUpdateBy; it pairs with
            ' LastUpdateByID.
            Return Me._LastUpdateBy
        End Get
        Set(ByVal value As String)
            Me._LastUpdateBy = value
        End Set
    End Property
    Public Property FinishedDatum() As Date
        Get
            Return Me._FinishedDatum
        End Get
        Set(ByVal value As Date)
            Me._FinishedDatum = value
        End Set
    End Property
    Public Property DeadLine() As Date
        Get
            Return Me._DeadLine
        End Get
        Set(ByVal value As Date)
            Me._DeadLine = value
        End Set
    End Property
    Public Property ErrorLocation As EXC_Services
        Get
            Return Me._ErrorLocation
        End Get
        Set(ByVal value As EXC_Services)
            Me._ErrorLocation = value
        End Set
    End Property
    Public Property CategoryID() As Integer
        Get
            Return Me._CategoryID
        End Get
        Set(ByVal value As Integer)
            Me._CategoryID = value
        End Set
    End Property
    Public Property Category() As String
        Get
            Return Me._Category
        End Get
        Set(ByVal value As String)
            Me._Category = value
        End Set
    End Property
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Property Urls() As List(Of DEV_Url)
        Get
            ' Returns the report's own list, not a copy, so a caller's Urls.Add changes this
            ' report directly. The same holds for Docs, Remarks and LinkedTasks.
            Return Me._Urls
        End Get
        Set(ByVal value As List(Of DEV_Url))
            ' Replaces the reference, so afterwards the report and the caller share the assigned
            ' list. The previous list is no longer reachable through the report.
            Me._Urls = value
        End Set
    End Property
    Public Property Docs() As List(Of DEV_Doc)
        Get
            Return Me._Docs
        End Get
        Set(ByVal value As List(Of DEV_Doc))
            Me._Docs = value
        End Set
    End Property
    Public Property Remarks() As List(Of DEV_BugRemark)
        Get
            Return Me._Remarks
        End Get
        Set(ByVal value As List(Of DEV_BugRemark))
            ' Remarks assigned here keep whatever BugID they already carry; nothing sets it to
            ' this report's ID.
            Me._Remarks = value
        End Set
    End Property
    Public Property LinkedTasks() As List(Of DEV_Task)
        Get
            Return Me._LinkedTasks
        End Get
        Set(ByVal value As List(Of DEV_Task))
            Me._LinkedTasks = value
        End Set
    End Property
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Public Property TotalDocuments() As Integer
        Get
            Return Me._TotalDocuments
        End Get
        Set(ByVal value As Integer)
            Me._TotalDocuments = value
        End Set
    End Property
    Public Property DocumentsIcon() As Bitmap
        Get
            Return Me._DocumentsIcon
        End Get
        Set(ByVal value As Bitmap)
            ' Stores the reference only; the report neither copies nor disposes the bitmap, so its
            ' lifetime is up to the caller. The same holds for the other three icons.
            Me._DocumentsIcon = value
        End Set
    End Property
    Public Property TotalLinks() As Integer
        Get
            Return Me._TotalLinks
        End Get
        Set(ByVal value As Integer)
            Me._TotalLinks = value
        End Set
    End Property
    Public Property LinksIcon() As Bitmap
        Get
            Return Me._LinksIcon
        End Get
        Set(ByVal value As Bitmap)
            Me._LinksIcon = value
        End Set
    End Property
    Public Property TotalTasks() As Integer
        Get
            Return Me._TotalTasks
        End Get
        Set(ByVal value As Integer)
            Me._TotalTasks = value
        End Set
    End Property
    Public Property TasksIcon() As Bitmap
        Get
            Return Me._TasksIcon
        End Get
        Set(ByVal value As Bitmap)
            Me._TasksIcon = value
        End Set
    End Property
    Public Property TotalRemarks() As Integer
        Get
            Return Me._TotalRemarks
        End Get
        Set(ByVal value As Integer)
            Me._TotalRemarks = value
        End Set
    End Property
    Public Property RemarksIcon() As Bitmap
        Get
            Return Me._RemarksIcon
        End Get
        Set(ByVal value As Bitmap)
            Me._RemarksIcon = value
        End Set
    End Property
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''



End Class

End Namespace
