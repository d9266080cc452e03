''' <summary>
''' Lets the user pick a save folder, stored in clsGlobal.File保存パス, and start a web fetch by opening
''' a frmBrowser window that receives the two checkbox states. Timer1 starts the same fetch on its
''' own at most once per calendar day. Settings shared with other forms go through clsGlobal.
''' </summary>
Public Class frmMain

    Private Sub btnWeb取得_Click(sender As Object, e As EventArgs) Handles btnWeb取得.Click

        S_Web取得()


    End Sub
    ''' <summary>
    ''' Checkbox values are copied before Show, so later checkbox changes don't reach an already
    ''' open browser.
    ''' </summary>
    Private Sub S_Web取得()

        Dim _browser As New frmBrowser

        _browser.bln一太郎Open = chkOpen一太郎.Checked
        _browser.bln当日分のみ取得 = chk当日分のみ.Checked
        _browser.Show()


    End Sub


    Private Sub btn保存先選択_Click(sender As Object, e As EventArgs) Handles btn保存先選択.Click

        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then

            ' A trailing backslash is appended so file names can be concatenated directly.
            clsGlobal.File保存パス = FolderBrowserDialog1.SelectedPath & "\"

            lblFilePath.Text = clsGlobal.File保存パス

        End If

    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblFilePath.Text = clsGlobal.File保存パス

        If clsGlobal.blnChk一太郎 Then
            chkOpen一太郎.Enabled = True
        Else
            chkOpen一太郎.Enabled = False


        End If
    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click


        Dim obj一太郎 As Object = clsGlobal.Create一太郎OCX()

        Dim Path As String = "C:\Users\user01\Google ドライブ\党関係\赤旗クリップ\"
        Dim strFilename As String = "赤旗電子の版20181122output.htm"

        obj一太郎.documents.open(Path & strFilename)


    End Sub

    Private Sub chkOpen一太郎_CheckedChanged(sender As Object, e As EventArgs) Handles chkOpen一太郎.CheckedChanged

        clsGlobal.blnISOutput一太郎 = chkOpen一太郎.Checked

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick


        Dim i32Today As Integer = Today.Day

        ' Hour must be 7 or later; at 6:59 Hour is 6, so nothing happens.
        If Now.Hour > 6 Then

            If (clsGlobal.i32LastGetDay <> i32Today) Then
                S_Web取得()
                ' Storing today's day makes later ticks that day skip the fetch.
                clsGlobal.i32LastGetDay = i32Today

            End If

        End If

    End Sub


End Class
