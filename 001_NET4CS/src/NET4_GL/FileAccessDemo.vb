Imports System.IO
Namespace NET4_GL
Public Class FileAccessDemo
    ''' <summary>
    ''' Appends a line to the file, creating it when missing, and tells how many lines it now holds.
    ''' </summary>
    Public Function AppendTo(ByVal fileName As String) As String
        File.AppendAllText(fileName, Date.Now() & Environment.NewLine)
        Return fileName & ": " & File.ReadAllLines(fileName).Length & " Zeilen"
    End Function
End Class
End Namespace
