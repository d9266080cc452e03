<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowser記事本文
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
        Me.WebBrowser記事本文 = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'WebBrowser記事本文
        '
        Me.WebBrowser記事本文.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser記事本文.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser記事本文.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser記事本文.Name = "WebBrowser記事本文"
        Me.WebBrowser記事本文.ScriptErrorsSuppressed = True
        Me.WebBrowser記事本文.Size = New System.Drawing.Size(920, 71)
        Me.WebBrowser記事本文.TabIndex = 0
        '
        'frmBrowser記事本文
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 71)
        Me.Controls.Add(Me.WebBrowser記事本文)
        Me.Name = "frmBrowser記事本文"
        Me.Text = "frmBrowser記事本文"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WebBrowser記事本文 As WebBrowser
End Class
