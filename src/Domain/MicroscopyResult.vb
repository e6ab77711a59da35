Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>A microscopy result as entered for one test of a bill, and the outcome of saving it.</summary>
    Public Class MicroscopyResult
        Public Property BillNo As String
        Public Property BmcCnt As String
        Public Property PdCode As String
        ''' <summary>"Save" inserts a new result, "Edit" updates the one at Slno.</summary>
        Public Property Mode As String
        Public Property Slno As Integer
        Public Property LabNo As String
        Public Property Site As String
        Public Property SpecimenCode As String
        ''' <summary>The technician who did the test.</summary>
        Public Property EntryDone As String
        Public Property ClinicalData As String
        Public Property ProvisionalDiagnosis As String
        Public Property PreliminaryReport As String
        Public Property FinalReport As String
        Public Property Opinion As String
        Public Property ReceivedDate As Date?
        Public Property ClinicalReceivedDate As Date?
        Public Property ProvisionalReceivedDate As Date?
        ''' <summary>"Y" hides the result.</summary>
        Public Property HideResult As String
        ''' <summary>The test's check flag: "P" provisional, "Y" approved, "N" neither.</summary>
        Public Property ProvisionalResult As String
        Public Property MultiHospitalCode As String
        Public Property UserCode As String
        Public Property OuCode As String
        Public Property ListOfAntibiotics As New List(Of Antibiotics)
        ''' <summary>"T" saved; "C" the result was already verified (ReturnRemark names the test); else failed.</summary>
        Public Property ReturnStatus As String
        Public Property ReturnRemark As String
    End Class
End Namespace
