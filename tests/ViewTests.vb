''' <summary>
''' Opens the test log in the bundled editor, then checks that both editor files are in the temp
''' folder, the path is passed quoted, and the process is still running after three seconds.
''' </summary>
Public Class ViewTests
    <Fact>
    Public Sub ViewStartsMetapadOnTheLog()
        Dim frm As FenraRa.frmMain = ShowFormOnLog()
        Dim prcMetapad As Process = frm.OpenInMetapad(frm.txtFile.Text)

        Try
            Assert.True(IO.File.Exists(IO.Path.Combine(IO.Path.GetTempPath, "metapad.exe")))
            Assert.True(IO.File.Exists(IO.Path.Combine(IO.Path.GetTempPath, "metapad.txt")))
            Assert.Equal(ControlChars.Quote & frm.txtFile.Text & ControlChars.Quote, prcMetapad.StartInfo.Arguments)
            ' metapad stays open on the log
            Assert.False(prcMetapad.WaitForExit(3000))
        Finally
            prcMetapad.Kill()
            frm.Close()
        End Try
    End Sub
End Class
