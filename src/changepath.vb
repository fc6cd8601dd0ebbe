' Converts stored Windows-style paths for the current system and adds or strips a server prefix
' held in spath, which must be set before Add_ServerName or Remove_ServerName runs. Off Windows,
' pathchnage mounts the share when ls reports it missing, then rewrites the path. Errors are
' shown, logged, and the function returns Nothing.
Imports CallProcess
Module changepath
    Dim callp As New CallProcess.ProcessStart()
    Public spath As String
    Public Function pathchnage(ByVal str1 As String)
        Dim s As String
        Try
            If OpratingSystem = "Window" Then
                Return (str1)
            Else
                Dim strxx As String
                strxx = ""
                strxx = callp.RunProcess1("ls", dlinuxpath)
                ' An empty ls result or a "No such file" message means the mount point is absent,
                ' so the mount command runs.
                If InStr(strxx, "No such file") > 0 Or strxx = "" Then
                    s = callp.RunProcess1("mount", dmapparam)
                End If
                str1 = str1.Replace(dorgpath, dlinuxpath)
                ' Doubled backslashes collapse first, so "a\\b" becomes one separator, not two.
                str1 = str1.Replace("\\", "\")
                str1 = str1.Replace("\", filepathspretor)
                Return (str1.Trim)
            End If
        Catch ex As Exception
            MsgBox("pathchnage" & ex.Message)
            getfunction.createLogFile("pathchnage :" & ex.Message)
        End Try
    End Function
    Public Function Add_ServerName(ByVal str1 As String)
        Try
            If OpratingSystem = "Window" Then
                ' A colon after the first character, as in "D:", marks a drive path that is joined
                ' directly; otherwise spath is prefixed with two separators.
                If spath.IndexOf(":") > 0 Then
                    Return (spath & filepathspretor & str1)
                Else
                    Return (filepathspretor & filepathspretor & spath & filepathspretor & str1)
                End If
            End If
            Return (spath & filepathspretor & str1)
        Catch ex As Exception
            MsgBox("Add_ServerName" & ex.Message)
            getfunction.createLogFile("Add_ServerName :" & ex.Message)
        End Try

    End Function
    Public Function Remove_ServerName(ByVal str1 As String)
        Try
            If OpratingSystem = "Window" Then
                If spath.IndexOf(":") > 0 Then
                    Return (str1.Replace(spath, ""))
                Else
                    Return (str1.Replace(filepathspretor & filepathspretor & spath & filepathspretor, ""))
                End If
            End If
            ' This mirrors the non-Windows form built by Add_ServerName.
            Return (str1.Replace(spath & filepathspretor, ""))
        Catch ex As Exception
            MsgBox("Remove_ServerName" & ex.Message)
            getfunction.createLogFile("Remove_ServerName :" & ex.Message)
        End Try
    End Function

End Module
