' Temporary type skeleton so that src passes the declaration phase; each type moves to its own file with its members.
Namespace Global.Microsoft.VisualBasic.PowerPacks
    Public MustInherit Class Shape
        Inherits System.ComponentModel.Component
        Public Event Click As EventHandler
    End Class
    Public Class LineShape
        Inherits Shape
    End Class
    Public Class RectangleShape
        Inherits Shape
    End Class
    Public Class ShapeContainer
        Inherits UserControl
    End Class
End Namespace
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
    Public Class LabelArray
        Inherits System.ComponentModel.Component
    End Class
    Public Class RichTextBoxArray
        Inherits System.ComponentModel.Component
        Public Event TextChanged As EventHandler
        Public Event Click As EventHandler
        Public Event Enter As EventHandler
        Public Event SelectionChanged As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
    End Class
End Namespace
Namespace Global.Glass
    Public Class GlassButton
        Inherits Button
    End Class
End Namespace
Namespace Global.VistaButtonTest
    Public Class VistaButton
        Inherits Button
    End Class
End Namespace
Namespace Global.RichTextBoxPrintCtrl2.RichTextBoxPrintCtrl
    Public Class RichTextBoxPrintCtrl
        Inherits RichTextBox
    End Class
End Namespace
Namespace Global.UNOLibs.Net
    Public Class ClientClass
    End Class
    Public Class ServerClass
    End Class
End Namespace
Namespace Global.Scripting
    Public Class FileSystemObject
    End Class
End Namespace
Namespace Global.CallProcess
    Public Class ProcessStart
    End Class
End Namespace
Namespace Global.AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits Panel
    End Class
End Namespace
Namespace Global.AxMSWinsockLib
    Public Class DMSWinsockControlEvents_DataArrivalEvent
    End Class
End Namespace
Namespace Global.AxGdViewerPro3
    Public Class AxGdViewer
        Inherits Panel
    End Class
End Namespace
Namespace Global.Skybound.Gecko
    Public Class GeckoWebBrowser
        Inherits Control
    End Class
End Namespace
Namespace Global.PDFView
    Public Class PDFViewer
        Inherits Control
    End Class
End Namespace
Namespace Global.Microsoft.Web.Services2
    Public Class WebServicesClientProtocol
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    End Class
End Namespace
Namespace Global.AxMSComCtl2
    Public Class AxDTPicker
        Inherits DateTimePicker
    End Class
End Namespace
