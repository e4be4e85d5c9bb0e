''' <summary>
''' Creates the application's main form by invoking the non-public OnCreateMainForm through
''' reflection, reads it back from MainForm, and checks that showing it fills the boxes from the
''' stored settings.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainFormLoadsLastFileAndTimes()
        Dim appMain As New FenraRa.My.MyApplication
        Dim tApp As Type = GetType(FenraRa.My.MyApplication)
        Dim frm As FenraRa.frmMain

        ' The settings are set before the form is created because its Load handler copies them
        ' into the text boxes.
        FenraRa.My.MySettings.Default.PrefLastUsedFile = "/tmp/last.log"
        FenraRa.My.MySettings.Default.PrefLastMinTimeSQL = "2"
        FenraRa.My.MySettings.Default.PrefLastMinTimeLog = "5"
        tApp.GetMethod("OnCreateMainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(appMain, Nothing)
        frm = tApp.GetProperty("MainForm", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(appMain)
        frm.Show()

        Assert.True(appMain.SaveMySettingsOnExit)
        Assert.NotNull(frm.picLogo.Image)
        Assert.Equal("/tmp/last.log", frm.txtFile.Text)
        Assert.Equal("2", frm.txtMinTimeSQL.Text)
        Assert.Equal("5", frm.txtMinTimeLog.Text)
        frm.Close()
    End Sub
End Class
