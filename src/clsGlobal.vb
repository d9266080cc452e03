Public Class clsGlobal
    Public Shared listTxtKiji記事本文全文 As New List(Of String)
    Public Shared blnISOutput一太郎 As Boolean = False
    Public Shared i32LastGetDay As Integer = 0

    Public Shared ReadOnly Property blnChk一太郎 As Boolean
        Get
            ' Each read tries to create the COM object, so it reports current availability.
            If IsNothing(Create一太郎OCX) Then
                _blnChk一太郎 = False
            Else
                _blnChk一太郎 = True
            End If
            Return _blnChk一太郎
        End Get
    End Property
    Private Shared _blnChk一太郎 As Boolean = False
    Public Shared Property File保存パス As String
        Get
            _strFile保存パス = My.Settings.保存先path
            Return _strFile保存パス
        End Get
        Set(value As String)
            _strFile保存パス = value
            My.Settings.保存先path = _strFile保存パス
        End Set
    End Property
    Private Shared _strFile保存パス As String = ""
    Public Shared Function Get記事本文取得(ByVal strDocumentText As String) As String
        Dim strDocument As String = ""
        Dim textLen As Integer = 0
        Dim idx1 As Integer = 0
        Dim ret As String = ""
        ' The lowercased copy is searched; the body is cut from the text as given.
        strDocument = strDocumentText.ToLower
        ' A gateway-timeout page yields an empty string.
        If strDocument.IndexOf("gateway timeout") = -1 Then

            idx1 = strDocument.IndexOf("<h1>")
            ' Length stops 9 characters before the last "article_sns"; e.g. "<h1>" at 100 and
            ' "article_sns" at 500 give 391 characters, indices 100 to 490. Without one after the
            ' heading, as on a server's error page, the result is empty.
            textLen = strDocument.LastIndexOf("article_sns") - 9 - idx1

            If idx1 = -1 OrElse textLen < 0 Then
                ret = ""
            Else
                ret = strDocumentText.Substring(idx1, textLen)
            End If
        End If
        Get記事本文取得 = ret
    End Function
    '一太郎OCXの生成
    Public Shared Function Create一太郎OCX() As Object
        Create一太郎OCX = Nothing
        Try
            Create一太郎OCX = CreateObject("JXW.application")
            _blnChk一太郎 = True
        Catch ex As Exception
            Create一太郎OCX = Nothing
            _blnChk一太郎 = False
        End Try
    End Function
End Class
