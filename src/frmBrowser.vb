' Builds one HTML file of the day's articles by driving WebBrowser1 through a chain of page loads.
' Loading the index page fills _list記事URL and starts the output buffer. After that, each
' DocumentCompleted raises EV_記事読込完了通知, and its handler navigates to the URL at _i32記事カウント. Each
' article page is read by S_記事取得, which appends the body and moves the counter on. Once the
' counter reaches the list count, the buffer is written to disk and the form closes.
Imports System.Data.OleDb
Imports System.Text
Imports System.IO
Imports System.Web
Public Class frmBrowser
    Public bln一太郎Open As Boolean = False
    Public bln当日分のみ取得 As Boolean = True
    Private _blnNavigateComplete As Boolean = False 'ページ読込完了Flag
    Private _txtbldOutPut As New StringBuilder
    Private _liststrOutPutText As List(Of String)
    Private _list記事URL As New List(Of String) 'URL一覧
    ''' <summary>
    ''' Index of the next URL to load, and also the number of article bodies appended so far.
    ''' </summary>
    Private _i32記事カウント As Int32 = 0
#Region "記事読込完了通知イベント"
    Private Event EV_記事読込完了通知() '当日分のURL獲得通知
#End Region
    Private Sub frmBrowser_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
#Region "記事読込完了通知イベントハンドラー設定"
        ' The handler must be attached before the first Navigate, because the index page's
        ' completion raises this event.
        AddHandler Me.EV_記事読込完了通知, AddressOf Me.S_記事取得Webページ表示
#End Region
        WebBrowser1.Navigate(My.Settings.取得元URL & "/article/index_onlytext")
    End Sub
    Private Sub S_赤旗電子版取得_Main()
        Dim strInnerHTML As String = ""
        strInnerHTML = WebBrowser1.DocumentText
        ' Replaces the URL list; with bln当日分のみ取得 True, only today's links are kept.
        _list記事URL = F_記事ＵＲＬ取得(strInnerHTML, bln当日分のみ取得)
        _txtbldOutPut.Clear()
        _txtbldOutPut.Append("<HTML><HEAD><TITLE>赤旗電子の版")
        _txtbldOutPut.Append(Today.ToString("yyyy年MM月dd日記事抽出"))
        _txtbldOutPut.Append("</TITLE></HEAD><BODY>")
        _txtbldOutPut.Append("<CENTER><FONT SIZE=""12em"">")
        _txtbldOutPut.Append("<DIV style=""font-size:XX-LARGE;TEXT-ALIGN:CENTER;MARGIN:5em;"">")
        _txtbldOutPut.Append("赤旗電子の版<BR/></DIV><DIV>")
        _txtbldOutPut.Append(Today.ToString("yyyy年MM月dd日記事"))
        _txtbldOutPut.Append("</DIV><DIV><BR/><BR/><BR/><BR/></DIV></FONT></CENTER>")
        _liststrOutPutText = New List(Of String)
        ' Together with the counter reset below, this starts a fresh run.
        clsGlobal.listTxtKiji記事本文全文.Clear()
        _i32記事カウント = 0
    End Sub
    Private Sub S_記事取得Webページ表示()
        Dim strURL As String = ""
        ' Once every URL is consumed, nothing is navigated; finishing is left to S_記事取得.
        If _list記事URL.Count > _i32記事カウント Then
            strURL = _list記事URL(_i32記事カウント)
            ' Blocks the UI thread for 800 ms before each request.
            Threading.Thread.Sleep(800)
            WebBrowser1.Navigate(strURL)
            Me.lbl処理件数.Text = _i32記事カウント.ToString
            Me.Refresh()
        End If
    End Sub
    Private Sub S_記事取得()
        Dim strtxt記事本文用 As String = ""
        strtxt記事本文用 = clsGlobal.Get記事本文取得(WebBrowser1.DocumentText)
        ' An empty body leaves the counter unchanged, so the next raised event reloads the same
        ' URL, with no retry limit.
        If strtxt記事本文用.Length = 0 Then

            Threading.Thread.Sleep(5300)
        Else
            _txtbldOutPut.Append(strtxt記事本文用)
            _i32記事カウント += 1
        End If

        ' Covers both the last appended article and an empty URL list.
        If _list記事URL.Count <= _i32記事カウント Then
            S_記事取得処理後半()
        End If
    End Sub
    Private Sub S_記事取得処理後半()
        Dim writer As IO.StreamWriter = Nothing
        Dim strPath As String = clsGlobal.File保存パス
        ' Both writers open in append mode, so a second run on the same day adds a full second
        ' HTML document after the first.
        Dim strFilename As String = "赤旗電子の版" & Today.ToString("yyyyMMdd") & "output.htm"
        _txtbldOutPut.Append("</BODY></HTML>")
        Try
            If Not IO.Directory.Exists(strPath) Then
                IO.Directory.CreateDirectory(strPath)
            End If
            writer = New IO.StreamWriter(strPath & strFilename, True, System.Text.Encoding.UTF8)
            writer.Write(_txtbldOutPut.ToString)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If Not IsNothing(writer) Then
                writer.Close()
            End If
        End Try
        Try
            ' Opens the output folder; any failure is ignored.
            Process.Start(strPath)
        Catch ex As Exception
        End Try
        If bln一太郎Open Then
            If clsGlobal.blnChk一太郎 Then
                Try
                    Try
                        ' Code page 932 (Shift-JIS) copy, opened through the object from
                        ' clsGlobal.Create一太郎OCX; errors from that call are swallowed.
                        writer = New IO.StreamWriter(strPath & "一太郎用" & strFilename, True, System.Text.Encoding.GetEncoding(932))
                        writer.Write(_txtbldOutPut.ToString)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    Finally
                        If Not IsNothing(writer) Then
                            writer.Close()
                        End If
                    End Try
                    clsGlobal.Create一太郎OCX().documents.open(strPath & "一太郎用" & strFilename)
                Catch ex As Exception

                End Try

            End If
        End If
        ' Closing the form ends the run.
        Me.Close()
    End Sub
    Public Overloads Function F_記事ＵＲＬ取得(ByVal strHTMLSource As String) As List(Of String)
        Return F_記事ＵＲＬ取得(strHTMLSource, False)
    End Function
    Public Overloads Function F_記事ＵＲＬ取得(ByVal strHTMLSource As String, bln当日分のみ As Boolean) As List(Of String)
        '記事ＵＲＬ一覧を取得する。
        Dim list記事ＵＲＬ一覧 As New List(Of String)
        Dim li32HTMLSourceの処理ポインター As Int32 = 0
        Dim li32検索文字列のIndex値 As Int32 = 0
        Dim li32検索文字列の長さ As Int32 = 0
        Dim strURL基本 As String = My.Settings.取得元URL
        Dim str検索対象記事 As String = ""
        Dim str記事URL As String = ""
        Dim blnOK_NG As Boolean = True
        li32HTMLSourceの処理ポインター = 0
        While li32HTMLSourceの処理ポインター < strHTMLSource.Length
#Region "出現するなら、個々の記事のURLを切出"
            ' Each link is located by the literal "/article/article/" prefix, 17 characters long.
            li32検索文字列のIndex値 = strHTMLSource.IndexOf("/article/article/", li32HTMLSourceの処理ポインター)
            If li32検索文字列のIndex値 = -1 Then
                '該当文字列なし、処理終了
                Exit While
            End If
#End Region
            If bln当日分のみ Then
                ' The 8 characters after the prefix must equal today as yyyyMMdd. Fewer than 8
                ' remaining characters makes Substring throw.
                str検索対象記事 = strHTMLSource.Substring(li32検索文字列のIndex値 + 17, 8)
                If Today.ToString("yyyyMMdd") = str検索対象記事 Then
                    blnOK_NG = True
                Else
                    blnOK_NG = False
                End If
            Else
                blnOK_NG = True
            End If
            If blnOK_NG Then
                ' The URL runs up to the next `">`. If none follows, the length is negative and
                ' Substring throws.
                li32検索文字列の長さ = strHTMLSource.IndexOf(""">", li32検索文字列のIndex値) - li32検索文字列のIndex値
                str記事URL = strURL基本 & strHTMLSource.Substring(li32検索文字列のIndex値, li32検索文字列の長さ)
                list記事ＵＲＬ一覧.Add(str記事URL)
            End If
            ' Steps 18 characters (prefix plus one) so the same match is not found again;
            ' duplicate links are kept.
            li32HTMLSourceの処理ポインター = li32検索文字列のIndex値 + 18

        End While
        Me.lbl記事件数.Text = list記事ＵＲＬ一覧.Count.ToString
        Me.Refresh()

        Return list記事ＵＲＬ一覧

    End Function
    Private Sub WebBrowser1_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim str取得URL As String = WebBrowser1.Url.ToString
        ' A page with frames completes once for each frame; only its own completion is taken.
        If e.Url <> WebBrowser1.Url Then Exit Sub
        If str取得URL = My.Settings.取得元URL & "/article/index_onlytext" Then
            S_赤旗電子版取得_Main()
            RaiseEvent EV_記事読込完了通知()
        Else
            ' A URL containing "login" neither reads the page nor raises the event, so the chain
            ' stops there.
            If str取得URL.IndexOf("login") = -1 Then
                ' Only URLs with "onlytext=1" count as article pages. Any other page just
                ' re-raises the event, which reloads the current URL.
                If str取得URL.LastIndexOf("onlytext=1") <> -1 Then
                    S_記事取得()
                End If
                RaiseEvent EV_記事読込完了通知()
            End If
        End If
        _blnNavigateComplete = True
    End Sub
End Class
