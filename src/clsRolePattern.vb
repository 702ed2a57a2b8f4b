''' <summary>
''' Pairs a role pattern string with its description. Both are kept in String fields behind
''' Object-typed properties, and the constructor sets the properties so its arguments pass through
''' the same conversion.
''' </summary>
Public Class clsRolePattern

    Public nPattern As String
    Public Property Pattern() As Object
        Get
            Return nPattern
        End Get
        Set(ByVal value As Object)
            nPattern = value
        End Set
    End Property
    Public nDescription As String
    Public Property Description() As Object
        Get
            Return nDescription
        End Get
        Set(ByVal value As Object)
            nDescription = value
        End Set
    End Property

    Public Sub New(ByVal PatternIn As String, ByVal DescriptionIn As String)
        Pattern = PatternIn
        Description = DescriptionIn
    End Sub

End Class
