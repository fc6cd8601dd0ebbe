''' <summary>
''' Wave underline for words that have a referred (better) word of the centre
''' (dicthindiref-&lt;centre&gt;.txt); the same as Underline1 in another colour.
''' </summary>
Public Class Underline2
    Inherits Underline1

    Public Sub New(ByVal rtb As RichTextBox)
        MyBase.New(rtb)
    End Sub

    ''' <summary>
    ''' Rich edit underline colour index (2 = blue).
    ''' </summary>
    Protected Overrides ReadOnly Property UnderlineColor() As Byte
        Get
            Return 2
        End Get
    End Property
End Class
