<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnWeb取得 = New System.Windows.Forms.Button()
        Me.lblFilePath = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn保存先選択 = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.chkOpen一太郎 = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chk当日分のみ = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnWeb取得
        '
        Me.btnWeb取得.Location = New System.Drawing.Point(191, 174)
        Me.btnWeb取得.Name = "btnWeb取得"
        Me.btnWeb取得.Size = New System.Drawing.Size(241, 54)
        Me.btnWeb取得.TabIndex = 0
        Me.btnWeb取得.Text = "赤旗電子版本日分取得"
        Me.btnWeb取得.UseVisualStyleBackColor = True
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Location = New System.Drawing.Point(131, 30)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(23, 18)
        Me.lblFilePath.TabIndex = 1
        Me.lblFilePath.Text = "___"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "保存先パス："
        '
        'btn保存先選択
        '
        Me.btn保存先選択.Location = New System.Drawing.Point(134, 91)
        Me.btn保存先選択.Name = "btn保存先選択"
        Me.btn保存先選択.Size = New System.Drawing.Size(148, 33)
        Me.btn保存先選択.TabIndex = 3
        Me.btn保存先選択.Text = "保存先選択"
        Me.btn保存先選択.UseVisualStyleBackColor = True
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(529, 204)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(82, 48)
        Me.btnTest.TabIndex = 4
        Me.btnTest.Text = "テスト用"
        Me.btnTest.UseVisualStyleBackColor = True
        Me.btnTest.Visible = False
        '
        'chkOpen一太郎
        '
        Me.chkOpen一太郎.AutoSize = True
        Me.chkOpen一太郎.Location = New System.Drawing.Point(311, 101)
        Me.chkOpen一太郎.Name = "chkOpen一太郎"
        Me.chkOpen一太郎.Size = New System.Drawing.Size(231, 22)
        Me.chkOpen一太郎.TabIndex = 5
        Me.chkOpen一太郎.Text = "出力ファイルを一太郎で開く"
        Me.chkOpen一太郎.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 3600
        '
        'chk当日分のみ
        '
        Me.chk当日分のみ.AutoSize = True
        Me.chk当日分のみ.Checked = True
        Me.chk当日分のみ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk当日分のみ.Location = New System.Drawing.Point(311, 130)
        Me.chk当日分のみ.Name = "chk当日分のみ"
        Me.chk当日分のみ.Size = New System.Drawing.Size(250, 22)
        Me.chk当日分のみ.TabIndex = 6
        Me.chk当日分のみ.Text = "当日付のURLのみ未取得する"
        Me.chk当日分のみ.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 264)
        Me.Controls.Add(Me.chk当日分のみ)
        Me.Controls.Add(Me.chkOpen一太郎)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btn保存先選択)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblFilePath)
        Me.Controls.Add(Me.btnWeb取得)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "赤旗電子の版取得"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnWeb取得 As Button
    Friend WithEvents lblFilePath As Label
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents Label1 As Label
    Friend WithEvents btn保存先選択 As Button
    Private WithEvents btnTest As Button
    Friend WithEvents chkOpen一太郎 As CheckBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents chk当日分のみ As CheckBox
End Class
