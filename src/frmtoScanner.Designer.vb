<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtoscanner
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtoscanner))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSSelect = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSCrop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSLabColor = New System.Windows.Forms.ToolStripLabel()
        Me.TSColor = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripdate = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.TSLab = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSComb_col = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSLEdition = New System.Windows.Forms.ToolStripLabel()
        Me.TSCEdition = New System.Windows.Forms.ToolStripComboBox()
        Me.sepedition1 = New System.Windows.Forms.ToolStripSeparator()
        Me.sepEdition2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSLPage = New System.Windows.Forms.ToolStripLabel()
        Me.TSCPagenno = New System.Windows.Forms.ToolStripComboBox()
        Me.sepPage1 = New System.Windows.Forms.ToolStripSeparator()
        Me.sepPage2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSScaner = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.PB_image = New System.Windows.Forms.PictureBox()
        Me.RTBCaption = New System.Windows.Forms.RichTextBox()
        Me.chkLanguage = New System.Windows.Forms.CheckBox()
        Me.dtfrom = New System.Windows.Forms.DateTimePicker()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PB_image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.blue_bg
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(4)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(14, 14)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSave, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.TSPrint, Me.ToolStripSeparator11, Me.ToolStripSeparator12, Me.TSSelect, Me.ToolStripSeparator16, Me.ToolStripSeparator15, Me.TSCrop, Me.ToolStripSeparator5, Me.ToolStripSeparator6, Me.TSLabColor, Me.TSColor, Me.ToolStripSeparator13, Me.ToolStripSeparator14, Me.ToolStripdate, Me.ToolStripComboBox1, Me.TSLab, Me.ToolStripSeparator3, Me.ToolStripSeparator4, Me.TSComb_col, Me.ToolStripSeparator7, Me.ToolStripSeparator8, Me.TSLEdition, Me.TSCEdition, Me.sepedition1, Me.sepEdition2, Me.TSLPage, Me.TSCPagenno, Me.sepPage1, Me.sepPage2, Me.TSScaner, Me.ToolStripSeparator9, Me.ToolStripSeparator10, Me.TSRefresh, Me.ToolStripSeparator19})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Margin = New System.Windows.Forms.Padding(5)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1031, 42)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSSave
        '
        Me.TSSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSave.Image = CType(resources.GetObject("TSSave.Image"), System.Drawing.Image)
        Me.TSSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSave.Name = "TSSave"
        Me.TSSave.Size = New System.Drawing.Size(39, 39)
        Me.TSSave.Text = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 42)
        '
        'TSPrint
        '
        Me.TSPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSPrint.Image = CType(resources.GetObject("TSPrint.Image"), System.Drawing.Image)
        Me.TSPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSPrint.Name = "TSPrint"
        Me.TSPrint.Size = New System.Drawing.Size(39, 39)
        Me.TSPrint.Text = "Print"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 42)
        '
        'TSSelect
        '
        Me.TSSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSelect.Image = CType(resources.GetObject("TSSelect.Image"), System.Drawing.Image)
        Me.TSSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSelect.Name = "TSSelect"
        Me.TSSelect.Size = New System.Drawing.Size(36, 39)
        Me.TSSelect.Text = "Select"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 42)
        '
        'TSCrop
        '
        Me.TSCrop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSCrop.Image = CType(resources.GetObject("TSCrop.Image"), System.Drawing.Image)
        Me.TSCrop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCrop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCrop.Name = "TSCrop"
        Me.TSCrop.Size = New System.Drawing.Size(34, 39)
        Me.TSCrop.Text = "Crop"
        Me.TSCrop.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 42)
        Me.ToolStripSeparator5.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 42)
        Me.ToolStripSeparator6.Visible = False
        '
        'TSLabColor
        '
        Me.TSLabColor.BackColor = System.Drawing.Color.Transparent
        Me.TSLabColor.ForeColor = System.Drawing.Color.White
        Me.TSLabColor.Name = "TSLabColor"
        Me.TSLabColor.Size = New System.Drawing.Size(36, 39)
        Me.TSLabColor.Text = "Color"
        '
        'TSColor
        '
        Me.TSColor.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSColor.Items.AddRange(New Object() {"Yes", "No"})
        Me.TSColor.Name = "TSColor"
        Me.TSColor.Size = New System.Drawing.Size(75, 42)
        Me.TSColor.Text = "Yes"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripdate
        '
        Me.ToolStripdate.ForeColor = System.Drawing.Color.White
        Me.ToolStripdate.Name = "ToolStripdate"
        Me.ToolStripdate.Size = New System.Drawing.Size(31, 39)
        Me.ToolStripdate.Text = "Date"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(100, 42)
        '
        'TSLab
        '
        Me.TSLab.ForeColor = System.Drawing.Color.White
        Me.TSLab.Name = "TSLab"
        Me.TSLab.Size = New System.Drawing.Size(50, 39)
        Me.TSLab.Text = "Column"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 42)
        '
        'TSComb_col
        '
        Me.TSComb_col.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSComb_col.Items.AddRange(New Object() {"0.5", "1.0", "1.5", "2.0", "2.5", "3.0", "3.5", "4.0", "4.5", "5.0", "5.5", "6.0", "6.5", "7.0", "7.5", "8.0"})
        Me.TSComb_col.Name = "TSComb_col"
        Me.TSComb_col.Size = New System.Drawing.Size(75, 42)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 42)
        '
        'TSLEdition
        '
        Me.TSLEdition.ForeColor = System.Drawing.Color.White
        Me.TSLEdition.Name = "TSLEdition"
        Me.TSLEdition.Size = New System.Drawing.Size(48, 39)
        Me.TSLEdition.Text = "Edititon"
        '
        'TSCEdition
        '
        Me.TSCEdition.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCEdition.Name = "TSCEdition"
        Me.TSCEdition.Size = New System.Drawing.Size(100, 42)
        '
        'sepedition1
        '
        Me.sepedition1.Name = "sepedition1"
        Me.sepedition1.Size = New System.Drawing.Size(6, 42)
        '
        'sepEdition2
        '
        Me.sepEdition2.Name = "sepEdition2"
        Me.sepEdition2.Size = New System.Drawing.Size(6, 42)
        '
        'TSLPage
        '
        Me.TSLPage.ForeColor = System.Drawing.Color.White
        Me.TSLPage.Name = "TSLPage"
        Me.TSLPage.Size = New System.Drawing.Size(33, 39)
        Me.TSLPage.Text = "Page"
        '
        'TSCPagenno
        '
        Me.TSCPagenno.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCPagenno.Name = "TSCPagenno"
        Me.TSCPagenno.Size = New System.Drawing.Size(85, 42)
        '
        'sepPage1
        '
        Me.sepPage1.Name = "sepPage1"
        Me.sepPage1.Size = New System.Drawing.Size(6, 42)
        '
        'sepPage2
        '
        Me.sepPage2.Name = "sepPage2"
        Me.sepPage2.Size = New System.Drawing.Size(6, 42)
        '
        'TSScaner
        '
        Me.TSScaner.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSScaner.Image = CType(resources.GetObject("TSScaner.Image"), System.Drawing.Image)
        Me.TSScaner.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSScaner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSScaner.Name = "TSScaner"
        Me.TSScaner.Size = New System.Drawing.Size(34, 39)
        Me.TSScaner.Text = "Send"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 42)
        '
        'TSRefresh
        '
        Me.TSRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TSRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSRefresh.Image = CType(resources.GetObject("TSRefresh.Image"), System.Drawing.Image)
        Me.TSRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSRefresh.Name = "TSRefresh"
        Me.TSRefresh.Size = New System.Drawing.Size(39, 39)
        Me.TSRefresh.Text = "Refresh"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 42)
        '
        'PB_image
        '
        Me.PB_image.BackColor = System.Drawing.Color.Transparent
        Me.PB_image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_image.Location = New System.Drawing.Point(288, 50)
        Me.PB_image.Name = "PB_image"
        Me.PB_image.Size = New System.Drawing.Size(500, 326)
        Me.PB_image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_image.TabIndex = 0
        Me.PB_image.TabStop = False
        '
        'RTBCaption
        '
        Me.RTBCaption.Location = New System.Drawing.Point(288, 400)
        Me.RTBCaption.Name = "RTBCaption"
        Me.RTBCaption.ReadOnly = True
        Me.RTBCaption.Size = New System.Drawing.Size(500, 83)
        Me.RTBCaption.TabIndex = 1
        Me.RTBCaption.Text = ""
        Me.RTBCaption.Visible = False
        '
        'chkLanguage
        '
        Me.chkLanguage.AutoSize = True
        Me.chkLanguage.Checked = True
        Me.chkLanguage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLanguage.Location = New System.Drawing.Point(292, 379)
        Me.chkLanguage.Name = "chkLanguage"
        Me.chkLanguage.Size = New System.Drawing.Size(61, 17)
        Me.chkLanguage.TabIndex = 2
        Me.chkLanguage.Text = "Bengali"
        Me.chkLanguage.UseVisualStyleBackColor = True
        Me.chkLanguage.Visible = False
        '
        'dtfrom
        '
        Me.dtfrom.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfrom.CustomFormat = "yyyy/MM/dd"
        Me.dtfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtfrom.Location = New System.Drawing.Point(320, 9)
        Me.dtfrom.Name = "dtfrom"
        Me.dtfrom.Size = New System.Drawing.Size(101, 22)
        Me.dtfrom.TabIndex = 33
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1031, 519)
        Me.ShapeContainer1.TabIndex = 34
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderColor = System.Drawing.Color.Red
        Me.RectangleShape1.FillColor = System.Drawing.Color.Black
        Me.RectangleShape1.Location = New System.Drawing.Point(21, 125)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.SelectionColor = System.Drawing.Color.Red
        Me.RectangleShape1.Size = New System.Drawing.Size(114, 81)
        Me.RectangleShape1.Visible = False
        '
        'frmtoscanner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1031, 519)
        Me.Controls.Add(Me.dtfrom)
        Me.Controls.Add(Me.chkLanguage)
        Me.Controls.Add(Me.RTBCaption)
        Me.Controls.Add(Me.PB_image)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "frmtoscanner"
        Me.Text = "Image"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PB_image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSCrop As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSLab As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSComb_col As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSScaner As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepEdition2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sepedition1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSColor As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TSPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSCEdition As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents sepPage1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents sepPage2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSCPagenno As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents PB_image As System.Windows.Forms.PictureBox
    Friend WithEvents RTBCaption As System.Windows.Forms.RichTextBox
    Friend WithEvents TSLabColor As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSLEdition As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSLPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents chkLanguage As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripdate As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dtfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
End Class
