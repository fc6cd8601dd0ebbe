' Builds the editor form's state: file paths rooted at the startup folder, a thread bound to
' getsatatusofline, and the constructor and Dispose pair.
Imports VB = Microsoft.VisualBasic
Imports System.Reflection.MethodInfo
Imports System.Reflection.MethodBase
Imports System.Threading

Partial Public Class editor
    Inherits System.Windows.Forms.Form

    Private mouseclk As Boolean = False
    Private dictpath As String = Application.StartupPath + filepathspretor + "dicthindi1.txt"
    ''' <summary>
    ''' The reference dictionary name embeds CenterCode, so each code value maps to its own file.
    ''' </summary>
    Private dictrefpath As String = Application.StartupPath + filepathspretor + "dicthindiref-" + CenterCode + ".txt"
    Private dictautocorrect As String = Application.StartupPath + filepathspretor + "dictautocorrect.txt"
    Private a5Thread As New Thread(AddressOf getsatatusofline)
    Public getfunction As New functionclass
    Private backuppath As String = Application.StartupPath + filepathspretor + "stybackup"
    Dim EmptyArgs() As Object = {}

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal; Finally still runs the base
            ' Dispose if this throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
