Imports System.IO
Imports System.Text

''' <summary>
''' Drives frmBrowser and frmBrowser記事本文 against the local site copy from TestSite, pumps messages
''' until each window closes itself, then checks saved files, console output or shared lists.
''' </summary>
Public Class FetchTests
    Implements IDisposable

    Private ReadOnly _site As New TestSite

    <Fact>
    Public Sub Fetch_WritesTodaysArticlesOnly()
        ' The index lists two articles with today's id and one with an older id; with this flag
        ' only today's two bodies may reach the output.
        Dim browser As New frmBrowser With {.bln当日分のみ取得 = True}
        browser.Show()
        TestSite.PumpUntilClosed(browser)
        Dim text = File.ReadAllText(_site.OutputFile, Encoding.UTF8)
        Assert.Contains("本文" & _site.Today & "0001", text)
        Assert.Contains("本文" & _site.Today & "0002", text)
        Assert.DoesNotContain("201901010003", text)
        Assert.False(File.Exists(Path.Combine(_site.SaveFolder, "一太郎用赤旗電子の版" & _site.Today & "output.htm")))
    End Sub

    <Fact>
    Public Sub Fetch_ForTheWordProcessorWritesShiftJisCopyAndOpensIt()
        Dim opened As New StringWriter
        Dim console = System.Console.Out
        System.Console.SetOut(opened)
        Try
            Dim browser As New frmBrowser With {.bln一太郎Open = True}
            browser.Show()
            TestSite.PumpUntilClosed(browser)
        Finally
            System.Console.SetOut(console)
        End Try
        Dim copy = Path.Combine(_site.SaveFolder, "一太郎用赤旗電子の版" & _site.Today & "output.htm")
        ' Code page 932 is Shift JIS, so the copy must hold the same text as the UTF-8 output.
        Assert.Equal(File.ReadAllText(_site.OutputFile, Encoding.UTF8), File.ReadAllText(copy, Encoding.GetEncoding(932)))
        Assert.Contains("一太郎用赤旗電子の版" & _site.Today & "output.htm", opened.ToString())
    End Sub

    <Fact>
    Public Sub Fetch_IntoAFolderThatCannotBeMadeSaysSo()
        ' A plain file takes the name the save folder needs, so creating the folder there fails.
        File.WriteAllText(Path.Combine(_site.Root, "file"), "")
        clsGlobal.File保存パス = Path.Combine(_site.Root, "file") & "\"
        ' Answered turns true only if an OK button appears, which means the program showed a
        ' message.
        _site.AnswerOk()
        Dim browser As New frmBrowser
        browser.Show()
        TestSite.PumpUntilClosed(browser)
        Assert.True(_site.Answered, "no message told that the file was not written")
    End Sub

    <Fact>
    Public Sub ArticleWindow_AddsTheBodyOrEmptyAndClosesItself()
        File.WriteAllText(Path.Combine(_site.Root, "article", "article", "nohead"), "<html><p>本文</p></html>")
        ' The list is shared and each window appends one entry, so index 0 and index 1 follow the
        ' order of the loop.
        clsGlobal.listTxtKiji記事本文全文.Clear()
        For Each id In {_site.Today & "0001", "nohead"}
            Dim window As New frmBrowser記事本文(My.Settings.取得元URL & "/article/article/" & id)
            window.Show()
            TestSite.PumpUntilClosed(window)
        Next
        Assert.Contains("本文" & _site.Today & "0001", clsGlobal.listTxtKiji記事本文全文(0))
        Assert.Equal("", clsGlobal.listTxtKiji記事本文全文(1))
    End Sub

    <Fact>
    Public Sub F_記事ＵＲＬ取得_WithoutDateFilterKeepsEveryArticleLink()
        Dim browser As New frmBrowser
        Dim index = File.ReadAllText(Path.Combine(_site.Root, "article", "index_onlytext"))
        ' With no date filter every link stays, in index order, made absolute on the source URL.
        Assert.Equal({My.Settings.取得元URL & "/article/article/" & _site.Today & "0001?onlytext=1",
                      My.Settings.取得元URL & "/article/article/201901010003?onlytext=1",
                      My.Settings.取得元URL & "/article/article/" & _site.Today & "0002?onlytext=1"},
                     browser.F_記事ＵＲＬ取得(index))
    End Sub

    <Fact>
    Public Sub Get記事本文取得_CutsFromHeadingToShareBarElseEmpty()
        Assert.Equal("<H1>見出し</H1><p>本文</p>",
                     clsGlobal.Get記事本文取得("<html><H1>見出し</H1><p>本文</p><div id=""article_sns""></div>"))
        ' An error page gives an empty string whether or not the share bar follows, and so does a
        ' page with no heading.
        Assert.Equal("", clsGlobal.Get記事本文取得("<html><h1>502 Bad Gateway</h1><hr>nginx</html>"))
        Assert.Equal("", clsGlobal.Get記事本文取得("<html><h1>504 Gateway Timeout</h1><div id=""article_sns""></div>"))
        Assert.Equal("", clsGlobal.Get記事本文取得("<html><p>本文</p><div id=""article_sns""></div>"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _site.Dispose()
    End Sub
End Class
