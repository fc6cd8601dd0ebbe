' Designer half of a Windows Forms window with a rich text editor, menus, buttons, combo boxes,
' picture boxes, timers and common dialogs, plus a block of private and public editing state and
' two Win32 imports. The constructor runs InitializeComponent, which creates the controls and
' fills these fields. Dispose releases the designer's component container before the base form
' tears down the window. Fields declared WithEvents can be wired to handler methods through
' Handles clauses; the others can only be used directly.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmtestvb
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can attach to this tooltip or to the
    ''' dialog fields below.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnu12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu14 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu16 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu18 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu20 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu22 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu24 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu26 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu28 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu30 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnufont As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents TimerLoad As System.Windows.Forms.Timer
    ''' <summary>
    ''' The Open, Save, Font, Color and Print dialogs are kept as separate fields, one set per
    ''' prefix, so each set keeps its own last folder, font and colour choices.
    ''' </summary>
    Public CdlgOpen As System.Windows.Forms.OpenFileDialog
    Public CdlgSave As System.Windows.Forms.SaveFileDialog
    Public CdlgFont As System.Windows.Forms.FontDialog
    Public CdlgColor As System.Windows.Forms.ColorDialog
    Public CdlgPrint As System.Windows.Forms.PrintDialog
    Public WithEvents cmdPic As System.Windows.Forms.Button
    Public WithEvents cmdsave2 As System.Windows.Forms.Button
    Public WithEvents cmbversion As System.Windows.Forms.ComboBox
    Public WithEvents cmdexit As System.Windows.Forms.Button
    Public WithEvents cmdsave1 As System.Windows.Forms.Button
    Public WithEvents picLines As System.Windows.Forms.PictureBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents cmdEPrint As System.Windows.Forms.Button
    Public WithEvents chkShowHideHeadings As System.Windows.Forms.CheckBox
    Public WithEvents cmbKeyBoard As System.Windows.Forms.ComboBox
    Public WithEvents PicInsImg As System.Windows.Forms.PictureBox
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public CommonDialog2Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog2Save As System.Windows.Forms.SaveFileDialog
    Public CommonDialog2Font As System.Windows.Forms.FontDialog
    Public CommonDialog2Color As System.Windows.Forms.ColorDialog
    Public CommonDialog2Print As System.Windows.Forms.PrintDialog
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Public CommonDialog1Font As System.Windows.Forms.FontDialog
    Public CommonDialog1Color As System.Windows.Forms.ColorDialog
    Public CommonDialog1Print As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' Friend rather than Public, so these two are visible only inside this assembly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents text1 As System.Windows.Forms.RichTextBox

#Region "variables for frmTest version 2"
    Private SavedSTYString As String
    Private NoOfWords As Integer
    Private versionnew As String
    Private CommentBoxDrawn As Boolean
    Private gslug As String
    Private tpsave As Boolean
    Private RomeStart As Integer
    Private RomeEnd As Integer
    Private StoryCode As String
    Private Categories As String
    Private SubCategories As String
    Private Centers As String
    Private Author As String
    Private Version As String
    Private Source As String
    Private DateOfArrival As String
    ''' <summary>
    ''' Explicitly starts as False, the same value a Boolean would get by default.
    ''' </summary>
    Private combo2var As Boolean = False
    Private pageass As Boolean
    Private edstrcode As String
    Private pgstrtmp As String
    Private edstrtmp As String
    Private titlestrtmp As String
    Private edstr As String
    Private pagestr As String
    Private titlestr As String
    Private BodyBoxHeight As Integer
    Private BodyBoxTopPos As Integer
    Public CentersVal As String
    Public CategoryVal As String
    Public RefrencesVal As String
    Public KeywordsVal As String
    Public PriorityVal As String
    Public SubcatVal As String
    Public SubmitionDate2 As String
    Public SlugVal As String
    Public SelectedSubCat As String
    Public SelectedCategory As String
    Public SelectedCenters As String
    ''' <summary>
    ''' Holds a reference to an existing check box and creates no control of its own; it stays
    ''' Nothing until something assigns it.
    ''' </summary>
    Public chkLocalSavePointer As CheckBox

    'Variables added For demo
    Private FinalFileSaved As Boolean
    Private NoOfHeadlineBoxes As Short
    Private DeletedRichHeadings As String
    Private cytrix As String
    Private UncheckedHeadVis As Boolean
    Private ComboClick As Boolean

    Private RichMatterWithBoldTags As String
    Private BoldPosString As String
    Private italicPosString As String
    Private supPosString As String
    Private subPosString As String
    Private dkey1d As Boolean
    Private defkey As String
    ''' <summary>
    ''' A VB array bound is the upper index, so this holds 51 Short slots, from 0 to 50.
    ''' </summary>
    Private headarr(50) As Short
    Private IndexForHeadChange As Short
    Private NeedsToBeSaved As Boolean
    Private FindFormOpen As Boolean

    ''' <summary>
    ''' These Label arrays and condencehead are declared without bounds, so they are Nothing until a
    ''' ReDim sizes them.
    ''' </summary>
    Private HStyle() As Label
    Private HAllignment() As Label
    Private condensed() As Label
    Private HScriptSize() As Label
    Private RTFSelChange As RichTextBox
    Private cmbclick As Boolean
    Private RightClickedHeading As Short
    ''' <summary>
    ''' Edit-control message that asks a text box for its number of lines; it only has an effect
    ''' when sent to a window handle.
    ''' </summary>
    Const EM_GETLINECOUNT = &HBA
    Private condencehead() As Short
    Private headingselect As Boolean
    Private maxlimitcodence As Short
    Private RTFneedstobeRefreshed As Boolean
    Private CtrlEPressed As Boolean
    Private hsc As Double
    Private rtfarial As Boolean
    Private RomePosString As String
    Private centerd As Integer

    Private WhileTyping As String
    Private WhileOpenning As String
    Private OnRequest As String
    Private WhileSaving As String

#End Region

    ''' <summary>
    ''' Blocks the calling thread for the given milliseconds; called on the UI thread, the form
    ''' stops repainting and responding for that time.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    ''' <summary>
    ''' Reads a key's physical state at the moment of the call, independent of the message queue;
    ''' the high bit of the Short is set, making it negative, while the key is held down.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "USER32" (ByVal vKey As Integer) As Short

    ''' <summary>
    ''' Tells the debugger to step over this constructor and Dispose.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form must exist before InitializeComponent; every control field above stays
        ' Nothing until that call returns.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only for an explicit Dispose call; from the finalizer, managed
        ' components must not be touched.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base form always releases its window handle.
        MyBase.Dispose(Disposing)
    End Sub
End Class
