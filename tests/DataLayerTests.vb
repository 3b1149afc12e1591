Imports System.IO
Imports Cylaza.Mediware.CAS.Domain
Imports Xunit

Public Class PendingListTests

    ''' <summary>
    ''' Joins Key_Slno values in row order, so the assertions check order as well as membership.
    ''' </summary>
    Private Shared Function Keys(ByVal table As DataTable) As String
        Return String.Join(",", table.Rows.Cast(Of DataRow)().Select(Function(r) r("Key_Slno").ToString()))
    End Function

    <Fact>
    Public Sub ListsTheOutletsPendingRequisitionsFromDateToDateBothIncluded()
        ' Each row tests one edge: 3 is a minute before fromDate, 4 is midnight after toDate, 5
        ' belongs to another outlet, 6 has status C, and 2 at 23:30 on toDate must stay.
        TestDatabase.Create(
            "INSERT INTO RAD_REQUEST (PR_SLNO, PRD_DATE, OU_CODE, PT_NO, DO_CODE, PRC_REMARKS, PRC_PRIORITY, PRC_STATUS) VALUES" &
            " (1, '2026-03-01 08:00:00', 'O1', 'P1', 'D2', 'Fasting', 'High', 'P'), (2, '2026-03-03 23:30:00', 'O1', 'P2', NULL, NULL, 'Normal', 'P')," &
            " (3, '2026-02-28 23:59:00', 'O1', 'P1', NULL, NULL, 'Normal', 'P'), (4, '2026-03-04 00:00:00', 'O1', 'P1', NULL, NULL, 'Normal', 'P')," &
            " (5, '2026-03-02 09:00:00', 'O2', 'P1', NULL, NULL, 'Normal', 'P'), (6, '2026-03-02 09:00:00', 'O1', 'P1', NULL, NULL, 'Normal', 'C');" &
            "INSERT INTO RAD_REQUEST_ITEM (PR_SLNO, PRN_ITEMSLNO, PD_CODE) VALUES (1, 1, 'X1'), (1, 2, 'C1'), (2, 1, 'X1');")

        Dim list As DataTable = New RadiologyBLL().GetPendingRequestDetails("O1", New Date(2026, 3, 1), New Date(2026, 3, 3), "", "")

        Assert.Equal("1,2", Keys(list))
        Dim first As DataRow = list.Rows(0)
        Assert.Equal("1", first("SlNo").ToString())
        Assert.Equal(New Date(2026, 3, 1, 8, 0, 0), CDate(first("DT")))
        ' Sorted before comparing because group_concat does not fix the order of the descriptions.
        Assert.Equal({"CT Head", "Chest X-Ray"}, first("PROCDESC").ToString().Split({", "}, StringSplitOptions.None).OrderBy(Function(d) d, StringComparer.Ordinal))
        ' Computed from P1's birth date in the master rows that TestDatabase.Create adds and the
        ' request date 2026-03-01.
        Assert.Equal("45", first("PTN_YEARAGE").ToString())
        Assert.Equal("Mr", first("SAC_ALIAS"))
        ' Comes from the left join on D2; requisition 2, whose DO_CODE is NULL, is still listed.
        Assert.Equal("Dr Gen", first("DOC_NAME"))
        Assert.Equal("High", first("Priority"))
        Assert.Equal("2", list.Rows(1)("SlNo").ToString())
    End Sub

    <Fact>
    Public Sub TypeOKeepsTheOpRequisitionsAndTypeITheIpOnes()
        ' Requisition 3 has IP_NO '' and must count as OP, the same as the NULL of requisition 1.
        TestDatabase.Create(
            "INSERT INTO RAD_REQUEST (PR_SLNO, PRD_DATE, OU_CODE, PT_NO, VISIT_SLNO, IP_NO) VALUES" &
            " (1, '2026-03-01', 'O1', 'P1', 'V1', NULL), (2, '2026-03-01', 'O1', 'P2', NULL, 'IP1'), (3, '2026-03-01', 'O1', 'P1', 'V2', '');")
        Dim bll As New RadiologyBLL

        Assert.Equal("1,3", Keys(bll.GetPendingRequestDetails("O1", New Date(2026, 3, 1), New Date(2026, 3, 1), "", "O")))
        Dim ipList As DataTable = bll.GetPendingRequestDetails("O1", New Date(2026, 3, 1), New Date(2026, 3, 1), "", "I")
        Assert.Equal("2", Keys(ipList))
        ' BDC_NO and NSC_DESC come from the IP_ADMISSION master row of IP1.
        Assert.Equal("B12", ipList.Rows(0)("BDC_NO"))
        Assert.Equal("Ward A", ipList.Rows(0)("NSC_DESC"))
        Assert.Equal("1,2,3", Keys(bll.GetPendingRequestDetails("O1", New Date(2026, 3, 1), New Date(2026, 3, 1), "", "")))
    End Sub

    <Fact>
    Public Sub ACategoryKeepsTheRequisitionsWithAProcedureOfIt()
        ' Requisition 1 has only X1 and 2 has only C1; 3 has both, so a CT filter must keep 3 too.
        TestDatabase.Create(
            "INSERT INTO RAD_REQUEST (PR_SLNO, PRD_DATE, OU_CODE, PT_NO) VALUES (1, '2026-03-01', 'O1', 'P1'), (2, '2026-03-01', 'O1', 'P1'), (3, '2026-03-01', 'O1', 'P2');" &
            "INSERT INTO RAD_REQUEST_ITEM (PR_SLNO, PRN_ITEMSLNO, PD_CODE) VALUES (1, 1, 'X1'), (2, 1, 'C1'), (3, 1, 'X1'), (3, 2, 'C1');")

        Dim list As DataTable = New RadiologyBLL().GetPendingRequestDetails("O1", New Date(2026, 3, 1), New Date(2026, 3, 1), "CT", "")

        Assert.Equal("2,3", Keys(list))
        ' SlNo is numbered after the category filter, so requisitions 2 and 3 are numbered 1 and
        ' 2.
        Assert.Equal("1,2", String.Join(",", list.Rows.Cast(Of DataRow)().Select(Function(r) r("SlNo").ToString())))
    End Sub
End Class

Public Class ChecklistDataTests

    ''' <summary>
    ''' Items are given by position; their last two values are the radiologist code and nurse
    ''' number. Checklist 10 belongs to item 2 (C1) of requisition 1, and requisition 2 reuses item
    ''' number 1 and X1 to check that requisitions are kept apart.
    ''' </summary>
    Private Const Requisitions As String =
        "INSERT INTO RAD_REQUEST (PR_SLNO, PRD_DATE, OU_CODE, PT_NO, VISIT_SLNO) VALUES (1, '2026-03-01', 'O1', 'P1', 'V1'), (2, '2026-03-01', 'O1', 'P1', 'V1');" &
        "INSERT INTO RAD_REQUEST_ITEM VALUES (1, 1, 'X1', NULL, NULL), (1, 2, 'C1', 'D1', 2), (2, 1, 'X1', NULL, NULL);" &
        "INSERT INTO RAD_CHECKLIST VALUES (10, 1, 2, 'Y', 'N', 'N', 'Y', 'None', 'p', 'iv', 'r', 'o', 'm');"

    <Fact>
    Public Sub ListsTheRequisitionsItemsByProcedureWithTheirChecklistWhereThereIsOne()
        TestDatabase.Create(Requisitions)

        ' Only "1" and "P1" filter; the visit, doctor, date and IP arguments do not affect the
        ' query.
        Dim items As DataTable = New InvestigationBLL().GetRadiologyInvgstchecklist("P1", "V1", "", "1", Date.Today, "", "")

        ' Ordered by PD_CODE, so C1 comes before X1 whatever the item numbers.
        Assert.Equal({"C1", "X1"}, items.Rows.Cast(Of DataRow)().Select(Function(r) r("PD_CODE").ToString()))
        Dim ct As DataRow = items.Rows(0)
        Assert.Equal("10", ct("RCN_SLNO").ToString())
        Assert.Equal("Y", ct("RCC_PLAIN"))
        Assert.Equal("iv", ct("RCC_IVCONTRASTREMARK"))
        Assert.Equal("Dr Ray", ct("DOC_NAME"))
        Assert.Equal("Bella", ct("NUR_NAME"))
        Assert.Equal("CT Head", ct("PDC_DESC"))
        ' X1 has neither a checklist nor a radiologist, so the left joins give DBNull.
        Assert.True(IsDBNull(items.Rows(1)("RCN_SLNO")))
        Assert.True(IsDBNull(items.Rows(1)("DOC_NAME")))
    End Sub

    <Fact>
    Public Sub ACategoryKeepsItsItemsOnly()
        TestDatabase.Create(Requisitions)

        Dim items As DataTable = New InvestigationBLL().GetRadiologyInvgstchecklist("P1", "V1", "", "1", Date.Today, "XR", "")

        Assert.Equal({"X1"}, items.Rows.Cast(Of DataRow)().Select(Function(r) r("PD_CODE").ToString()))
    End Sub

    <Fact>
    Public Sub NursesAreThoseWhoseNameHoldsTheFilterByName()
        TestDatabase.Create("")

        ' The filter matches inside names, so "ell" finds Bella and Della, sorted by name.
        Dim nurses As DataTable = New BloodBankBLL().Bbank_Nurse("ell")

        Assert.Equal({"Bella:2", "Della:3"}, nurses.Rows.Cast(Of DataRow)().Select(Function(r) r("NR_NAME").ToString() & ":" & r("NR_SLNO").ToString()))
    End Sub

    ''' <summary>
    ''' Targets item 1 (X1) of requisition 1, which starts with no radiologist or nurse.
    ''' </summary>
    Private Shared ReadOnly Saved As New List(Of PendingDetailsDto) From {
        New PendingDetailsDto With {.Do_Code = "D3", .Nur_Code = "1", .Pt_No = "P1", .Pd_Code = "X1", .Pr_Slno = "1", .Item_Slno = "1"}}
    Private Shared ReadOnly SavedRemarks As New List(Of ChecklistRemarks) From {
        New ChecklistRemarks With {.RCN_SLNO = "10", .RCC_PLAINREMARK = "a", .RCC_IVCONTRASTREMARK = "b", .RCC_RECTALCONTRASTREMARK = "c", .RCC_ORALCONTRASTREMARK = "d", .RCC_MANNITOLREMARK = "e"}}

    <Fact>
    Public Sub UpdateRequestDetailsSetsTheItemsRadiologistAndNurseAndTheRemarks()
        TestDatabase.Create(Requisitions)

        Assert.True(New RadiologyBLL().UpdateRequestDetails(Saved, SavedRemarks))

        Dim items As DataTable = New InvestigationBLL().GetRadiologyInvgstchecklist("P1", "V1", "", "1", Date.Today, "", "")
        ' Row 1 is X1 because the rows are ordered by procedure code.
        Dim xRay As DataRow = items.Rows(1)
        Assert.Equal("Dr Beam|D3|Anna|1", String.Join("|", xRay("DOC_NAME"), xRay("PRC_RADDOCODE"), xRay("NUR_NAME"), xRay("PRC_RADNURCODE")))
        Dim ct As DataRow = items.Rows(0)
        Assert.Equal("a|b|c|d|e", String.Join("|", ct("RCC_PLAINREMARK"), ct("RCC_IVCONTRASTREMARK"), ct("RCC_RECTALCONTRASTREMARK"), ct("RCC_ORALCONTRASTREMARK"), ct("RCC_MANNITOLREMARK")))
        ' The update of X1 must leave the C1 item's radiologist D1 untouched.
        Assert.Equal("Dr Ray", ct("DOC_NAME"))
        Dim otherRequisition As DataTable = New InvestigationBLL().GetRadiologyInvgstchecklist("P1", "V1", "", "2", Date.Today, "", "")
        ' Requisition 2 has the same item number and procedure but must stay unchanged.
        Assert.True(IsDBNull(otherRequisition.Rows(0)("PRC_RADDOCODE")))
    End Sub

    <Fact>
    Public Sub UpdateRequestDetailsThatFailsWritesNothingAndLogsIt()
        Dim folder As String = TestDatabase.Create(Requisitions)
        ' With the checklist table renamed, the remark update fails after the item update has
        ' already run in the same transaction.
        TestDatabase.Execute(folder, "ALTER TABLE RAD_CHECKLIST RENAME TO RAD_CHECKLIST_OFF;")

        Assert.False(New RadiologyBLL().UpdateRequestDetails(Saved, SavedRemarks))

        ' Restored because the reading query joins RAD_CHECKLIST.
        TestDatabase.Execute(folder, "ALTER TABLE RAD_CHECKLIST_OFF RENAME TO RAD_CHECKLIST;")

        Dim items As DataTable = New InvestigationBLL().GetRadiologyInvgstchecklist("P1", "V1", "", "1", Date.Today, "", "")
        ' The earlier item update was rolled back along with the failure.
        Assert.True(IsDBNull(items.Rows(1)("PRC_RADDOCODE")))
        Assert.Contains("Method : UpdateRequestDetails", File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.log")))
    End Sub
End Class
