' Language font table, indexed by languagecode, and the archive (library) login URL.
Public Class fill_language
    Public Shared Fontnames() As String = New String(0) {}
    Public Shared Fontsizes() As Integer = New Integer(0) {}
    Public Shared libraryURL As String = ""

    ' Fills the arrays from table language and the URL from setting "libraryURL".
    Public Shared Sub Load()
        libraryURL = AppSetting("libraryURL", "")
        Dim ds As DataSet = conn.getqueryresult("select languagecode, fontname, fontsize from language")
        Dim top As Integer = 0
        For Each r As DataRow In ds.Tables(0).Rows
            If IsNumeric(r(0)) Then top = Math.Max(top, CInt(r(0)))
        Next
        ReDim Fontnames(top)
        ReDim Fontsizes(top)
        For i As Integer = 0 To top
            Fontnames(i) = regionalfont
            Fontsizes(i) = regionalfontsize
        Next
        For Each r As DataRow In ds.Tables(0).Rows
            If IsNumeric(r(0)) Then
                If r(1).ToString() <> "" Then Fontnames(CInt(r(0))) = r(1).ToString()
                If IsNumeric(r(2)) Then Fontsizes(CInt(r(0))) = CInt(r(2))
            End If
        Next
    End Sub
End Class
