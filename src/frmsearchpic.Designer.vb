Partial Class frmSearchPic
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents txtupdateplace As System.Windows.Forms.TextBox
    Friend WithEvents txtupdateevents As System.Windows.Forms.TextBox
    Friend WithEvents txtupdatepersonality As System.Windows.Forms.TextBox
    Friend WithEvents txtupdatekeywords As System.Windows.Forms.RichTextBox
    Friend WithEvents cmbupdatecat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbupdatesubcat As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents pic13 As System.Windows.Forms.PictureBox
    Friend WithEvents pic14 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cmbphotographer As System.Windows.Forms.ComboBox
    Friend WithEvents lblphotos As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtsearchfilename As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dateto1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents datefrom1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkingnore As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
