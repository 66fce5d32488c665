' Holds one title and value pair of strings; each property stores and returns its private field
' unchanged, with no validation or trimming.
Option Explicit On

Friend Class HeaderItem
    Private mvarTitle As String 'local copy
    Private mvarValue As String 'local copy
    Public Property Value() As String
        Get
            Value = mvarValue
        End Get
        Set(ByVal vData As String)
            mvarValue = vData
        End Set
    End Property
    Public Property Title() As String
        Get
            Title = mvarTitle
        End Get
        Set(ByVal vData As String)
            mvarTitle = vData
        End Set
    End Property
End Class
