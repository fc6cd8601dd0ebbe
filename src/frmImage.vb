Imports System.Security.Cryptography
Imports Microsoft.Web.Services2
Imports System.Windows.Forms
Imports System.Object
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports UNOLibs.Net
Imports System.Web.Services.WebService
Imports System.Web.Services
Imports System.ComponentModel
Imports System.Threading
Imports WindowsControlLibrary1
Imports System.Diagnostics
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Galvevo.Enccls


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' may already be gone, so the container is only touched on an explicit Dispose.
            ' components stays Nothing when nothing was added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally makes sure the base form still releases its window handle and child
            ' controls when disposing the container throws. Without the Try, a failure there would
            ' skip that step.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

#Region "Global Declaration"
    Dim checkPrint As Integer
    '---for picture desk--- 
    Dim i As Integer 'store sno of selected rows
    Dim rowi As Integer
    Dim openstoryfromass As Boolean
    Dim mrow As String '' v3.0.0.2 to maintain asignment for one class to multiple image foe zoom click.
    Public matterc As Object '/added for mal

    ''' <summary>
    ''' Public, so code outside this form can read or overwrite it at any time.
    ''' </summary>
    Public str As String
    Dim datefrom As String
    Dim enddate As String
    Dim frm_focus As Form
    Dim boolshift As Boolean
    Dim sel_row As String

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until code assigns one. Reading Length or
    ''' indexing before that throws NullReferenceException. Being Public, other classes can replace
    ''' it at any time.
    ''' </summary>
    Public pictureinfiostr() As pictureinfio
    Dim rowx As Integer
#End Region

End Class
