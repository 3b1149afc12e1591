Imports Cylaza.Mediware.CAS.Core
Imports System.Globalization

Namespace Cylaza.Mediware.CAS.Domain

    Public Class RadiologyBLL

        ' The outlet's pending requisitions dated fromDate to toDate, one row a requisition; pcCode: only those with a
        ' procedure of that category ("" = all); type: "O" = OP (no IP number), "I" = IP, "" = both.
        Public Function GetPendingRequestDetails(ByVal outletCode As String, ByVal fromDate As DateTime, ByVal toDate As DateTime, ByVal pcCode As String, ByVal type As String) As DataTable
            ' The SQL uses strftime, date, group_concat and IFNULL, so the database must accept
            ' SQLite's dialect. Dates are passed as yyyy-MM-dd text and compared with
            ' date(PRD_DATE), which drops the time and keeps both ends: with toDate 3 March,
            ' 2026-03-03 23:30 is listed but 2026-03-04 00:00 is not. SlNo is numbered after
            ' filtering, so it always runs 1..n without gaps. The age is the difference in years,
            ' less one before the birthday: birth 1980-06-15 and request 2026-03-01 give 46 - 1 =
            ' 45. An IP_NO of NULL or '' both count as OP.
            Return Database.GetTable(
                "SELECT ROW_NUMBER() OVER (ORDER BY R.PRD_DATE, R.PR_SLNO) AS SlNo, R.PRD_DATE AS DT, R.PT_NO, R.IP_NO, R.VISIT_SLNO AS Visit_Slno," &
                " R.PK_CODE AS Pk_Code, K.PKC_DESC AS Pkc_Desc, P.PTC_TYPE AS Ptc_Type, R.PR_SLNO AS Key_Slno, S.SAC_ALIAS, P.PTC_PTNAME, P.SA_CODE," &
                " P.PTD_DOB, CAST(strftime('%Y', R.PRD_DATE) AS INTEGER) - CAST(strftime('%Y', P.PTD_DOB) AS INTEGER)" &
                " - (strftime('%m-%d', R.PRD_DATE) < strftime('%m-%d', P.PTD_DOB)) AS PTN_YEARAGE, P.PTC_SEX AS GENDER, P.PTC_MOBILE, P.PTC_EMAIL," &
                " (SELECT group_concat(D.PDC_DESC, ', ') FROM RAD_REQUEST_ITEM I JOIN PROCEDURES D ON D.PD_CODE = I.PD_CODE WHERE I.PR_SLNO = R.PR_SLNO) AS PROCDESC," &
                " R.PRC_REMARKS AS Remarks, P.PTC_LOADD1, P.PTC_LOADD2, A.BDC_NO, A.NSC_DESC, DR.DOC_NAME, R.DO_CODE, R.PRC_PRIORITY AS Priority" &
                " FROM RAD_REQUEST R JOIN PATIENT P ON P.PT_NO = R.PT_NO JOIN SALUTATION S ON S.SA_CODE = P.SA_CODE" &
                " LEFT JOIN PACKAGE K ON K.PK_CODE = R.PK_CODE LEFT JOIN IP_ADMISSION A ON A.IP_NO = R.IP_NO LEFT JOIN DOCTOR DR ON DR.DO_CODE = R.DO_CODE" &
                " WHERE R.OU_CODE = @p0 AND R.PRC_STATUS = 'P' AND date(R.PRD_DATE) BETWEEN @p1 AND @p2" &
                " AND (@p3 = '' OR EXISTS (SELECT 1 FROM RAD_REQUEST_ITEM I JOIN PROCEDURES D ON D.PD_CODE = I.PD_CODE WHERE I.PR_SLNO = R.PR_SLNO AND D.PC_CODE = @p3))" &
                " AND (@p4 = '' OR (@p4 = 'I' AND IFNULL(R.IP_NO, '') <> '') OR (@p4 = 'O' AND IFNULL(R.IP_NO, '') = ''))" &
                " ORDER BY SlNo",
                outletCode, fromDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), toDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), pcCode, type)
        End Function

        ' The procedure categories of that type ("R" = radiology).
        Public Function GetProcedureCategory(ByVal type As String) As DataTable
            Return Database.GetTable("SELECT PC_CODE, PCC_DESC FROM PROCEDURE_CATEGORY WHERE PCC_TYPE = @p0 ORDER BY PCC_DESC", type)
        End Function

        ' Sets the items' radiologist and nurse and the checklists' remarks in one transaction: True when committed.
        Public Function UpdateRequestDetails(ByVal items As List(Of PendingDetailsDto), ByVal remarks As List(Of ChecklistRemarks)) As Boolean
            Try
                ' Leaving this block before Commit disposes the transaction uncommitted; the
                ' failure test shows that no earlier update then survives.
                Using connection = Database.Open(), transaction = connection.BeginTransaction()
                    For Each item As PendingDetailsDto In items
                        ' The subquery ties the item to the requisitions of Pt_No; a mismatch
                        ' updates no row and raises no error, so the method still returns True.
                        Database.Execute(transaction,
                            "UPDATE RAD_REQUEST_ITEM SET PRC_RADDOCODE = @p0, PRC_RADNURCODE = @p1 WHERE PR_SLNO = @p2 AND PRN_ITEMSLNO = @p3 AND PD_CODE = @p4" &
                            " AND PR_SLNO IN (SELECT PR_SLNO FROM RAD_REQUEST WHERE PT_NO = @p5)",
                            item.Do_Code, item.Nur_Code, item.Pr_Slno, item.Item_Slno, item.Pd_Code, item.Pt_No)
                    Next
                    For Each remark As ChecklistRemarks In remarks
                        ' Only RCN_SLNO selects the row, so an unknown number changes nothing,
                        ' without error.
                        Database.Execute(transaction,
                            "UPDATE RAD_CHECKLIST SET RCC_PLAINREMARK = @p0, RCC_IVCONTRASTREMARK = @p1, RCC_RECTALCONTRASTREMARK = @p2," &
                            " RCC_ORALCONTRASTREMARK = @p3, RCC_MANNITOLREMARK = @p4 WHERE RCN_SLNO = @p5",
                            remark.RCC_PLAINREMARK, remark.RCC_IVCONTRASTREMARK, remark.RCC_RECTALCONTRASTREMARK, remark.RCC_ORALCONTRASTREMARK, remark.RCC_MANNITOLREMARK, remark.RCN_SLNO)
                    Next
                    ' Commit runs only after every item and remark has executed, so either all of
                    ' them apply or none do.
                    transaction.Commit()
                End Using
                Return True
            Catch ex As Exception
                Dim genFun As New GenFunction
                ' The full exception goes in the log as well, since the caller sees only False.
                genFun.AddToLogFile("Method : UpdateRequestDetails , Exception: " + ex.Message, ex, "", "")
                Return False
            End Try
        End Function
    End Class

End Namespace
