Public Class AnalyseTests
    <Fact>
    Public Sub AnalyseSQLListsStatementsAtOrAboveTheMinimum()
        Dim frm As FenraRa.frmMain = AnalysedForm(True, "1")
        Dim dtTable As DataTable = frm.dgResults.DataSource

        Assert.Equal(1, dtTable.Rows.Count)
        ' The two SQL lines are joined by CRLF, and the final line break is trimmed away.
        Assert.Equal({1L, "1C2A5F10", 3.125, "SELECT T1.ROW_ID FROM SIEBEL.S_CONTACT T1" & vbCrLf & "WHERE T1.ROW_ID = :1", "Bind variable 1: 1-ABC"}, dtTable.Rows(0).ItemArray)
        Assert.Equal("Lines: 9, rows: 1", frm.lblStatus.Text)
        Assert.Equal(frm.txtFile.Text, FenraRa.My.MySettings.Default.PrefLastUsedFile)
        Assert.Equal("1", FenraRa.My.MySettings.Default.PrefLastMinTimeSQL)
        frm.Close()
    End Sub

    <Fact>
    Public Sub AnalyseLogListsPausesAtOrAboveTheMinimum()
        Dim frm As FenraRa.frmMain = AnalysedForm(False, "3")
        Dim dtTable As DataTable = frm.dgResults.DataSource

        ' The pauses are 0, 3, 0 and 1 seconds
        Assert.Equal(1, dtTable.Rows.Count)
        Assert.Equal({4L, "2026-12-15 10:00:01", 3.0, "Bind variable 1: 1-ABC"}, dtTable.Rows(0).ItemArray)
        Assert.Equal("Lines: 9, rows: 1", frm.lblStatus.Text)
        Assert.Equal("3", FenraRa.My.MySettings.Default.PrefLastMinTimeLog)
        frm.Close()
    End Sub

    <Fact>
    Public Sub UnreadableFileGivesMessageAndKeepsResults()
        ' An empty minimum time means 0
        Dim frm As FenraRa.frmMain = AnalysedForm(True, "")
        Dim dtTable As DataTable = frm.dgResults.DataSource

        frm.txtFile.Text = IO.Path.Combine(IO.Path.GetTempPath, "FenraRaMissing.log")
        Assert.NotEqual("", frm.AnalyseFile(True))
        Assert.Same(dtTable, frm.dgResults.DataSource)
        ' The status still reports the two rows of the earlier run with an empty minimum, because
        ' the failed run returns before updating the status.
        Assert.Equal("Lines: 9, rows: 2", frm.lblStatus.Text)
        frm.Close()
    End Sub
End Class
