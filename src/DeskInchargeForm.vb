' Holds the per-instance state of a designer-generated Windows Forms form: integer counters and
' row indexes, flags, date strings, a form reference and two ServerClass objects.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Runtime.InteropServices

Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports Galvevo.Common
Imports System.ComponentModel
Imports UNOLibs.Net
Imports Galvevo.BusinessLogicLayer
Imports Galvevo.EntitiClasses

Imports Galvevo.wflwRecover.storyRecover
Imports Galvevo.StoryID.clsstoryid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Deskinchargeform
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim checkPrint As Integer
    Dim i, rowi As Integer
    Dim openstoryfromass As Boolean
    Dim mrow As String
    Public matterc As Object
    Public str As String

    Dim datefrom, enddate As String
    Dim frm_focus As Windows.Forms.Form
    Private boolshift As Boolean
    Dim Transfer_Between_Publication As String
    Dim gcol As Integer
    ''' <summary>
    ''' Stays Nothing until it is assigned or ReDim'd, so indexing it before then throws.
    ''' </summary>
    Dim arr_pic_load() As String
    Private IPAdd As String
    ''' <summary>
    ''' WithEvents lets this class handle events of server and server2 through Handles clauses, and
    ''' reassigning either field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents server As ServerClass
    Friend WithEvents server2 As ServerClass
    Private rowx As Int32
End Class
