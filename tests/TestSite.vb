Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A local copy of the news site and a save folder for one test, with the program's settings
''' pointed at them, so that no test reaches the real site.
''' </summary>
Public Class TestSite
    Implements IDisposable

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "site-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly SaveFolder As String = Path.Combine(Root, "save")
    Public ReadOnly Today As String = Date.Today.ToString("yyyyMMdd")

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Root, "article", "article"))
        File.WriteAllText(Path.Combine(Root, "article", "index_onlytext"),
            "<ul><li><a href=""/article/article/" & Today & "0001?onlytext=1"">一</a></li>" &
            "<li><a href=""/article/article/201901010003?onlytext=1"">古</a></li>" &
            "<li><a href=""/article/article/" & Today & "0002?onlytext=1"">二</a></li></ul>")
        For Each id In {Today & "0001", Today & "0002", "201901010003"}
            File.WriteAllText(Path.Combine(Root, "article", "article", id),
                "<html><body><H1>見出し" & id & "</H1><p>本文" & id & "</p><div id=""article_sns""></div></body></html>")
        Next
        My.Settings("取得元URL") = New Uri(Root).AbsoluteUri
        ' As the program keeps it: the picked folder with a trailing backslash.
        clsGlobal.File保存パス = SaveFolder & "\"
        ' Today's automatic fetch counts as done, so that no frmMain a test shows fetches by itself.
        clsGlobal.i32LastGetDay = Date.Today.Day
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    Public ReadOnly Property OutputFile As String
        Get
            Return Path.Combine(SaveFolder, "赤旗電子の版" & Today & "output.htm")
        End Get
    End Property

    Public Answered As Boolean

    ''' <summary>Clicks the OK button of the next dialog that the program opens.</summary>
    Public Sub AnswerOk()
        Dim answer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each ok In Application.OpenForms.Cast(Of Form).SelectMany(Function(f) f.Controls.OfType(Of Button)).Where(Function(b) b.Text = "OK").ToList()
                                        answer.Stop()
                                        Answered = True
                                        ok.PerformClick()
                                    Next
                                End Sub
        answer.Start()
    End Sub

    ''' <summary>Runs the message loop until the form has closed itself.</summary>
    Public Shared Sub PumpUntilClosed(form As Form)
        Dim limit = Date.Now.AddSeconds(30)
        While Not form.IsDisposed AndAlso Date.Now < limit
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Assert.True(form.IsDisposed, "the window did not close by itself")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form In Application.OpenForms.Cast(Of Form).ToList()
            form.Dispose()
        Next
        Directory.Delete(Root, True)
    End Sub
End Class
