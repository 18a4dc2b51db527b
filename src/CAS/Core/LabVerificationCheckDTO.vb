Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>The answer of a result save: ReturnStatus T saved, C the test is already verified (ReturnRemark names it), anything else failed.</summary>
    Public Class LabVerificationCheckDTO
        Public Property ReturnStatus As String
        Public Property ReturnRemark As String
    End Class
End Namespace
