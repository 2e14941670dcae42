''' <summary>
''' Placeholder for the program's hidden texts: the code looks its strings up by number and the table
''' behind the numbers is not part of the source. This decodes nothing; it returns the number itself as
''' text, so equal numbers give equal texts and different numbers different ones.
''' </summary>
Friend NotInheritable Class StringResolver
    Public Shared Function GetString(ByVal id As Integer) As String
        Return id.ToString()
    End Function
End Class
