' Stands in for CallProcess (the in-house ProcessStart wrapper that runs a program and reads what it prints); written here from the callers in src.
Imports System.IO
Imports System.Text

Namespace Global.CallProcess

    Public Class ProcessStart

        ''' <summary>Runs the program and waits for it to end.</summary>
        Public Sub RunProcess(ByVal FileName As String, ByVal Arguments As String)
            RunProcess1(FileName, Arguments)
        End Sub

        ''' <summary>
        ''' Runs the program, waits for it to end and returns what it printed (standard output, then
        ''' standard error). "cd" is not a program: it does nothing. A program path that names no file
        ''' (e.g. StartupPath &amp; "\convert") runs that program from the PATH.
        ''' </summary>
        Public Function RunProcess1(ByVal FileName As String, ByVal Arguments As String) As String
            If FileName = "cd" Then Return ""
            Dim exe As String = FileName.Replace("\", "/")
            If Not File.Exists(exe) Then exe = Path.GetFileName(exe)
            ' The callers write Windows command lines, where a quote left open runs to the end of the
            ' line; Mono refuses such a line, so the quote is closed.
            Dim quotes As Integer = 0
            For i As Integer = 0 To Arguments.Length - 1
                If Arguments(i) = """"c AndAlso (i = 0 OrElse Arguments(i - 1) <> "\"c) Then quotes += 1
            Next
            If quotes Mod 2 = 1 Then Arguments &= """"
            Dim p As New Process
            p.StartInfo = New ProcessStartInfo(exe, Arguments)
            p.StartInfo.UseShellExecute = False
            p.StartInfo.CreateNoWindow = True
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.RedirectStandardError = True
            Dim errors As New StringBuilder
            AddHandler p.ErrorDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                                If e.Data IsNot Nothing Then errors.AppendLine(e.Data)
                                            End Sub
            p.Start()
            p.BeginErrorReadLine()
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            p.Dispose()
            Return output & errors.ToString()
        End Function

    End Class

End Namespace
