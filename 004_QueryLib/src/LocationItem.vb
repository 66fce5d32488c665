' Holds the Location, CallNumber and Status strings for one item, each a read-write property over
' a private field with no checks.
Option Explicit On

Friend Class LocationItem
    ''' <summary>
    ''' Fields start as Nothing, so reading a property before setting it returns Nothing, not an
    ''' empty string.
    ''' </summary>
    Private mvarLocation As String 'local copy
    Private mvarCallNumber As String 'local copy
    Private mvarStatus As String 'local copy
    Public Property Status() As String
        Get
            Status = mvarStatus
        End Get
        Set(ByVal vData As String)
            mvarStatus = vData
        End Set
    End Property
    Public Property CallNumber() As String
        Get
            CallNumber = mvarCallNumber
        End Get
        Set(ByVal vData As String)
            mvarCallNumber = vData
        End Set
    End Property
    Public Property Location() As String
        Get
            Location = mvarLocation
        End Get
        Set(ByVal vData As String)
            mvarLocation = vData
        End Set
    End Property
End Class
