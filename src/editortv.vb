' Declares part of the editortv form: designer cleanup in Dispose, Win32 message constants with a
' SendMessage import, and fields for speech settings, printing, spell checking and CG/voice-over
' text selections.
Imports RichTextBoxPrintCtrl2.RichTextBoxPrintCtrl
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports System.Threading
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class editortv
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), and only
            ' when the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private speechRate As Integer = -1
    Private volume As Integer = 10
    Private paused As Boolean = False

    Const AnInch As Double = 14.4
    Private checkPrint As Integer
    Private m_nFirstCharOnPage As Integer

    Const WM_USER As Integer = &H400
    ''' <summary>
    ''' WM_USER is &amp;H400 (1024), so EM_FORMATRANGE is 1024 + 57 = 1081 (&amp;H439).
    ''' </summary>
    Const EM_FORMATRANGE As Integer = WM_USER + 57

    ''' <summary>
    ''' lParam is typed as IntPtr, so callers pass a pointer to unmanaged memory rather than a
    ''' managed object.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
    End Function


    Public getfunction As New functionclass
    Private filepath As String

    Private heading As String
    Dim boolshift As Boolean
    Dim boolctrl As Boolean
    Dim Count As Integer
    Dim head_hide As Boolean


    Private pansize As Integer
    ''' <summary>
    ''' The path is built when each form instance is created: the startup folder, then
    ''' filepathspretor, then "stybackup".
    ''' </summary>
    Private backuppath As String = Application.StartupPath + filepathspretor + "stybackup"
    Private editorstorycode As String
    Private save_as_matter As String

    Private GetProcessServiceManager As [Object]
    Private ObjectLocale As [Object]
    Private ObjectReturn As [Object]
    Private SpellChecker As [Object]
    ''' <summary>
    ''' An upper bound of -1 creates a zero-length array, not Nothing.
    ''' </summary>
    Private EmptyArgs As [Object]() = New [Object](-1) {}
    Private AlternativesWord As [Object]

    Private news_text As String
    Private voiceovertext As String
    Private voice_duration As Object

    Dim cgstartpoint As Integer
    Dim cgselectedlength As Integer
    Dim cgStartIndex As Object()
    Dim cglengthIndex As Object()
    Dim voStartIndex As Object()
    Dim volengthIndex As Object()
    Dim cgindex As Integer = 0
    Dim voindex As Integer = 0
    Dim startpoint As Integer
    Dim selectedlength As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
