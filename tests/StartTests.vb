''' <summary>
''' Checks frmMain at start-up against a temporary TestSite: the save-folder label, the
''' word-processor box, the daily timer, and that a picked folder is stored with a trailing
''' backslash.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Private ReadOnly _site As New TestSite

    <Fact>
    Public Sub Start_ShowsSaveFolderAndEnablesWordProcessorBox()
        Dim main As New frmMain
        main.Show()
        Assert.Equal(_site.SaveFolder & "\", main.lblFilePath.Text)
        ' JXW.application answers through the stand-in beside the tests.
        Assert.True(main.chkOpen一太郎.Enabled)
    End Sub

    <Fact>
    Public Sub PickedFolder_BecomesTheSaveFolderWithTrailingBackslash()
        Dim main As New frmMain
        main.Show()
        main.FolderBrowserDialog1.SelectedPath = _site.Root
        ' Started before the click, because the folder dialog holds PerformClick until its OK is
        ' pressed.
        _site.AnswerOk()
        main.btn保存先選択.PerformClick()
        Assert.Equal(_site.Root & "\", main.lblFilePath.Text)
        Assert.Equal(_site.Root & "\", My.Settings.保存先path)
    End Sub

    <Fact>
    Public Sub Start_RunsTheDailyFetchTimer()
        ' The form is never shown, so construction alone must enable the timer.
        Using main As New frmMain
            Assert.True(main.Timer1.Enabled)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _site.Dispose()
    End Sub
End Class
