Imports System.Runtime.InteropServices

''' <summary>
''' Wave underline on the selection of a RichTextBox, for words missing from the dictionary
''' (editor.spellopen/getspellword/spellopensave). It uses the rich edit message EM_SETCHARFORMAT
''' (underline type and colour), so the editor sets it only when OpratingSystem is "Window";
''' elsewhere the editor colours the words itself (Dunderline).
''' </summary>
Public Class Underline1

    Public Enum UnderlineStyle As Byte
        None = 0
        Normal = 1
        Word = 2
        [Double] = 3
        Dotted = 4
        Dash = 5
        DashDot = 6
        DashDotDot = 7
        Wave = 8
        Thick = 9
    End Enum

    Private Const EM_SETCHARFORMAT As Integer = &H444
    Private Const SCF_SELECTION As Integer = 1
    Private Const CFM_UNDERLINETYPE As Integer = &H800000
    Private Const CFM_UNDERLINE As Integer = 4
    Private Const CFE_UNDERLINE As Integer = 4

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Private Structure CHARFORMAT2
        Public cbSize As Integer
        Public dwMask As Integer
        Public dwEffects As Integer
        Public yHeight As Integer
        Public yOffset As Integer
        Public crTextColor As Integer
        Public bCharSet As Byte
        Public bPitchAndFamily As Byte
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public szFaceName As String
        Public wWeight As Short
        Public sSpacing As Short
        Public crBackColor As Integer
        Public lcid As Integer
        Public dwReserved As Integer
        Public sStyle As Short
        Public wKerning As Short
        Public bUnderlineType As Byte
        Public bAnimation As Byte
        Public bRevAuthor As Byte
        Public bUnderlineColor As Byte
    End Structure

    Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByRef lParam As CHARFORMAT2) As IntPtr

    Private ReadOnly box As RichTextBox
    Private style As UnderlineStyle = UnderlineStyle.None

    Public Sub New(ByVal rtb As RichTextBox)
        box = rtb
    End Sub

    ''' <summary>
    ''' Rich edit underline colour index (6 = red).
    ''' </summary>
    Protected Overridable ReadOnly Property UnderlineColor() As Byte
        Get
            Return 6
        End Get
    End Property

    Public Property SelectionUnderlineStyle() As UnderlineStyle
        Get
            Return style
        End Get
        Set(ByVal value As UnderlineStyle)
            style = value
            Dim fmt As New CHARFORMAT2
            fmt.cbSize = Marshal.SizeOf(fmt)
            fmt.dwMask = CFM_UNDERLINETYPE Or CFM_UNDERLINE
            fmt.dwEffects = If(value = UnderlineStyle.None, 0, CFE_UNDERLINE)
            fmt.bUnderlineType = value
            fmt.bUnderlineColor = UnderlineColor
            SendMessage(box.Handle, EM_SETCHARFORMAT, SCF_SELECTION, fmt)
        End Set
    End Property

End Class
