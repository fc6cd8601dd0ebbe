''' <summary>
''' Shows the picture log text its caller puts in txtphotoinfo.
''' </summary>
Public Class frmphotoinformation
End Class
