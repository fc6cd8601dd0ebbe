' Stands in for AxMSWinsockLib (the Winsock ActiveX); written here from the callers in src, which only name its DataArrival event data. A plain stand-in.
Namespace Global.AxMSWinsockLib

    Public Class DMSWinsockControlEvents_DataArrivalEvent
        Public bytesTotal As Integer

        Public Sub New(ByVal bytesTotal As Integer)
            Me.bytesTotal = bytesTotal
        End Sub
    End Class

End Namespace
