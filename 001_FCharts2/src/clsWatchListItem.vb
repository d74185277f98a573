' Watch-list entry holding a numeric ID, a title and an item count. ToString gives the bare title,
' while TitleWithCount appends the count in parentheses; for example, a title of Tech with a count
' of 5 gives "Tech (5)".
Option Strict Off
Option Explicit On

Public Class clsWatchListItem
    ''' <summary>
    ''' -1 marks an entry with no assigned ID; the parameterless and title-only constructors leave
    ''' it at -1.
    ''' </summary>
    Private mvarID As Integer = -1
    Private mvarTitle As String = ""
    Private mvarCount As Integer

    Public Sub New()

    End Sub
    Public Sub New(ByVal NewTitle As String)
        mvarTitle = NewTitle
        mvarID = -1
    End Sub
    Public Sub New(ByVal NewTitle As String, ByVal NewID As Integer)
        mvarTitle = NewTitle
        mvarID = NewID
    End Sub
    Public ReadOnly Property TitleWithCount() As String
        Get
            Return mvarTitle & " (" & mvarCount & ")"
        End Get
    End Property
    Public Overrides Function ToString() As String
        Return mvarTitle
    End Function
    Property Count() As Integer
        Get
            Count = mvarCount
        End Get
        Set(ByVal Value As Integer)
            mvarCount = Value
        End Set
    End Property

    Public Property ID() As Integer
        Get
            ID = mvarID
        End Get
        Set(ByVal Value As Integer)
            mvarID = Value
        End Set
    End Property

    Property Title() As String
        Get
            Title = mvarTitle
        End Get
        Set(ByVal Value As String)
            mvarTitle = Value
        End Set
    End Property
End Class
