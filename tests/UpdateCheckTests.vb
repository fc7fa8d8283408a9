''' <summary>The update check against the web server stand-in: newer, the same, or no answer.</summary>
Public Class UpdateCheckTests

    ''' <summary>
    ''' running says whether the server answers, and newer is added to the running version (1 =
    ''' newer, 0 = the same). With no answer the result is Error, whatever the version.
    ''' </summary>
    <Theory>
    <InlineData(True, 1, ComUpdate.CheckUpdateResult.Update)>
    <InlineData(True, 0, ComUpdate.CheckUpdateResult.None)>
    <InlineData(False, 0, ComUpdate.CheckUpdateResult.Error)>
    Public Sub CheckUpdate_ComparesTheServersVersionWithTheRunningOne(
            ByVal running As Boolean, ByVal newer As Integer, ByVal expected As ComUpdate.CheckUpdateResult)
        ' The url carries the number, so each case has a different download address.
        Dim url As String = "http://www.vendor-updates.example/download-" & newer & ".html"
        Using New WebServerStandIn(running, WebServerStandIn.RunningVersionPlus(newer), url)
            Assert.Equal(expected, ComUpdate.CheckUpdate)
        End Using
        ' DownLoadUrl is checked only when the result is Update, after the server object has been
        ' disposed.
        If expected = ComUpdate.CheckUpdateResult.Update Then Assert.Equal(url, ComUpdate.DownLoadUrl)
    End Sub

    ''' <summary>The start offers the download page only when the check is on and finds a newer version.</summary>
    <Theory>
    <InlineData(True, True, 1, True)>
    <InlineData(True, True, 0, False)>
    <InlineData(True, False, 1, False)>
    <InlineData(False, True, 1, False)>
    Public Sub Start_ShowsDialogUpdateConfirmOnlyForAnUpdate(
            ByVal autoCheck As Boolean, ByVal running As Boolean, ByVal newer As Integer, ByVal expectShown As Boolean)
        Ini.Basic.AutoVersionCheck = autoCheck
        Dim shownUrl As String = Nothing
        ' The driver reads the dialog's URL label and cancels. If the dialog never shows, shownUrl
        ' stays Nothing.
        Using New DialogDriver(Of DialogUpdateConfirm)(DialogResult.OK,
            Sub(d)
                shownUrl = d.Controls("lblUrl").Text
                CType(d.Controls("btnCancel"), Button).PerformClick()
            End Sub)
            Using New WebServerStandIn(running, WebServerStandIn.RunningVersionPlus(newer), "http://www.vendor-updates.example/dl.html")
                Program.CheckUpdateOnStart(Nothing)
            End Using
        End Using
        ' AutoVersionCheck is shared Ini state, so it is set back to True before the assert and
        ' later tests start with the check on.
        Ini.Basic.AutoVersionCheck = True
        Assert.Equal(If(expectShown, "http://www.vendor-updates.example/dl.html", Nothing), shownUrl)
    End Sub

End Class
