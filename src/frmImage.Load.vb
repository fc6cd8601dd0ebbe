' Prepares an image-management form on Load. It writes an edition XML, reads the thumbnail sizes
' and the user's font size into shared Module1 settings, sets a colour palette, lays out the
' bottom bar, and fills the date range, tools and picture groups. Captions of menus, grid headers
' and tool strip items can be replaced with text from an XML file under the startup path, matched
' by a normalised control name. Grid column widths can be saved as a comma list per employee and
' cavar code. Each routine catches its own exceptions, shows them in a message box and writes them
' to the log through Module1.getfunction.
Imports System.IO.MemoryStream
Imports System.Drawing.Image
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Data
Imports System.Math
Imports System.Security.Cryptography
Imports System.Data.SqlClient

Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

#Region "Variable Decleration "
    Private Sub Image_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    Private Sub Image_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    ''' <summary>
    ''' Form-level data set; the local ds declared inside the Load handler hides it there.
    ''' </summary>
    Dim ds As DataSet = New DataSet

    Dim clsfuc As New functionclass
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs every setup step inside one Try, so the first exception skips all later steps,
    ''' including the date range and picture groups. The message names this handler and is also
    ''' logged.
    ''' </summary>
    Private Sub Deshinchargeform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Lets the picture grid accept drag-and-drop.
        DataGridViewPicture.AllowDrop = True
        Dim objxml As New clsXML
        Dim cls As clsReadXML
        Dim dr As DataSet

        Try
            objxml.CreateXmlAllEdition(System.Windows.Forms.Application.StartupPath & Module1.filepathspretor & "AllEdition.xml")
            ' Both sizes are read from the application settings as strings and kept as strings in
            ' Module1.
            Module1.Thumbviewheightsize = CStr(Module1.configurationAppSettings.GetValue("Thumbviewheightsize", GetType(String)))
            Module1.Thumbviewwidthsize = CStr(Module1.configurationAppSettings.GetValue("Thumbviewwidthsize", GetType(String)))

            ' The palette is given as RGB triples and stored in Module1 before the background and
            ' control colour routines below are called.
            Module1.bg = Color.FromArgb(227, 236, 249)
            Module1.controlcolor = Color.FromArgb(84, 149, 249)
            Module1.lightcolor = Color.FromArgb(197, 220, 252)
            Module1.selectgridcolor = Color.FromArgb(197, 220, 252)
            Module1.selectrowcolor = Color.FromArgb(255, 255, 192)
            Module1.gridcolor = Color.FromArgb(254, 254, 254)

            ' Right-aligns the picture 20 pixels inside the bottom bar. Label2 goes one picture
            ' width plus 2 pixels left of the picture's left edge, and Label1 is indented 20
            ' pixels from the bar's left edge.
            PictureBox1.Left = Panelbottombar.Right - PictureBox1.Width - 20
            Label2.Left = PictureBox1.Left - PictureBox1.Width - 2
            Label1.Left = Panelbottombar.Left + 20
            removebackground()
            backcol()
            controlbackground()
            Module1.getfunction.createdir()
            Splitertoobar.Panel1.AutoScroll = False
            buttomimage()

            Dim dset As New DataSet()
            Me.Text = ""
            cls = New clsReadXML
            Dim dest As String

            dset = Module1.conn.getqueryresult("select description from desks where deskcode='" & Replace(Module1.deskcod, "'", "''") & "' and centercode='" & Replace(Module1.usercentercode, "'", "''") & "' and publicationcode='" & Replace(publicationcode, "'", "''") & "'")
            If dset.Tables(0).Rows.Count > 0 Then
                dest = dset.Tables(0).Rows(0).ItemArray(0).ToString
            End If

            dest = cls.readXML(System.Windows.Forms.Application.StartupPath & Module1.filepathspretor & "desks.xml", "Deskcode", "Description", deskcod)

            Me.Text = "Galvevo Photo Manager"
            Module1.specialfont = "Mangal"

            Call Fill_DateTime(Module1.definetime1)

            Dim dsuserpref As DataSet = New DataSet
            ' Apostrophes in the employee code are doubled so the value stays inside the SQL
            ' string literal; the other queries here use the same Replace.
            Dim query As String = "select font_size from user_preference where employeecode='" & Replace(Module1.Empcode, "'", "''") & "'"
            dsuserpref = Module1.conn.getqueryresult(query)

            ' Falls back to "14" both when the employee has no preference row and when font_size
            ' is NULL.
            If dsuserpref.Tables(0).Rows.Count > 0 Then
                If IsDBNull(dsuserpref.Tables(0).Rows(0).ItemArray(0)) = True Then
                    Module1.myfontsize_pref = "14"
                Else
                    Module1.myfontsize_pref = dsuserpref.Tables(0).Rows(0).ItemArray(0).ToString
                End If
            Else
                Module1.myfontsize_pref = "14"
            End If

            Gridmouseclick = True

            Dim ds As DataSet = New DataSet
            Dim dswordsize As DataSet = New DataSet
            Dim query1 As String = ""
            lefttreeview.ImageList = ImageList1
            dswordsize = Nothing
            ds = Nothing
            ' With no tree nodes, the tree pane is collapsed to a splitter distance of 2 pixels.
            If lefttreeview.Nodes.Count = 0 Then
                Splittreeview.SplitterDistance = 2
            End If

            Call fillLanuageOfControls("2Controlcaption.xml")
            Call fillColorOfControls()

            Call fillPictureTools()
            Call ShowPictureGroup()
        Catch ex As Exception
            MsgBox("Deshinchargeform_Load " & ex.Message)
            Module1.getfunction.createLogFile("Deshinchargeform_Load :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Picks a one-day window around the release hour: before Relese_time the range runs from
    ''' yesterday to today, and from that hour on it runs from today to tomorrow. Example: with 18
    ''' at 10:00 on the 5th the range is the 4th to the 5th; at 19:00 it is the 5th to the 6th. Both
    ''' ends are formatted with dformat1 followed by definetime before assignment.
    ''' </summary>
    Public Sub Fill_DateTime(ByVal Relese_time As Integer)
        Try

            If Hour(TimeOfDay) < Relese_time Then
                Me.DTPpicturetodate.Value = Format(System.DateTime.Today, dformat1 & definetime)
                Me.DTPpicturefromdate.Value = Format(System.DateTime.Today.AddDays(-1), dformat1 & definetime)
            Else
                Me.DTPpicturetodate.Value = Format(System.DateTime.Today.AddDays(1), dformat1 & definetime)
                Me.DTPpicturefromdate.Value = Format(System.DateTime.Today, dformat1 & definetime)
            End If

        Catch ex As Exception
            MsgBox("Fill_DateTime :" & ex.Message)
            Module1.getfunction.createLogFile("Fill_DateTime :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same release-hour rule as Fill_DateTime, shifted one day back: before the hour the
    ''' range is two days ago to yesterday, and from the hour on it is yesterday to today.
    ''' </summary>
    Public Sub Fill_DateTime_Archive(ByVal Relese_time As Integer)
        Try

            If Hour(TimeOfDay) < Relese_time Then
                Me.DTPpicturefromdate.Value = Format(System.DateTime.Today.AddDays(-2), dformat1 & definetime)
                Me.DTPpicturetodate.Value = Format(System.DateTime.Today.AddDays(-1), dformat1 & definetime)
            Else
                Me.DTPpicturefromdate.Value = Format(System.DateTime.Today.AddDays(-1), dformat1 & definetime)
                Me.DTPpicturetodate.Value = Format(System.DateTime.Today, dformat1 & definetime)
            End If

        Catch ex As Exception
            MsgBox("Fill_DateTime_Archive :" & ex.Message)
            Module1.getfunction.createLogFile("Fill_DateTime_Archive :" & ex.Message)
        End Try
    End Sub

    Public Sub fillLanuageOfControls(ByVal fileName As String)
        Try

        Catch ex As Exception
            MsgBox("fillLanuageOfControls " & ex.Message)
            Module1.getfunction.createLogFile("fillLanuageOfControls :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the caption XML into a data set and scans every row of every table. The first row
    ''' whose controlName equals the normalised menu text replaces the text, and Exit Try leaves
    ''' both loops at once.
    ''' </summary>
    Private Sub changeCaptionMenu(ByVal aa As ToolStripMenuItem, ByVal filename As String)
        Dim j As Integer
        Dim ds As New DataSet
        Try
            ds.ReadXml(Application.StartupPath & filepathspretor & filename)
            If ds.Tables.Count <> 0 Then
                For i = 0 To ds.Tables.Count - 1
                    If ds.Tables(i).Rows.Count <> 0 Then
                        For j = 0 To ds.Tables(i).Rows.Count - 1
                            ' Normalising removes "&" mnemonics and the substrings txt, lbl and
                            ' btn, turns double spaces into single ones, then upper-cases and
                            ' trims, so "&Save" becomes "SAVE". Only the menu side is trimmed, so
                            ' a controlName stored with surrounding blanks never matches.
                            If ds.Tables(i).Rows(j).Item("controlName").ToString.ToUpper = Replace(Replace(Replace(Replace(Replace(aa.Text, "&", ""), "txt", ""), "lbl", ""), "btn", ""), "  ", " ").ToUpper.Trim Then
                                aa.Text = ds.Tables(i).Rows(j).Item("Text").ToString
                                Exit Try
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("changeCaptionMenu " & ex.Message)
            Module1.getfunction.createLogFile("changeCaptionMenu :" & ex.Message)
        End Try
    End Sub

    Public Sub fillColorOfControls()

    End Sub


    ''' <summary>
    ''' Does the same lookup as changeCaptionMenu, applied to a grid column's HeaderText instead of
    ''' menu text.
    ''' </summary>
    Private Sub changeCaptionGridHeader(ByVal aa As DataGridViewColumn, ByVal filename As String)
        Dim j As Integer
        Dim ds As New DataSet
        Try
            ds.ReadXml(Application.StartupPath & filepathspretor & filename)
            If ds.Tables.Count <> 0 Then
                For i = 0 To ds.Tables.Count - 1
                    If ds.Tables(i).Rows.Count <> 0 Then
                        For j = 0 To ds.Tables(i).Rows.Count - 1
                            If ds.Tables(i).Rows(j).Item("controlName").ToString.ToUpper = Replace(Replace(Replace(Replace(Replace(aa.HeaderText, "&", ""), "txt", ""), "lbl", ""), "btn", ""), "  ", " ").ToUpper.Trim Then
                                aa.HeaderText = ds.Tables(i).Rows(j).Item("Text").ToString
                                Exit Try
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("ChangeCaptionGridheader " & ex.Message)
            Module1.getfunction.createLogFile("ChangeCaptionGridheader :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same lookup as changeCaptionMenu for tool strip items, with guards. A missing item,
    ''' or an item whose text is Nothing, returns at once; blank text leaves the loops without
    ''' reading further rows.
    ''' </summary>
    Private Sub changeCaptionToolStrip(ByVal aa As ToolStripItem, ByVal filename As String)
        Dim j As Integer
        Dim ds As New DataSet
        If aa Is Nothing Then Return
        Try
            ds.ReadXml(Application.StartupPath & filepathspretor & filename)
            If ds.Tables.Count <> 0 Then
                For i = 0 To ds.Tables.Count - 1
                    If ds.Tables(i).Rows.Count <> 0 Then
                        For j = 0 To ds.Tables(i).Rows.Count - 1
                            If aa.Text Is Nothing Then
                                Return
                            Else
                                If aa.Text.Trim <> "" Then

                                    If ds.Tables(i).Rows(j).Item("controlName").ToString.ToUpper = Replace(Replace(Replace(Replace(Replace(aa.Text, "&", ""), "txt", ""), "lbl", ""), "btn", ""), "  ", " ").ToUpper.Trim Then
                                        aa.Text = ds.Tables(i).Rows(j).Item("Text").ToString
                                        Exit Try
                                    End If
                                Else
                                    Exit Try
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("changeCaptionToolStrip " & ex.Message)
            Module1.getfunction.createLogFile("changeCaptionToolStrip :" & ex.Message)
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim exit_msg As String
        Try
            exit_msg = MsgBox("Do you want to exit GalveVo?", MsgBoxStyle.YesNo, "Galvevo")
            ' Only Yes calls exitcms; any other answer returns without further action.
            If exit_msg = vbYes Then
                Module1.getfunction.exitcms()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("ExitToolStripMenuItem_Click " & ex.Message)
            Module1.getfunction.createLogFile("ExitToolStripMenuItem_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a comma list of column widths and stores it in gridprep under the current employee
    ''' and cavar code.
    ''' </summary>
    Public Function setgridvaluesindatabase()
        Dim dgv As DataGridView
        Dim retstr As String
        retstr = ""
        Dim i As Integer

        Try
            For i = 0 To dgv.Columns.Count - 1
                retstr = retstr & dgv.Columns.Item(i).Width & ","
                ' Rewrites ",100," to ",0," on the growing string after each column is appended. A
                ' 100 only matches with a comma before it, so the first column's width is kept as
                ' is. Example: widths 50, 100, 80 give "50,0,80,".
                retstr = Replace(retstr, ",100,", ",0,")
            Next
            'set the width
            retstr = Replace(retstr, ",", " ")
            retstr = Trim(retstr)
            retstr = Replace(retstr, " ", ",")

            ' Lists of three characters or fewer, such as a single width "80", are not saved. The
            ' delete before the insert removes earlier rows for the same employee and cavar pair,
            ' so a successful save leaves one row.
            If Len(retstr) > 3 Then
                Module1.conn.executenonquery1("delete from gridprep where EMPLOYEECODE='" & Replace(Module1.Empcode, "'", "''") & "' and cavar='" & Replace(Module1.cavarcode, "'", "''") & "'")
                Module1.conn.executenonquery1("insert into gridprep values('" & Replace(Module1.Empcode, "'", "''") & "','" & Replace(Module1.cavarcode, "'", "''") & "','" & retstr & "')")
            End If
        Catch ex As Exception
            MsgBox("setgridvaluesindatabase " & ex.Message)
            Module1.getfunction.createLogFile("setgridvaluesindatabase :" & ex.Message)
        End Try
    End Function


End Class
