Imports System.Windows.Forms
Public Class frmBrowser記事本文
    Private _strKIJI記事本文 As String = ""
    Private _strURL As String = ""
    ''' <summary>
    ''' ブラウザの記事本文域より記事取得処理、文字列で返す。
    ''' </summary>
    Public Sub New(ByVal strURL As String)
        InitializeComponent()
        _strURL = strURL
        If IsNothing(WebBrowser記事本文) Then
            WebBrowser記事本文 = New WebBrowser
        End If
    End Sub
    ''' <summary>
    ''' Returns the text from the first "&lt;h1&gt;" up to, not including, the last "&lt;/p&gt;",
    ''' each found in any letter case; with these at 40 and 540 that is 500 characters. Without
    ''' them, empty.
    ''' </summary>
    Public Function Get記事本文取得() As String
        Dim i32開始位置 As Int32 = 0
        Dim i32文字列長 As Int32 = 0
        Dim str取出し記事 As String
        str取出し記事 = Me.WebBrowser記事本文.DocumentText.ToLower
        i32開始位置 = str取出し記事.IndexOf("<h1>")
        i32文字列長 = str取出し記事.LastIndexOf("</p>") - i32開始位置
        If i32開始位置 = -1 OrElse i32文字列長 < 0 Then
            Get記事本文取得 = ""
        Else
            Get記事本文取得 = Me.WebBrowser記事本文.DocumentText.Substring(i32開始位置, i32文字列長)
        End If
    End Function

    Private Sub frmBrowser記事本文_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WebBrowser記事本文.Navigate(_strURL)
    End Sub

    ''' <summary>
    ''' Each instance adds one body to the shared list, then closes itself.
    ''' </summary>
    Private Sub WebBrowser記事本文_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser記事本文.DocumentCompleted
        ' A page with frames completes once for each frame; only its own completion is taken.
        If e.Url <> Me.WebBrowser記事本文.Url Then Exit Sub
        Me.Text = Me.WebBrowser記事本文.DocumentTitle
        _strKIJI記事本文 = Get記事本文取得()
        clsGlobal.listTxtKiji記事本文全文.Add(_strKIJI記事本文)
        Threading.Thread.Sleep(1)
        Me.Close()
    End Sub
End Class
