' Stands in for Microsoft.VisualBasic.Compatibility.VB6 (VB6 upgrade support: twips, fonts, list items, control arrays); written here from the callers in src.
Imports System.ComponentModel
Imports System.Linq

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Enum FormShowConstants
        Modeless = 0
        Modal = 1
    End Enum

    Public Module Support

        Private _dpi As SizeF

        ' Screen resolution in dots per inch; a twip is 1/1440 inch.
        Private Function ScreenDpi() As SizeF
            If _dpi.IsEmpty Then
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    _dpi = New SizeF(g.DpiX, g.DpiY)
                End Using
            End If
            Return _dpi
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X * ScreenDpi().Width / 1440
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y * ScreenDpi().Height / 1440
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * 1440 / ScreenDpi().Width
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * 1440 / ScreenDpi().Height
        End Function

        ' User scale (ScaleTop, ScaleHeight) over a form or box OriginalHeightInPixels high.
        Public Function FromPixelsUserY(ByVal Y As Double, ByVal ScaleTop As Double, ByVal ScaleHeight As Double, ByVal OriginalHeightInPixels As Integer) As Double
            Return ScaleTop + Y * ScaleHeight / OriginalHeightInPixels
        End Function

        Public Function ToPixelsUserY(ByVal Y As Double, ByVal ScaleTop As Double, ByVal ScaleHeight As Double, ByVal OriginalHeightInPixels As Integer) As Double
            Return (Y - ScaleTop) * OriginalHeightInPixels / ScaleHeight
        End Function

        Public Function FromPixelsUserHeight(ByVal Height As Double, ByVal ScaleHeight As Double, ByVal OriginalHeightInPixels As Integer) As Double
            Return Height * ScaleHeight / OriginalHeightInPixels
        End Function

        Public Function ToPixelsUserHeight(ByVal Height As Double, ByVal ScaleHeight As Double, ByVal OriginalHeightInPixels As Integer) As Double
            Return Height * OriginalHeightInPixels / ScaleHeight
        End Function

        Private Function ItemOf(ByVal LB As Control, ByVal Index As Integer) As Object
            If TypeOf LB Is ComboBox Then Return DirectCast(LB, ComboBox).Items(Index)
            Return DirectCast(LB, ListBox).Items(Index)
        End Function

        ''' <summary>The text of item Index of a ListBox or ComboBox (VB6 List(Index)).</summary>
        Public Function GetItemString(ByVal LB As Control, ByVal Index As Integer) As String
            Return DirectCast(LB, ListControl).GetItemText(ItemOf(LB, Index))
        End Function

        ''' <summary>The number kept with item Index (VB6 ItemData(Index)); 0 for a plain item.</summary>
        Public Function GetItemData(ByVal LB As Control, ByVal Index As Integer) As Integer
            Dim item As Object = ItemOf(LB, Index)
            If TypeOf item Is ListBoxItem Then Return DirectCast(item, ListBoxItem).ItemData
            Return 0
        End Function

        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.Name, Size, CurrentFont.Style, CurrentFont.Unit, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        Private Function FontChangeStyle(ByVal CurrentFont As Font, ByVal style As FontStyle, ByVal enable As Boolean) As Font
            Dim s As FontStyle = CurrentFont.Style And Not style
            If enable Then s = s Or style
            Return New Font(CurrentFont, s)
        End Function

        Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
            Return FontChangeStyle(CurrentFont, FontStyle.Bold, Bold)
        End Function

        Public Function FontChangeItalic(ByVal CurrentFont As Font, ByVal Italic As Boolean) As Font
            Return FontChangeStyle(CurrentFont, FontStyle.Italic, Italic)
        End Function

        Public Function FontChangeUnderline(ByVal CurrentFont As Font, ByVal Underline As Boolean) As Font
            Return FontChangeStyle(CurrentFont, FontStyle.Underline, Underline)
        End Function

        ''' <summary>A copy of the array (VB6 array assignment copies).</summary>
        Public Function CopyArray(ByVal Source As Array) As Array
            If Source Is Nothing Then Return Nothing
            Return DirectCast(Source.Clone(), Array)
        End Function

    End Module

    ''' <summary>A list entry with its VB6 ItemData number; shows ItemString.</summary>
    Public Class ListBoxItem
        Public ItemString As String
        Public ItemData As Integer

        Public Sub New(ByVal ItemString As String, ByVal ItemData As Integer)
            Me.ItemString = ItemString
            Me.ItemData = ItemData
        End Sub

        Public Overrides Function ToString() As String
            Return ItemString
        End Function
    End Class

    ''' <summary>VB6 String * n: a value always n characters long, padded with spaces or cut.</summary>
    Public Class FixedLengthString
        Private ReadOnly _length As Integer
        Private _value As String

        Public Sub New(ByVal MaxChars As Integer)
            _length = MaxChars
            _value = New String(ChrW(0), MaxChars)
        End Sub

        Public Property Value As String
            Get
                Return _value
            End Get
            Set(ByVal v As String)
                If v Is Nothing Then v = ""
                If v.Length >= _length Then _value = v.Substring(0, _length) Else _value = v.PadRight(_length)
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return _value
        End Function
    End Class

    ''' <summary>
    ''' A VB6 control array: the controls of one name, by index. Load(i) adds a copy of the lowest
    ''' element to the same parent, hidden, as VB6 Load does.
    ''' </summary>
    Public MustInherit Class BaseControlArray(Of T As {Control, New})
        Inherits Component
        Implements ISupportInitialize

        Protected ReadOnly Items As New SortedDictionary(Of Short, T)

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return Items(Index)
            End Get
        End Property

        Public Function Count() As Short
            Return CShort(Items.Count)
        End Function

        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            Items(Index) = o
            HookUpEvents(o)
        End Sub

        Public Function GetIndex(ByVal o As T) As Short
            Return Items.First(Function(kv) kv.Value Is o).Key
        End Function

        Public Sub Load(ByVal Index As Short)
            If Items.ContainsKey(Index) Then Throw New ArgumentException("Object already loaded")
            Dim source As T = Items.Values.First()
            Dim c As New T
            CopyProperties(source, c)
            c.Visible = False
            If source.Parent IsNot Nothing Then source.Parent.Controls.Add(c)
            SetIndex(c, Index)
        End Sub

        Protected Overridable Sub CopyProperties(ByVal source As T, ByVal target As T)
            target.Anchor = source.Anchor
            target.BackColor = source.BackColor
            target.Cursor = source.Cursor
            target.Enabled = source.Enabled
            target.Font = source.Font
            target.ForeColor = source.ForeColor
            target.Location = source.Location
            target.RightToLeft = source.RightToLeft
            target.Size = source.Size
            target.TabIndex = source.TabIndex
            target.Text = source.Text
        End Sub

        Protected Overridable Sub HookUpEvents(ByVal o As T)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Unlike the library's LabelArray, which raises its elements' Click and other events, this
    ''' LabelArray overrides no HookUpEvents, so its elements' events are never forwarded.
    ''' </summary>
    Public Class LabelArray
        Inherits BaseControlArray(Of Label)

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub CopyProperties(ByVal source As Label, ByVal target As Label)
            target.AutoSize = source.AutoSize
            target.BorderStyle = source.BorderStyle
            target.TextAlign = source.TextAlign
            MyBase.CopyProperties(source, target)
        End Sub
    End Class

    Public Class RichTextBoxArray
        Inherits BaseControlArray(Of RichTextBox)

        Public Event TextChanged As EventHandler
        Public Event Click As EventHandler
        Public Event Enter As EventHandler
        Public Event SelectionChanged As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub CopyProperties(ByVal source As RichTextBox, ByVal target As RichTextBox)
            target.BorderStyle = source.BorderStyle
            target.Multiline = source.Multiline
            target.ReadOnly = source.ReadOnly
            target.ScrollBars = source.ScrollBars
            target.WordWrap = source.WordWrap
            target.MaxLength = source.MaxLength
            target.RightMargin = source.RightMargin
            MyBase.CopyProperties(source, target)
        End Sub

        ' The elements' events reach the array's handlers with the element as sender.
        Protected Overrides Sub HookUpEvents(ByVal o As RichTextBox)
            AddHandler o.TextChanged, AddressOf OnElementTextChanged
            AddHandler o.Click, AddressOf OnElementClick
            AddHandler o.Enter, AddressOf OnElementEnter
            AddHandler o.SelectionChanged, AddressOf OnElementSelectionChanged
            AddHandler o.KeyDown, AddressOf OnElementKeyDown
            AddHandler o.KeyUp, AddressOf OnElementKeyUp
            AddHandler o.KeyPress, AddressOf OnElementKeyPress
        End Sub

        Private Sub OnElementTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent TextChanged(sender, e)
        End Sub

        Private Sub OnElementClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub

        Private Sub OnElementEnter(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub

        Private Sub OnElementSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent SelectionChanged(sender, e)
        End Sub

        Private Sub OnElementKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            RaiseEvent KeyDown(sender, e)
        End Sub

        Private Sub OnElementKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
            RaiseEvent KeyUp(sender, e)
        End Sub

        Private Sub OnElementKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub
    End Class

End Namespace
