Public Class ExportTests
    <Fact>
    Public Sub ExportFileWritesTheGrid()
        Dim frm As FenraRa.frmMain = AnalysedForm(True, "1")
        Dim sFile As String = IO.Path.GetTempFileName

        Assert.Equal("", frm.ExportResults(sFile, 1))
        Assert.Equal({"Line,ID,Time,SQL,Binds", """1"",""1C2A5F10"",""3.125"",""SELECT T1.ROW_ID FROM SIEBEL.S_CONTACT T1"}, IO.File.ReadAllLines(sFile).Take(2))
        ' A folder can't be written as a file
        Assert.NotEqual("", frm.ExportResults(IO.Path.GetTempPath, 1))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ExportDataToFileExp1WritesTheTableOrGivesTheError()
        Dim frm As FenraRa.frmMain = AnalysedForm(True, "1")
        Dim sFile As String = IO.Path.GetTempFileName

        Assert.Equal("", frm.ExportResults(sFile, 3))
        Assert.Equal({"""Line"",""ID"",""Time"",""SQL"",""Binds""", """1"",""1C2A5F10"",""3.125"",""SELECT T1.ROW_ID FROM SIEBEL.S_CONTACT T1"}, IO.File.ReadAllLines(sFile).Take(2))
        ' A folder can't be written as a file
        Assert.NotEqual("", frm.ExportResults(IO.Path.GetTempPath, 3))
        frm.Close()

        ' The header shows a column's caption, the rows are read by its name
        Dim dtTable As New DataTable
        dtTable.Columns.Add("ID").Caption = "Statement"
        dtTable.Rows.Add("1C2A5F10")
        Assert.Equal("", ExportDataToFileExp1(dtTable, sFile))
        Assert.Equal({"""Statement""", """1C2A5F10"""}, IO.File.ReadAllLines(sFile))
    End Sub
End Class
