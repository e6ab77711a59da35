Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core
    Public Class HospitalBLL
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            ' criteria is not read, so every hospital name comes back, sorted by ho_code.
            Return (From row As DataRow In Db.Query("select hospital_name from hospital order by ho_code").Rows
                    Select New HospitalDto With {.HospitalName = row("hospital_name").ToString}).ToList
        End Function
    End Class
End Namespace
