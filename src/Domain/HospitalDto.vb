Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Holds one hospital's name, as HospitalBLL.Retrieve fills it.
    ''' </summary>
    Public Class HospitalDto
        Public Property HospitalName As String
    End Class
End Namespace
