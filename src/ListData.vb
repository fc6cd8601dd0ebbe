''' <summary>
''' Two list-item classes that pair a display string with a Long identifier. Because ToString
''' returns the string, a list control that shows items through ToString displays the name, while
''' code reads the number back from ItemData. ComboDeskData has the same shape as ComboListData;
''' only its name property is called Name_dsk.
''' </summary>
Public Class ComboListData
    Private sName As String
    Private iID As Long

    ''' <summary>
    ''' Starts with an empty name and ID 0.
    ''' </summary>
    Public Sub New()
        sName = ""
        iID = 0
    End Sub
    Public Sub New(ByVal Name As String, _
                   ByVal ID As Long)
        sName = Name
        iID = ID
    End Sub

    Public Property Name() As String
        Get
            Return sName
        End Get
        Set(ByVal value As String)
            sName = value
        End Set

    End Property
    Public Property ItemData() As Long
        Get
            Return iID
        End Get
        Set(ByVal value As Long)
            iID = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the name alone, with no ID appended, so the text shown in a list can repeat across
    ''' items that have different ItemData values.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return sName
    End Function
End Class

''' <summary>
''' Follows the same pattern for desk entries, with its own field names.
''' </summary>
Public Class ComboDeskData
    Private dsk_name As String
    Private dsk_iID As Long

    Public Sub New()
        dsk_name = ""
        dsk_iID = 0
    End Sub
    Public Sub New(ByVal Name_dsk As String, _
                   ByVal ID_dsk As Long)
        dsk_name = Name_dsk
        dsk_iID = ID_dsk
    End Sub

    Public Property Name_dsk() As String
        Get
            Return dsk_name
        End Get
        Set(ByVal value As String)
            dsk_name = value
        End Set

    End Property
    Public Property ItemData() As Long
        Get
            Return dsk_iID
        End Get
        Set(ByVal value As Long)
            dsk_iID = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return dsk_name
    End Function
End Class
