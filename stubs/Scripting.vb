' Stands in for Scripting (Microsoft Scripting Runtime: FileSystemObject, TextStream, IOMode, Tristate); written here from the callers in src, on System.IO.
Imports System.IO
Imports System.Text

Namespace Global.Scripting

    Public Enum IOMode
        ForReading = 1
        ForWriting = 2
        ForAppending = 8
    End Enum

    Public Enum Tristate
        TristateTrue = -1
        TristateFalse = 0
        TristateUseDefault = -2
        TristateMixed = -2
    End Enum

    Public Class FileSystemObject

        ''' <summary>Opens a text file for reading; TristateTrue reads Unicode, otherwise ANSI (code page 1252).</summary>
        Public Function OpenTextFile(ByVal FileName As String, Optional ByVal IOMode As IOMode = IOMode.ForReading, Optional ByVal Create As Boolean = False, Optional ByVal Format As Tristate = Tristate.TristateFalse) As TextStream
            If Create And Not File.Exists(FileName) Then File.Create(FileName).Dispose()
            Dim enc As Encoding = If(Format = Tristate.TristateTrue, Encoding.Unicode, Encoding.GetEncoding(1252))
            Return New TextStream(New StreamReader(FileName, enc))
        End Function

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return Directory.Exists(FolderSpec)
        End Function

        ''' <summary>Creates one folder; fails when it already exists or its parent does not.</summary>
        Public Sub CreateFolder(ByVal Path As String)
            If Directory.Exists(Path) Or File.Exists(Path) Then Throw New IOException("File already exists")
            Dim parent As String = System.IO.Path.GetDirectoryName(Path)
            If Not String.IsNullOrEmpty(parent) AndAlso Not Directory.Exists(parent) Then Throw New DirectoryNotFoundException("Path not found")
            Directory.CreateDirectory(Path)
        End Sub

        Public Sub CopyFile(ByVal Source As String, ByVal Destination As String, Optional ByVal OverWriteFiles As Boolean = True)
            File.Copy(Source, Destination, OverWriteFiles)
        End Sub

        ''' <summary>The last part of a path, split at "\" or "/".</summary>
        Public Function GetFileName(ByVal Path As String) As String
            Dim p As String = Path.TrimEnd("\"c, "/"c)
            Return p.Substring(p.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        End Function

        ''' <summary>The extension of the last part of a path, without the dot ("" when none).</summary>
        Public Function GetExtensionName(ByVal Path As String) As String
            Dim name As String = GetFileName(Path)
            Dim dot As Integer = name.LastIndexOf("."c)
            If dot < 0 Then Return ""
            Return name.Substring(dot + 1)
        End Function

    End Class

    Public Class TextStream
        Private ReadOnly _reader As StreamReader

        Friend Sub New(ByVal reader As StreamReader)
            _reader = reader
        End Sub

        Public Function ReadAll() As String
            Return _reader.ReadToEnd()
        End Function

        Public Sub Close()
            _reader.Dispose()
        End Sub
    End Class

End Namespace
