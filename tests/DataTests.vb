Imports System.IO

''' <summary>The queries of da.vb and modGeneral that the pages rest on, and the error log.</summary>
Public Class DataTests
    <Fact>
    Public Sub NationalSumSplitsSouthAfricanAndForeignEnrolments()
        Survey.CampusSite()
        ' The expected totals count only the first three rows: 10 and 5 share the sixth value 1
        ' and give 15, and 3 has 2. The 2014 row and the row of campus 700000002 carry 99, so
        ' counting either would show in the totals.
        Survey.Execute("insert into tbl_StudentEnrolment values (700000001, 700000003, 1, 1, 2015, 1, 10), (700000001, 700000003, 2, 2, 2015, 1, 5), " &
                       "(700000001, 700000003, 1, 1, 2015, 2, 3), (700000001, 700000003, 1, 1, 2014, 1, 99), (700000001, 700000002, 1, 1, 2015, 1, 99)")
        modGeneral.GetNationalSum()
        ' The second call must still leave 15 and 3, not 30 and 6, so the totals are set afresh
        ' rather than added to.
        modGeneral.GetNationalSum()
        Assert.Equal(15, modGeneral.gTotalSouthAfricans)
        Assert.Equal(3, modGeneral.gTotalForeignNationals)
    End Sub

    <Fact>
    Public Sub AStatementWithoutRowsRunsOnceOnTheConnectionItOpens()
        Survey.CampusSite()
        UI.Run(Sub() da.ExecuteNonResultQuery("insert into tbl_Hostels (CollegeEmisNumber, CampusEmisNumber, Physical_Building) values (700000001, 700000003, 'North House')"))
        ' SQLite gives count(*) back as a Long, and 1 shows that the insert ran once.
        Assert.Equal(1L, Survey.Scalar("select count(*) from tbl_Hostels"))
    End Sub

    <Fact>
    Public Sub AFailingQueryIsLoggedBesideTheProgramAndShown()
        Survey.CampusSite()
        Dim log As String = Path.Combine(Survey.ProgramFolder, "Log", "Error.txt")
        ' The log is appended to, so only the text past its old length is read back.
        Dim before As Integer = If(File.Exists(log), File.ReadAllText(log).Length, 0)
        UI.Run(Sub() Assert.ThrowsAny(Of Exception)(Function() da.ExecuteResultQuery("Select Quantity from tbl_NoSuchTable")))
        Dim added As String() = File.ReadAllText(log).Substring(before).Split(New String() {vbCrLf}, StringSplitOptions.None)
        Assert.True(DateTime.TryParse(added(0), Nothing))
        Assert.Equal("Error Executing: ""Select Quantity from tbl_NoSuchTable""", added(1))
        Assert.StartsWith("Reason: ", added(2))
        Assert.Contains("no such table: tbl_NoSuchTable", String.Join(" ", added.Skip(2)))
        ' Split on CRLF, an entry that ends with a blank line leaves two empty strings last. The
        ' reason may span several lines, so it is joined from the third line on.
        Assert.Equal(New String() {"", ""}, added.Skip(added.Length - 2).ToArray())
        Assert.Contains(": An ERROR has occured. Please check the log file for details.", UI.Messages)
    End Sub
End Class
