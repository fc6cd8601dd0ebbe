' Holds only the fields of a Windows Forms form, and being Partial it merges with the class's
' other declarations into one class. Every field here is shared by all of the class's code. There
' are two parallel groups of connection, command and adapter references, string and counter fields
' for the current file, caption, date and page, two control arrays, and the WithEvents controls
' that the designer section creates and lays out.
Partial Public Class frmSearchPic
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Typed Object rather than a provider class, so the compiler checks no member names on it.
    ''' Calls through it need late binding (Option Strict Off) or a cast, and a misspelled member
    ''' fails only at run time.
    ''' </summary>
    Private orclconn As Object
    Private orclcomm As Object
    Private objSqlDataAdapter As Object
    ''' <summary>
    ''' Mirrors the group above with its own fields, so each group can hold a different connection,
    ''' command and adapter.
    ''' </summary>
    Private orclconn_lib As Object
    Private orclcomm_lib As Object
    Private objSqlDataAdapter_lib As Object

    Private strfilename As String
    Private StrCaption As String
    Private picresult As String
    Private thumb_path_lib As String
    Private StrPhotodate As String
    ''' <summary>
    ''' The VB bound is an upper bound, so (20) gives 21 slots, indices 0 through 20. Each slot is
    ''' Nothing until a Label is assigned to it.
    ''' </summary>
    Private lblfilename(20) As System.Windows.Forms.Label
    ''' <summary>
    ''' Has the same bound as lblfilename, so one index can address a picture box and its matching
    ''' label.
    ''' </summary>
    Private img(20) As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Typed Object, so it can hold any value, such as a query string. String operations on it are
    ''' resolved at run time.
    ''' </summary>
    Private sql As Object
    ''' <summary>
    ''' Starts as Nothing, and arithmetic or comparisons with it are late-bound.
    ''' </summary>
    Private No_Of_Pages As Object
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until ReDim or an assignment. Reading Length or
    ''' an element before then throws NullReferenceException.
    ''' </summary>
    Private filenamearr() As String
    Private localpath As String
    ''' <summary>
    ''' Integer fields start at 0 when the form is created.
    ''' </summary>
    Private pageno As Integer
    Private recordno As Integer
    ''' <summary>
    ''' Like filenamearr, it is Nothing until sized or assigned.
    ''' </summary>
    Private ObjectName() As String
    ''' <summary>
    ''' Public, so code outside the form can read or set it. It defaults to False.
    ''' </summary>
    Public mybooll As Boolean
    ''' <summary>
    ''' WithEvents lets Handles clauses bind handlers to this field. Assigning a different control
    ''' to it moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents AxImagN11 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN10 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN9 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN8 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN7 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN6 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN5 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN4 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN3 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN2 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN1 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN13 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN12 As System.Windows.Forms.PictureBox
    Friend WithEvents AxImagN14 As System.Windows.Forms.PictureBox
    Friend WithEvents pic15 As System.Windows.Forms.PictureBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents AxImagN15 As System.Windows.Forms.PictureBox
    Friend WithEvents pic16 As System.Windows.Forms.PictureBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents AxImagN17 As System.Windows.Forms.PictureBox
    Friend WithEvents pic18 As System.Windows.Forms.PictureBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents AxImagN16 As System.Windows.Forms.PictureBox
    Friend WithEvents pic17 As System.Windows.Forms.PictureBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents AxImagN18 As System.Windows.Forms.PictureBox
    Friend WithEvents pic19 As System.Windows.Forms.PictureBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents AxImagN19 As System.Windows.Forms.PictureBox
    Friend WithEvents pic20 As System.Windows.Forms.PictureBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents AxImagN20 As System.Windows.Forms.PictureBox
    Friend WithEvents pic21 As System.Windows.Forms.PictureBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    ''' <summary>
    ''' MenuItem belongs to the older MainMenu and ContextMenu classes, not to MenuStrip.
    ''' </summary>
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdcopy As System.Windows.Forms.Button
    Friend WithEvents cmdclose As System.Windows.Forms.Button
    Friend WithEvents cmdrefresh As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdupdate As System.Windows.Forms.Button
    Friend WithEvents cmdmovelast As System.Windows.Forms.Button
    Friend WithEvents cmdmovenext As System.Windows.Forms.Button
    Friend WithEvents cmdmoveprev As System.Windows.Forms.Button
    Friend WithEvents cmdmovefirst As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtpageno As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its type is ComboBox, so its value comes from Text, SelectedItem or SelectedIndex and its
    ''' choices from Items.
    ''' </summary>
    Friend WithEvents txtpage As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtSearchText As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
#Region " Windows Form Designer generated code "
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pic8 As System.Windows.Forms.PictureBox
    Friend WithEvents pic7 As System.Windows.Forms.PictureBox
    Friend WithEvents pic6 As System.Windows.Forms.PictureBox
    Friend WithEvents pic5 As System.Windows.Forms.PictureBox
    Friend WithEvents pic4 As System.Windows.Forms.PictureBox
    Friend WithEvents pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtfilename As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtsize As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A RichTextBox exposes plain text through Text and formatted content through Rtf. Both
    ''' describe the same content.
    ''' </summary>
    Friend WithEvents txtcaption As System.Windows.Forms.RichTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdclear As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbdesk As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user picks a file, and FileName then holds
    ''' its full path.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pic9 As System.Windows.Forms.PictureBox
    Friend WithEvents pic10 As System.Windows.Forms.PictureBox
    Friend WithEvents pic11 As System.Windows.Forms.PictureBox
    Friend WithEvents pic12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmblanguage As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Also a RichTextBox, so keyword text read through Text carries no formatting.
    ''' </summary>
    Friend WithEvents txtkeywords As System.Windows.Forms.RichTextBox
    Friend WithEvents cmbsubcat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcat As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Same as txtkeywords: read Text for plain content.
    ''' </summary>
    Friend WithEvents txtsearchcap As System.Windows.Forms.RichTextBox
    Friend WithEvents txtpersonality As System.Windows.Forms.TextBox
    Friend WithEvents txtplace As System.Windows.Forms.TextBox
    Friend WithEvents cmdsearch As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
#End Region

End Class
