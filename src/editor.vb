' Holds the per-form state of the editor window as fields: dictionary text and its split arrays,
' keyboard modifier flags, story and save values, and loosely typed spell-check objects. It also
' holds the Win32 constants and the SendMessage import used to have a rich edit control format
' text for printing.
Imports System.ComponentModel

Imports System.Data.Common



Imports System.Threading


Imports System.Security


Imports System.Threading.Thread

Imports System.Drawing.Printing

Imports System.Drawing.Drawing2D

Imports RichTextBoxPrintCtrl2


Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class editor
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' 14.4 is twips per hundredth of an inch (1440 / 100), so a 100-unit printer margin becomes
    ''' 1440 twips.
    ''' </summary>
    Const AnInch As Double = 14.4
    Dim dictinfo As String
    Dim dictref As String
    Dim dictauto As String

    Dim dictopening As String
    Dim dicttyping As String
    Dim dictinfoarr As String()
    Dim dictrefarr As String()
    Dim dictautocorrectarr As String()
    Dim story_limit_count As Integer

    Dim checkPrint As Integer


#Region "RichTextPrint "
    Private m_nFirstCharOnPage As Integer
    Private Const WM_USER As Integer = &H400
    ''' <summary>
    ''' WM_USER (&amp;H400 = 1024) + 57 gives 1081, the rich edit message that formats a character
    ''' range for an output device.
    ''' </summary>
    Private Const EM_FORMATRANGE As Integer = WM_USER + 57

    Private filepath As String
    Private heading As String
    Dim boolshift As Boolean
    Dim boolctrl As Boolean
    Dim Count As Integer
    Dim head_hide As Boolean
    Dim pansize As Integer

    Dim editorstorycode As String
    Dim save_as_matter As String
    Dim GetProcessServiceManager
    Dim ObjectLocale
    Dim ObjectReturn
    Dim SpellChecker

    Dim AlternativesWord
    Dim editvar As Boolean
    ''' <summary>
    ''' The lParam is an IntPtr so that a pointer to a marshalled structure can be passed.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As System.IntPtr, ByVal msg As Integer, ByVal wParam _
As Integer, ByVal lParam As System.IntPtr) As Integer
#End Region

End Class
