''' <summary>
''' Holds a single string, given at construction and afterwards read or replaced through Name.
''' </summary>
Public Class CStringItem
    Private _str As String
    Public Sub New(str As String)
        Me._str = str
    End Sub
    Public Property Name As String
        Get
            Return Me._str
        End Get
        Set(value As String)
            Me._str = value
        End Set
    End Property
End Class
