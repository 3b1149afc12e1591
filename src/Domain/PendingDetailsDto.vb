Namespace Cylaza.Mediware.CAS.Domain

    ' A requisition item's radiologist and nurse, as the checklist sends them.
    Public Class PendingDetailsDto
        ''' <summary>
        ''' UpdateRequestDetails writes only Do_Code and Nur_Code; it finds the row by Pr_Slno,
        ''' Item_Slno and Pd_Code, limited to Pt_No's requisitions, and never reads the two names.
        ''' </summary>
        Public Property Doc_Name As String
        Public Property Do_Code As String
        Public Property Nur_Name As String
        Public Property Nur_Code As String
        Public Property Pt_No As String
        Public Property Pd_Code As String
        Public Property Pr_Slno As String
        Public Property Item_Slno As String
    End Class

    ' A radiology checklist's five remarks.
    Public Class ChecklistRemarks
        ''' <summary>
        ''' RCN_SLNO picks the checklist row; all five remarks overwrite its columns, and a Nothing
        ''' remark becomes NULL.
        ''' </summary>
        Public Property RCN_SLNO As String
        Public Property RCC_PLAINREMARK As String
        Public Property RCC_IVCONTRASTREMARK As String
        Public Property RCC_RECTALCONTRASTREMARK As String
        Public Property RCC_ORALCONTRASTREMARK As String
        Public Property RCC_MANNITOLREMARK As String
    End Class

End Namespace
