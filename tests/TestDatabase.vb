Imports System.Data.Common
Imports System.IO
Imports Cylaza.Mediware.CAS.Domain

' Points the connection string's |DataDirectory| at a database folder and runs a test's SQL there.
Friend Module TestDatabase

    ' The masters that the tests share: salutations, patients, doctors, nurses, categories, procedures, an admission.
    Friend Const Masters As String =
        "INSERT INTO SALUTATION VALUES ('1', 'Mr'), ('2', 'Mrs');" &
        "INSERT INTO PATIENT VALUES ('P1', '1', 'John', '1980-06-15', 'M', 'G', '5550001', 'john@example.org', 'Street 1', NULL)," &
        " ('P2', '2', 'Mary', '1990-01-01', 'F', 'G', '5550002', NULL, 'Road 2', 'Town');" &
        "INSERT INTO DOCTOR VALUES ('D1', 'Dr Ray', 'Y'), ('D2', 'Dr Gen', 'N'), ('D3', 'Dr Beam', 'Y');" &
        "INSERT INTO NURSE VALUES (1, 'Anna'), (2, 'Bella'), (3, 'Della');" &
        "INSERT INTO PROCEDURE_CATEGORY VALUES ('XR', 'X-Ray', 'R'), ('CT', 'CT Scan', 'R'), ('LB', 'Laboratory', 'L');" &
        "INSERT INTO PROCEDURES VALUES ('X1', 'Chest X-Ray', 'XR'), ('C1', 'CT Head', 'CT');" &
        "INSERT INTO IP_ADMISSION VALUES ('IP1', 'P2', 'B12', 'Ward A');"

    ' A fresh database made from the shipped schema, holding the masters and the test's rows.
    Friend Function Create(ByVal rows As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "radiology-tests")
        Directory.CreateDirectory(folder)
        File.Delete(Path.Combine(folder, "App.db"))
        Execute(folder, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")) & Masters & rows)
        Return folder
    End Function

    Friend Sub Execute(ByVal folder As String, ByVal sql As String)
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        Using connection As DbConnection = Database.Open(), command As DbCommand = connection.CreateCommand()
            command.CommandText = sql
            command.ExecuteNonQuery()
        End Using
    End Sub
End Module
