' Holds one remark on a bug report as plain get/set properties with no validation, so whatever a
' caller assigns is stored and returned unchanged. DEV_BugReport keeps instances of this class in
' its Remarks list.
Namespace Model.Development

Public Class DEV_BugRemark
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''       DEFINE PRIVATE PROPERTIES          ''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private _ID As Integer
    ''' <summary>
    ''' Set when the object is constructed, so a remark built without assigning DateAdded carries
    ''' the local clock time of its own creation. Assigning DateAdded later replaces that time.
    ''' </summary>
    Private _DateAdded As Date = System.DateTime.Now
    Private _Title As String
    ''' <summary>
    ''' AddedByID and AddedBy are stored independently, and setting one never updates the other. A
    ''' caller that changes the author must set both to keep them in step.
    ''' </summary>
    Private _AddedByID As Integer
    Private _AddedBy As String
    Private _Remark As String
    ''' <summary>
    ''' Integer key of the bug this remark belongs to. Neither this class nor DEV_BugReport copies
    ''' the report's ID into it when the remark is added to Remarks, so the caller has to set it.
    ''' </summary>
    Private _BugID As Integer

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Property ID() As Integer
        Get
            Return Me._ID
        End Get
        Set(ByVal value As Integer)
            Me._ID = value
        End Set
    End Property
    Public Property DateAdded() As Date
        Get
            Return Me._DateAdded
        End Get
        Set(ByVal value As Date)
            Me._DateAdded = value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal value As String)
            Me._Title = value
        End Set
    End Property
    Public Property AddedByID() As Integer
        Get
            Return Me._AddedByID
        End Get
        Set(ByVal value As Integer)
            Me._AddedByID = value
        End Set
    End Property
    Public Property AddedBy() As String
        Get
            Return Me._AddedBy
        End Get
        Set(ByVal value As String)
            Me._AddedBy = value
        End Set
    End Property
    Public Property Remark() As String
        Get
            Return Me._Remark
        End Get
        Set(ByVal value As String)
            Me._Remark = value
        End Set
    End Property
    Public Property BugID() As Integer
        Get
            Return Me._BugID
        End Get
        Set(ByVal value As Integer)
            Me._BugID = value
        End Set
    End Property

End Class

End Namespace
