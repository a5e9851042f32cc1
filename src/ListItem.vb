''' <summary>
''' Pairs a string value with display text; the constructor sets both, and the Value and Text
''' properties read or replace each independently.
''' </summary>
Public Class ListItem
    Private mID As String
    Private mName As String

    ''' <summary>
    ''' Both arguments are stored unchanged, so Nothing or empty strings are kept as given.
    ''' </summary>
    Public Sub New(ByVal Value As String, ByVal Text As String)
        mID = Value
        mName = Text
    End Sub

    Public Property Value() As String
        Get
            Return mID
        End Get
        Set(ByVal Value As String)
            mID = Value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

End Class
