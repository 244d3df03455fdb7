' Holds one document entry as plain get/set properties with no validation. It records the
' document's content string, its type, a link key, and who created and last updated it and when.
' DEV_BugReport keeps such entries in its Docs list.
Namespace Model.Development

Public Class DEV_Doc

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''       DEFINE PRIVATE PROPERTIES          ''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _ID As Integer
    ''' <summary>
    ''' Integer key of whatever the document is attached to; nothing in the class checks or derives
    ''' it.
    ''' </summary>
    Private _LinkID As Integer
    ''' <summary>
    ''' No constructor sets the dates, so both read as Date's default of 1/1/0001 until assigned.
    ''' This differs from DEV_BugReport, whose constructor starts its dates at 1/1/1900.
    ''' </summary>
    Private _CreationDate As Date
    Private _LastUpdateDate As Date
    Private _Document As String
    ''' <summary>
    ''' The creator and the last updater each keep an ID and a name in separate fields, and setting
    ''' one does not change the other.
    ''' </summary>
    Private _CreationByID As Integer
    Private _CreationBy As String
    Private _LastUpdateByID As Integer
    Private _LastUpdateBy As String
    ''' <summary>
    ''' Typed as DEV_LinkType, so until assigned it holds that enum's value 0.
    ''' </summary>
    Private _DocType As DEV_LinkType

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
    Public Property LinkID() As Integer
        Get
            Return Me._LinkID
        End Get
        Set(ByVal value As Integer)
            Me._LinkID = value
        End Set
    End Property
    Public Property CreationDate() As Date
        Get
            Return Me._CreationDate
        End Get
        Set(ByVal value As Date)
            Me._CreationDate = value
        End Set
    End Property
    Public Property LastUpdateDate() As Date
        Get
            Return Me._LastUpdateDate
        End Get
        Set(ByVal value As Date)
            Me._LastUpdateDate = value
        End Set
    End Property
    Public Property Document() As String
        Get
            Return Me._Document
        End Get
        Set(ByVal value As String)
            Me._Document = value
        End Set
    End Property
    Public Property CreationByID() As Integer
        Get
            Return Me._CreationByID
        End Get
        Set(ByVal value As Integer)
            Me._CreationByID = value
        End Set
    End Property
    Public Property CreationBy() As String
        Get
            Return Me._CreationBy
        End Get
        Set(ByVal value As String)
            Me._CreationBy = value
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
    Public Property LastUpdateBy() As String
        Get
            Return Me._LastUpdateBy
        End Get
        Set(ByVal value As String)
            Me._LastUpdateBy = value
        End Set
    End Property
    Public Property DocType() As DEV_LinkType
        Get
            Return Me._DocType
        End Get
        Set(ByVal value As DEV_LinkType)
            Me._DocType = value
        End Set
    End Property

End Class

End Namespace
