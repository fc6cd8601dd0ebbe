' Declares the designer-managed half of a Windows form: the constructor runs the designer setup,
' Dispose releases the designer's component container before the base form cleans up, and the
' class holds picture boxes, a progress bar and form-wide fields shared with the rest of the
' class.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Data.OleDb
Imports System.Net.NetworkInformation
Imports Microsoft.Win32
Imports Microsoft.Web.Services2.Attachments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmpagemanager
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' components stays Nothing when the designer added no components, and disposing is
            ' False on finalizer calls, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PicBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PicBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
#End Region
    Dim imgtotal As Object
    Dim iCounter, iNext, iPrev As Object
    Dim date2 As String
    Dim editioinp As String
    Dim flag As Boolean
    Dim quarkpreview As Boolean
    ''' <summary>
    ''' Created along with the form, so every instance has this object from construction onward.
    ''' </summary>
    Dim fso As New Scripting.FileSystemObject
    Dim Y, path As Object
    Dim VarNumberofpages, Loopcount, VarCurrentpage, VarTimeCount, TenCount As Integer
    Dim glb_preview_img_name As String
    Dim pdf_path As String
    Dim ed_sh_name As String
    Dim ad_days As Integer = 0
End Class
