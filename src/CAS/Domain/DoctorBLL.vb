Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>The hospital's doctors.</summary>
    Public Class DoctorBLL
        ''' <summary>Doctors (A) that the caller's condition selects, with their names as DocName. The other arguments narrow nothing.</summary>
        Public Function GetDatatable(ByVal Condition As String, ByVal OrderBy As String, ByVal HoCode As String, ByVal DeptCode As String) As DataTable
            Return DataAccess.GetDataTable("SELECT A.do_code, A.doc_name AS docname FROM doctor A WHERE " & Condition)
        End Function
    End Class
End Namespace
