Namespace Cylaza.Mediware.CAS.Domain

    Public Class BloodBankBLL

        ' The nurses whose name holds filter, by name.
        Public Function Bbank_Nurse(ByVal filter As String) As DataTable
            Return Database.GetTable("SELECT NR_NAME, NR_SLNO FROM NURSE WHERE NR_NAME LIKE '%' || @p0 || '%' ORDER BY NR_NAME", filter)
        End Function
    End Class

End Namespace
