Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>The lab's parameter setting: whether work lists and sample collection are in use ("Y"/"N").</summary>
    Public Class LABParameterSettingDTO
        Public Property WorkListRequired As Char
        Public Property SCRequired As Char
    End Class
End Namespace
