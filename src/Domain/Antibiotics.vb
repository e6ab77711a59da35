Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>One antibiotic row of a microscopy result.</summary>
    Public Class Antibiotics
        Public Property AntibioticCode As String
        Public Property Doze As String
        Public Property Duration As String
        ''' <summary>True when the row is already stored.</summary>
        Public Property Saved As Boolean
        ''' <summary>True when the user deleted the row; a stored one is deleted at save.</summary>
        Public Property Removed As Boolean
    End Class
End Namespace
