' Stands in for the OpenOffice UNO service manager (the "com.sun.star.ServiceManager" COM object) as the editors use it for English spelling: createInstance("com.sun.star.linguistic2.SpellChecker") gives the checker (isValid, spell and its alternatives), Bridge_GetStruct("com.sun.star.lang.Locale") the locale; written here from the callers in src. Mono's CreateObject finds it by its ProgId in the program's folder. The words are checked by hunspell (Debian packages hunspell and hunspell-en-us), as OpenOffice's own checker does, through its pipe mode.
Imports System.Diagnostics
Imports System.Linq
Imports System.Runtime.InteropServices

Namespace Global.com.sun.star

    <ProgId("com.sun.star.ServiceManager")>
    Public Class ServiceManager
        ''' <summary>The service of that name; only the spell checker is served.</summary>
        Public Function createInstance(ByVal name As String) As Object
            If name = "com.sun.star.linguistic2.SpellChecker" Then Return New SpellChecker
            Return Nothing
        End Function

        ''' <summary>A new UNO struct; only com.sun.star.lang.Locale is served.</summary>
        Public Function Bridge_GetStruct(ByVal name As String) As Object
            If name = "com.sun.star.lang.Locale" Then Return New Locale
            Return Nothing
        End Function
    End Class

    Public Class Locale
        Public Language As String = ""
        Public Country As String = ""
        Public [Variant] As String = ""
    End Class

    Public Class SpellChecker
        Private proc As Process
        Private dictName As String = ""

        ''' <summary>True when the word is spelt right for the locale.</summary>
        Public Function isValid(ByVal word As String, ByVal locale As Object, ByVal args As Object) As Boolean
            Return Check(word, locale) Is Nothing
        End Function

        ''' <summary>Nothing for a word spelt right, else the word with hunspell's suggestions.</summary>
        Public Function spell(ByVal word As String, ByVal locale As Object, ByVal args As Object) As Object
            Dim suggestions() As String = Check(word, locale)
            If suggestions Is Nothing Then Return Nothing
            Return New SpellAlternatives(word, suggestions)
        End Function

        ' Nothing when hunspell knows the word; else its suggestions (maybe none).
        Private Function Check(ByVal word As String, ByVal locale As Object) As String()
            Dim dict As String = "en_US"
            Dim loc As Locale = TryCast(locale, Locale)
            If loc IsNot Nothing AndAlso loc.Language <> "" Then dict = loc.Language & If(loc.Country <> "", "_" & loc.Country, "")
            If proc Is Nothing OrElse proc.HasExited OrElse dict <> dictName Then Start(dict)
            ' "^" makes hunspell take the rest of the line as text to check, whatever it begins with.
            proc.StandardInput.WriteLine("^" & word.Replace(vbCr, " ").Replace(vbLf, " "))
            proc.StandardInput.Flush()
            Dim result As String() = Nothing
            Dim line As String = proc.StandardOutput.ReadLine()
            Do While line IsNot Nothing AndAlso line <> ""
                ' "& word n offset: s1, s2" has suggestions, "# word offset" none; "*", "+ root"
                ' and "-" mean the word is right.
                If line.StartsWith("&") And result Is Nothing Then
                    result = line.Substring(line.IndexOf(":"c) + 1).Split(","c).Select(Function(s) s.Trim()).ToArray()
                ElseIf line.StartsWith("#") And result Is Nothing Then
                    result = New String() {}
                End If
                line = proc.StandardOutput.ReadLine()
            Loop
            Return result
        End Function

        Private Sub Start(ByVal dict As String)
            If proc IsNot Nothing AndAlso Not proc.HasExited Then proc.Kill()
            Dim psi As New ProcessStartInfo("hunspell", "-a -i UTF-8 -d " & dict)
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            psi.RedirectStandardInput = True
            psi.RedirectStandardOutput = True
            psi.StandardOutputEncoding = System.Text.Encoding.UTF8
            proc = Process.Start(psi)
            ' The first line is hunspell's version banner.
            proc.StandardOutput.ReadLine()
            dictName = dict
        End Sub
    End Class

    ''' <summary>The XSpellAlternatives of a word spelt wrong.</summary>
    Public Class SpellAlternatives
        Private ReadOnly _word As String
        Private ReadOnly _alternatives() As String

        Friend Sub New(ByVal word As String, ByVal alternatives() As String)
            _word = word
            _alternatives = alternatives
        End Sub

        Public Function getWord() As String
            Return _word
        End Function

        Public Function getAlternatives() As String()
            Return _alternatives
        End Function

        Public Function getAlternativesCount() As Short
            Return CShort(_alternatives.Length)
        End Function
    End Class

End Namespace
