Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Search criteria of a retrieve; an empty one asks for all rows.</summary>
    Public Class Criteria
    End Class
End Namespace
