' Stands in for Skybound.Gecko.GeckoWebBrowser (the GeckoFX web browser control); written here from the callers in src. A plain stand-in: it shows nothing.
Namespace Global.Skybound.Gecko

    Public Class GeckoWindow
        Public Property TextZoom As Single = 1
    End Class

    ''' <summary>An empty control in place of the browser; Navigate loads nothing.</summary>
    Public Class GeckoWebBrowser
        Inherits Control

        Private ReadOnly _window As New GeckoWindow

        Public ReadOnly Property Window As GeckoWindow
            Get
                Return _window
            End Get
        End Property

        Public Sub Navigate(ByVal url As String)
        End Sub
    End Class

End Namespace
