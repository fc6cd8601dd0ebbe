' Stands in for UNOLibs.Net (a TCP messaging client/server library); written here from the callers in src, which declare ClientClass and ServerClass and use no member. A plain stand-in.
Namespace Global.UNOLibs.Net

    Public Class ClientClass
    End Class

    Public Class ServerClass
    End Class

End Namespace
