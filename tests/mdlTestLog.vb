<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module mdlTestLog
    ''' <summary>
    ''' Shows a main form whose file box names a log of two statements, of 3.125 and 0.250 seconds.
    ''' </summary>
    Function ShowFormOnLog() As FenraRa.frmMain
        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath, "FenraRaTest.log")
        Dim frm As New FenraRa.frmMain

        IO.File.WriteAllText(sFile, String.Join(vbCrLf, {
            EventLine("10:00:01", "SELECT statement with ID: 1C2A5F10"),
            "SELECT T1.ROW_ID FROM SIEBEL.S_CONTACT T1", "WHERE T1.ROW_ID = :1",
            EventLine("10:00:01", "Bind variable 1: 1-ABC"),
            EventLine("10:00:04", "***** SQL Statement Execute Time for SQL Cursor with ID 1C2A5F10: 3.125 seconds *****"),
            EventLine("10:00:04", "INSERT/UPDATE statement with ID: 1C2A6000"),
            "UPDATE SIEBEL.S_CONTACT SET LAST_NAME = :1 WHERE ROW_ID = :2",
            EventLine("10:00:05", "***** SQL Statement Write Time: 0.250 seconds *****")}) & vbCrLf)
        frm.Show()
        frm.txtFile.Text = sFile
        Return frm
    End Function

    ''' <summary>
    ''' Runs Analyse SQL (bSQL) or Analyse Log on that log with the minimum time given.
    ''' </summary>
    Function AnalysedForm(ByVal bSQL As Boolean, ByVal sMinTime As String) As FenraRa.frmMain
        Dim frm As FenraRa.frmMain = ShowFormOnLog()

        If bSQL Then
            frm.txtMinTimeSQL.Text = sMinTime
            frm.btnAnalyseSQL.PerformClick()
        Else
            frm.txtMinTimeLog.Text = sMinTime
            frm.btnAnalyseLog.PerformClick()
        End If
        Return frm
    End Function

    Private Function EventLine(ByVal sTime As String, ByVal sMsg As String) As String
        Return String.Join(vbTab, {"ObjMgrSqlLog", "Detail", "4", "0000000a5c1f0001:0", "2026-12-15 " & sTime, sMsg})
    End Function
End Module
