''' <summary>The update check against the web server stand-in: newer, the same, or no answer.</summary>
Public Class UpdateCheckTests

    <Theory>
    <InlineData(True, 1, ComUpdate.CheckUpdateResult.Update)>
    <InlineData(True, 0, ComUpdate.CheckUpdateResult.None)>
    <InlineData(False, 0, ComUpdate.CheckUpdateResult.Error)>
    Public Sub CheckUpdate_ComparesTheServersVersionWithTheRunningOne(
            ByVal running As Boolean, ByVal newer As Integer, ByVal expected As ComUpdate.CheckUpdateResult)
        Dim url As String = "http://www.vendor-updates.example/download-" & newer & ".html"
        Using New UpdateServer(running, UpdateServer.RunningVersionPlus(newer), url)
            Assert.Equal(expected, ComUpdate.CheckUpdate)
        End Using
        If expected = ComUpdate.CheckUpdateResult.Update Then Assert.Equal(url, ComUpdate.DownLoadUrl)
    End Sub

End Class
