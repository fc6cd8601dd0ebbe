' Stands in for Shell32 (the Windows "Shell.Application" COM object: Namespace, Items, GetDetailsOf); written here from the callers in src. Mono's CreateObject finds it by its ProgId in the program's folder.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.Shell32

    <ProgId("Shell.Application")>
    Public Class Shell
        ''' <summary>The folder at the given path.</summary>
        Public Function [Namespace](ByVal vDir As Object) As Folder
            Return New Folder(CStr(vDir))
        End Function
    End Class

    Public Class Folder
        Private ReadOnly _path As String

        Friend Sub New(ByVal path As String)
            _path = path
        End Sub

        ''' <summary>The files and folders in the folder.</summary>
        Public Function Items() As List(Of FolderItem)
            Dim list As New List(Of FolderItem)
            For Each p As String In Directory.GetFileSystemEntries(_path)
                list.Add(New FolderItem(p))
            Next
            Return list
        End Function

        ''' <summary>
        ''' A details column of the item as Explorer shows it. Only the length of a media file is
        ''' kept (column 21 on Windows XP, 27 later), as "hh:mm:ss", read with ffprobe.
        ''' </summary>
        Public Function GetDetailsOf(ByVal vItem As Object, ByVal iColumn As Integer) As String
            If iColumn <> 21 And iColumn <> 27 Then Return ""
            Dim item As FolderItem = DirectCast(vItem, FolderItem)
            Dim psi As New ProcessStartInfo("ffprobe", "-v error -show_entries format=duration -of default=noprint_wrappers=1:nokey=1 """ & item.Path.Replace("\", "\\").Replace("""", "\""") & """")
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            psi.RedirectStandardOutput = True
            Dim output As String
            Using p As Process = Process.Start(psi)
                output = p.StandardOutput.ReadToEnd().Trim()
                p.WaitForExit()
            End Using
            Dim seconds As Double
            If Not Double.TryParse(output, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, seconds) Then Return ""
            Dim t As TimeSpan = TimeSpan.FromSeconds(Math.Round(seconds))
            Return String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(t.TotalHours), t.Minutes, t.Seconds)
        End Function
    End Class

    Public Class FolderItem
        Public ReadOnly Path As String

        Friend Sub New(ByVal path As String)
            Me.Path = path
        End Sub

        ''' <summary>The name as Explorer shows it, extensions hidden.</summary>
        Public ReadOnly Property Name As String
            Get
                Return IO.Path.GetFileNameWithoutExtension(Path)
            End Get
        End Property
    End Class

End Namespace
