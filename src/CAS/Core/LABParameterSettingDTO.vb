Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>A lab's parameters: whether its screens show the WorkList# and the sample (Sample# and Elapsed).</summary>
    Public Class LABParameterSettingDTO
        Public Property WorkListRequired As Char
        Public Property SCRequired As Char
    End Class
End Namespace
