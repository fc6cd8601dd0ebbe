<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmstorypreview
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmstorypreview))
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.TextBox1 = New System.Windows.Forms.TextBox
    Me.GeckoWebBrowser1 = New Skybound.Gecko.GeckoWebBrowser
    Me.PdfViewer1 = New PDFView.PDFViewer
    Me.lblpreview = New System.Windows.Forms.Label
    Me.SuspendLayout()
    '
    'Timer1
    '
    Me.Timer1.Enabled = True
    Me.Timer1.Interval = 1000
    '
    'TextBox1
    '
    Me.TextBox1.Location = New System.Drawing.Point(805, -4)
    Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(46, 26)
    Me.TextBox1.TabIndex = 0
    '
    'GeckoWebBrowser1
    '
    Me.GeckoWebBrowser1.Location = New System.Drawing.Point(682, 27)
    Me.GeckoWebBrowser1.Name = "GeckoWebBrowser1"
    Me.GeckoWebBrowser1.Size = New System.Drawing.Size(19, 10)
    Me.GeckoWebBrowser1.TabIndex = 3
    '
    'PdfViewer1
    '
    Me.PdfViewer1.AllowBookmarks = False
    Me.PdfViewer1.FileName = Nothing
    Me.PdfViewer1.Location = New System.Drawing.Point(-1, -4)
    Me.PdfViewer1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.PdfViewer1.Name = "PdfViewer1"
    Me.PdfViewer1.Size = New System.Drawing.Size(861, 652)
    Me.PdfViewer1.TabIndex = 6
    Me.PdfViewer1.UseXPDF = True
    '
    'lblpreview
    '
    Me.lblpreview.AutoSize = True
    Me.lblpreview.Location = New System.Drawing.Point(578, 9)
    Me.lblpreview.Name = "lblpreview"
    Me.lblpreview.Size = New System.Drawing.Size(0, 19)
    Me.lblpreview.TabIndex = 7
    Me.lblpreview.Visible = False
    '
    'frmstorypreview
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 19.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(860, 650)
    Me.Controls.Add(Me.lblpreview)
    Me.Controls.Add(Me.PdfViewer1)
    Me.Controls.Add(Me.GeckoWebBrowser1)
    Me.Controls.Add(Me.TextBox1)
    Me.Font = New System.Drawing.Font("Mangal", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.MaximizeBox = False
    Me.Name = "frmstorypreview"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Story Preview"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Timer1 As System.Windows.Forms.Timer
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
  Friend WithEvents GeckoWebBrowser1 As Skybound.Gecko.GeckoWebBrowser
  Friend WithEvents PdfViewer1 As PDFView.PDFViewer
    Friend WithEvents lblpreview As System.Windows.Forms.Label
End Class
