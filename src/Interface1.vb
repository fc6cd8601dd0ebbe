''' <summary>
''' Declares two methods that implementers must provide, each taking two strings; their behavior and
''' call order are left to implementers.
''' </summary>
Public Interface Interface1

    Sub addForText(ByVal contentname As String, ByVal contentval As String)
    Sub getForColor(ByVal headertext As String, ByVal contentname As String)

End Interface
