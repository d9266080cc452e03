' Stand-in for the word processor that answers CreateObject("JXW.application"), not the word
' processor itself: there is no COM here, and Visual Basic's CreateObject finds this class in the
' program's folder by its ProgId. documents.open(path) checks that the file is there and says on
' standard output which file it would have opened; it shows no window.
Imports System.Runtime.InteropServices

<ProgId("JXW.application")>
Public Class Application
    Public ReadOnly Property documents As New Documents
End Class

Public Class Documents
    Public Sub open(path As String)
        If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("No such document.", path)
        Console.WriteLine("JXW.application opened " & path)
    End Sub
End Class
