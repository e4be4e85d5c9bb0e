''' <summary>
''' Loads a log file path and two minimum times from settings, and either Analyse button parses that
''' log line by line into a DataTable shown in the grid. SQL mode lists timed statements with their
''' text and bind lines; log mode lists the gaps between consecutive timestamped event lines.
''' dtResults keeps the last successful analysis, and ExportResults reads it; before any analysis it
''' is Nothing. View and Help copy a bundled editor to the temp folder and open a file in it.
''' Analysis and export report failure as a message string that ShowError displays, and an empty
''' string means success.
''' </summary>
Public Class frmMain
    Private dtResults As DataTable

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtFile.Text = My.Settings.PrefLastUsedFile
        txtMinTimeSQL.Text = My.Settings.PrefLastMinTimeSQL
        txtMinTimeLog.Text = My.Settings.PrefLastMinTimeLog
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        If ofdFile.ShowDialog() = DialogResult.OK Then txtFile.Text = ofdFile.FileName
    End Sub

    Private Sub btnAnalyse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAnalyseSQL.Click, btnAnalyseLog.Click
        ' The sender tells which of the two buttons was clicked; btnAnalyseSQL selects SQL mode.
        ShowError(AnalyseFile(sender Is btnAnalyseSQL))
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        ' FilterIndex is 1-based and is passed straight through as the export type, so the
        ' dialog's filter order must match ExportResults' cases 1, 2 and 3.
        If sfdExport.ShowDialog() = DialogResult.OK Then ShowError(ExportResults(sfdExport.FileName, sfdExport.FilterIndex))
    End Sub

    Private Sub btnView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnView.Click
        OpenInMetapad(txtFile.Text)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        Dim sFile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, "FenraRaHelp.txt")
        ' The help text is rewritten on every click, overwriting any earlier copy.
        System.IO.File.WriteAllBytes(sFile, My.Resources.SOLVOROSiebelLogaliserWithLicense_helptxt)
        OpenInMetapad(sFile)
    End Sub

    Private Sub ShowError(ByVal sMsg As String)
        If sMsg <> "" Then MsgBox(sMsg, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Lists the slow SQL statements (bSQL) or the long pauses of the log in the file box.
    ''' Returns an empty string on success, or the error's message.
    ''' </summary>
    Friend Function AnalyseFile(ByVal bSQL As Boolean) As String
        Dim dtTable As New DataTable
        Dim lngLines As Long, lngLine As Long, lngStart As Long
        Dim i As Integer, iTime As Integer
        Dim sColumns As String, sMsg As String, sID As String = "", sText As String = "", sBinds As String = "", sTime As String = ""
        Dim dblMin As Double, dblTime As Double
        Dim dtTime As Date, dtPrev As Date

        ' The settings are saved before the file is read, so they persist even when reading fails.
        My.Settings.PrefLastUsedFile = txtFile.Text
        If bSQL Then
            My.Settings.PrefLastMinTimeSQL = txtMinTimeSQL.Text
            ' Val reads only a leading number, so an empty or non-numeric box gives 0 and every
            ' statement or pause is listed.
            dblMin = Val(txtMinTimeSQL.Text)
            sColumns = "Line,ID,Time,SQL,Binds"
        Else
            My.Settings.PrefLastMinTimeLog = txtMinTimeLog.Text
            dblMin = Val(txtMinTimeLog.Text)
            sColumns = "Line,Time,Seconds,Text"
        End If
        For Each sColumn As String In Split(sColumns, ",")
            dtTable.Columns.Add(sColumn)
        Next
        ' The line and the seconds sort as numbers
        dtTable.Columns(0).DataType = GetType(Long)
        ' In SQL mode column 2 is named Time but holds execution seconds, so both modes type it as
        ' Double.
        dtTable.Columns(2).DataType = GetType(Double)

        Try
            ' Returning here, before dtResults is assigned, leaves the previous run's table, grid
            ' and status untouched.
            lngLines = GetLineCount(txtFile.Text)
        Catch ex As Exception
            Return ex.Message
        End Try

        ' lngLine counts from 1, so the Line column matches line numbers in a text editor.
        For Each sLine As String In System.IO.File.ReadLines(txtFile.Text)
            lngLine = lngLine + 1
            ' An event line has five tab-separated fields before its message
            i = IndexOfN(sLine, vbTab, 5)
            sMsg = sLine.Substring(i + 1)
            If bSQL Then
                If i < 0 Then
                    ' SQL text of the started statement
                    If sID <> "" Then sText = sText & sLine & vbCrLf
                ElseIf sMsg.Contains(My.Settings.SQLStartLine) OrElse sMsg.Contains(My.Settings.SQLStartLineUpd) Then
                    ' The ID is the text after the last ": ", so "SELECT statement with ID:
                    ' 1C2A5F10" gives 1C2A5F10. A new start discards any unfinished statement's
                    ' text and binds.
                    sID = sMsg.Substring(sMsg.LastIndexOf(": ") + 2)
                    lngStart = lngLine
                    sText = ""
                    sBinds = ""
                ElseIf sMsg.Contains(My.Settings.SQLBindLine) Then
                    If sID <> "" Then sBinds = sBinds & sMsg & vbCrLf
                ElseIf sMsg.Contains(My.Settings.SQLExecLine) OrElse sMsg.Contains(My.Settings.SQLInsertExecLine) Then
                    ' "...ID 1C2A5F10: 3.125 seconds *****" leaves " 3.125 seconds *****" after
                    ' the last colon, and Val reads 3.125 from it.
                    dblTime = Val(sMsg.Substring(sMsg.LastIndexOf(":") + 1))
                    ' The minimum is inclusive. Clearing sID closes the statement, so SQL and bind
                    ' lines are ignored until the next start line.
                    If sID <> "" AndAlso dblTime >= dblMin Then dtTable.Rows.Add(lngStart, sID, dblTime, sText.TrimEnd, sBinds.TrimEnd)
                    sID = ""
                End If
            ElseIf i >= 0 Then
                ' The timestamp lies between the fourth and the fifth tab
                iTime = IndexOfN(sLine, vbTab, 4) + 1
                ' A line whose timestamp does not parse is skipped entirely: it neither ends a
                ' pause nor starts one.
                If Date.TryParseExact(sLine.Substring(iTime, i - iTime), "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dtTime) Then
                    dblTime = (dtTime - dtPrev).TotalSeconds
                    If lngStart > 0 AndAlso dblTime >= dblMin Then dtTable.Rows.Add(lngStart, sTime, dblTime, sText)
                    lngStart = lngLine
                    sTime = sLine.Substring(iTime, i - iTime)
                    sText = sMsg
                    dtPrev = dtTime
                End If
            End If
        Next

        dtResults = dtTable
        dgResults.DataSource = dtResults
        lblStatus.Text = "Lines: " & lngLines & ", rows: " & dtResults.Rows.Count
        Return ""
    End Function

    ''' <summary>
    ''' Writes the results as CSV (1), tab separated text (2) or CSV of the whole table (3).
    ''' Returns an empty string on success, or the error's message.
    ''' </summary>
    Friend Function ExportResults(ByVal sFile As String, ByVal iFileType As Integer) As String
        ' Type 3 skips the grid and this Try; ExportDataToFileExp1 returns its own message.
        If iFileType = 3 Then Return ExportDataToFileExp1(dtResults, sFile)
        Try
            ' Only type 1 uses commas; any other type except 3 uses tabs.
            ExportFile(sFile, iFileType, dgResults, If(iFileType = 1, ",", vbTab))
        Catch ex As Exception
            Return ex.Message
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Writes metapad and its readme to the temp folder and starts it on sFile.
    ''' </summary>
    Friend Function OpenInMetapad(ByVal sFile As String) As Process
        Dim sExe As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, "metapad.exe")
        System.IO.File.WriteAllBytes(sExe, My.Resources.metapadexe)
        System.IO.File.WriteAllBytes(System.IO.Path.Combine(System.IO.Path.GetTempPath, "metapad.txt"), My.Resources.metapadtxt)
        ' The path is quoted so that a path with spaces stays one argument.
        Return Process.Start(sExe, ControlChars.Quote & sFile & ControlChars.Quote)
    End Function
End Class
