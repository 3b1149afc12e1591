Namespace Cylaza.Mediware.CAS.Domain

    Public Class CssdBLL

        ' The radiology doctors by name; those whose name holds filter when it isn't empty.
        Public Function GetDoctorsForRadiology(ByVal filter As String) As DataTable
            Return Database.GetTable("SELECT DOC_NAME, DO_CODE FROM DOCTOR WHERE DOC_RADIOLOGY = 'Y' AND DOC_NAME LIKE '%' || @p0 || '%' ORDER BY DOC_NAME", filter)
        End Function
    End Class

End Namespace
