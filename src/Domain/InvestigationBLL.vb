Namespace Cylaza.Mediware.CAS.Domain

    Public Class InvestigationBLL

        ' The procedure items of the patient's requisition prSlno (only category pcCode when it isn't empty), ordered by
        ' procedure, each with its radiology checklist where there is one (RCN_SLNO is NULL where there is none).
        ' The requisition number and the patient find them; the visit, doctor, date and IP number are not needed.
        Public Function GetRadiologyInvgstchecklist(ByVal ptNo As String, ByVal visitNo As String, ByVal doCode As String, ByVal prSlno As String, ByVal visitDate As DateTime, ByVal pcCode As String, ByVal ipNo As String) As DataTable
            Return Database.GetTable(
                "SELECT I.PD_CODE, D.PDC_DESC, R.PT_NO, R.DO_CODE, R.VISIT_SLNO, R.IP_NO, C.RCN_SLNO, C.RCC_PLAIN, C.RCC_IVCONTRAST, C.RCC_RECTALCONTRAST," &
                " C.RCC_ORALCONTRAST, C.RCC_MANNITOL, C.RCC_PLAINREMARK, C.RCC_IVCONTRASTREMARK, C.RCC_RECTALCONTRASTREMARK, C.RCC_ORALCONTRASTREMARK," &
                " C.RCC_MANNITOLREMARK, RD.DOC_NAME, I.PRC_RADDOCODE, N.NR_NAME AS NUR_NAME, I.PRC_RADNURCODE, I.PR_SLNO, I.PRN_ITEMSLNO" &
                " FROM RAD_REQUEST_ITEM I JOIN RAD_REQUEST R ON R.PR_SLNO = I.PR_SLNO JOIN PROCEDURES D ON D.PD_CODE = I.PD_CODE" &
                " LEFT JOIN RAD_CHECKLIST C ON C.PR_SLNO = I.PR_SLNO AND C.PRN_ITEMSLNO = I.PRN_ITEMSLNO" &
                " LEFT JOIN DOCTOR RD ON RD.DO_CODE = I.PRC_RADDOCODE LEFT JOIN NURSE N ON N.NR_SLNO = I.PRC_RADNURCODE" &
                " WHERE I.PR_SLNO = @p0 AND R.PT_NO = @p1 AND (@p2 = '' OR D.PC_CODE = @p2)" &
                " ORDER BY I.PD_CODE, I.PRN_ITEMSLNO, C.RCN_SLNO",
                prSlno, ptNo, pcCode)
        End Function
    End Class

End Namespace
