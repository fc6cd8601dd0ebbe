' Lays out the picture metadata form and switches its modes: it arranges the metadata label and
' text box pairs in proportion to the width of splitPicview.Panel1, swaps control captions between
' two caption XML files, and toggles between the picture toolbar with its caption panel and the
' story toolbar. The grid click handler looks up the clicked photo's desk code in the database
' before it toggles the row's checkbox. addcaptiontoolbar and setpicturemetadata both size
' Pnl_capchange from txtcaption.Width, and showstorytools hides that panel again. Every member
' catches its own exceptions, shows them in a message box and writes them through
' getfunction.createLogFile.
Imports System.Data
Imports System.Xml
Partial Public Class frmImage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a two-column grid in which each label takes 22% and each text box 28% of Panel1
    ''' width, and each row's Top is the previous row's Top plus Height plus 1. With a width of 400,
    ''' the label is 88 wide at Left 1 and the text box is 112 wide at Left 90, so the right-hand
    ''' label starts at 203 and its text box at 292.
    ''' </summary>
    Private Function setpicturemetadata()
        Try
            ' The splitter distance is set first, and every width below is then read from Panel1.
            splitPicview.SplitterDistance = 325
            DataGridViewPicture.Height = splitPicview.Height + TrackBar2.Height
            ToolStrip1.Width = DataGridViewPicture.Width + lefttreeview.Width

            lblpersonality.Top = 0
            lblpersonality.Left = 1
            ' Integer width properties take the Double result of "/" by rounding, so an odd panel
            ' width still yields whole pixel sizes.
            lblpersonality.Width = (splitPicview.Panel1.Width * 22 / 100)
            txtpersonality.Top = lblpersonality.Top
            txtpersonality.Height = lblpersonality.Height
            txtpersonality.Left = lblpersonality.Left + lblpersonality.Width + 1
            txtpersonality.Width = (splitPicview.Panel1.Width * 28 / 100)
            lblphotographer.Top = lblpersonality.Top
            lblphotographer.Left = txtpersonality.Width + txtpersonality.Left + 1

            lblphotographer.Width = (splitPicview.Panel1.Width * 22 / 100)
            txtphotographer.Top = txtpersonality.Top
            txtphotographer.Height = lblphotographer.Height
            txtphotographer.Left = lblphotographer.Width + lblphotographer.Left + 1
            txtphotographer.Width = (splitPicview.Panel1.Width * 28 / 100)

            lblpublishdate.Top = lblpersonality.Height + lblpersonality.Top + 1
            lblpublishdate.Left = lblpersonality.Left
            lblpublishdate.Width = lblpersonality.Width
            txtpublishdate.Top = lblpublishdate.Top
            txtpublishdate.Height = lblpublishdate.Height
            txtpublishdate.Left = txtpersonality.Left
            txtpublishdate.Width = txtpersonality.Width
            lblcopyright.Top = lblpublishdate.Top
            lblcopyright.Left = txtpublishdate.Left + txtpublishdate.Width + 1
            lblcopyright.Width = lblphotographer.Width
            txtcopyright.Top = txtpublishdate.Top
            txtcopyright.Height = lblcopyright.Height
            txtcopyright.Left = txtphotographer.Left
            txtcopyright.Width = txtphotographer.Width
            lblcity.Top = lblpublishdate.Top + lblpublishdate.Height + 1
            lblcity.Left = lblpublishdate.Left
            lblcity.Width = lblpublishdate.Width
            txtcity.Top = txtpublishdate.Height + txtpublishdate.Top + 1
            txtcity.Left = txtpublishdate.Left
            txtcity.Width = txtpublishdate.Width
            ' From here each right-column row stacks on the label above it, and the text box goes
            ' one pixel below its own label's Top rather than level with it.
            lblcountry.Top = lblcopyright.Height + lblcopyright.Top
            lblcountry.Left = txtcity.Left + txtcity.Width + 1
            lblcountry.Width = lblcopyright.Width
            txtcountry.Top = lblcountry.Top + 1
            txtcountry.Left = lblcountry.Left + lblcountry.Width + 1
            txtcountry.Width = txtcopyright.Width
            lblfilesize.Top = lblcity.Top + lblcity.Height + 1
            lblfilesize.Left = lblcity.Left
            lblfilesize.Width = lblcity.Width
            txtfilesize.Top = txtcity.Height + txtcity.Top + 1
            txtfilesize.Left = txtcity.Left
            txtfilesize.Width = txtcity.Width
            lblsource1.Top = lblcountry.Height + lblcountry.Top + 1
            lblsource1.Left = txtfilesize.Left + txtfilesize.Width + 1
            lblsource1.Width = lblcountry.Width
            txtsource1.Top = lblsource1.Top + 1
            txtsource1.Left = lblcountry.Left + lblcountry.Width + 1
            txtsource1.Width = txtcountry.Width

            lbledition.Top = lblfilesize.Top + lblfilesize.Height + 1
            lbledition.Left = lblfilesize.Left
            lbledition.Width = lblfilesize.Width
            txtedition.Top = txtfilesize.Height + txtfilesize.Top + 1
            txtedition.Left = txtfilesize.Left
            txtedition.Width = txtfilesize.Width
            lblpage.Top = lblsource1.Height + lblsource1.Top + 1
            lblpage.Left = txtedition.Left + txtedition.Width + 1
            lblpage.Width = lblsource1.Width
            txtpage.Top = lblpage.Top + 1
            txtpage.Left = lblsource1.Left + lblsource1.Width + 1
            txtpage.Width = txtsource1.Width
            ' The file name and caption rows span the whole panel, less one pixel, with each label
            ' stacked above its text box instead of beside it.
            lblfilename.Top = lbledition.Top + lbledition.Height + 1
            lblfilename.Left = lbledition.Left
            lblfilename.Width = splitPicview.Panel1.Width - 1
            txtfilename.Top = lblfilename.Top + lblfilename.Height + 1
            txtfilename.Left = lblfilename.Left
            txtfilename.Width = splitPicview.Panel1.Width - 1
            lblcaption.Top = txtfilename.Top + txtfilename.Height + 1
            lblcaption.Left = lblfilename.Left
            lblcaption.Width = splitPicview.Panel1.Width - 1
            txtcaption.Top = lblcaption.Top + lblcaption.Height + 1
            txtcaption.Left = lblcaption.Left
            txtcaption.Width = splitPicview.Panel1.Width - 1
            ' Keeps the caption toolbar panel as wide as the caption box, matching the width
            ' addcaptiontoolbar gives it.
            Pnl_capchange.Width = txtcaption.Width
        Catch ex As Exception
            MsgBox("setpicturemetadata," + ex.Message)
            getfunction.createLogFile("setpicturemetadata :" + ex.Message)
        End Try
    End Function


    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The caption file is chosen by its numeric prefix: this handler loads the file
            ' starting with 2, and the Hindi handler loads the one starting with 1.
            fillLanuageOfControls("2Controlcaption.xml")
        Catch ex As Exception
            MsgBox("EnglishToolStripMenuItem_Click," + ex.Message)
            getfunction.createLogFile("EnglishToolStripMenuItem_Click :" + ex.Message)
        End Try
    End Sub

    Private Sub HindiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            fillLanuageOfControls("1Controlcaption.xml")
        Catch ex As Exception
            MsgBox("HindiToolStripMenuItem_Click," + ex.Message)
            getfunction.createLogFile("HindiToolStripMenuItem_Click :" + ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Docks the caption toolbar at the bottom of Panel1 and lays its three buttons left to right
    ''' with 5-pixel gaps, starting at half the caption width. A width of 399 gives 199.5, which
    ''' becomes 200 when assigned to Left.
    ''' </summary>
    Public Function addcaptiontoolbar()
        Try
            Pnl_capchange.Dock = DockStyle.Bottom
            Pnl_capchange.BackColor = Color.DodgerBlue
            Pnl_capchange.Visible = True
            btn_history.Left = txtcaption.Width / 2
            Btn_Ccaption.Left = btn_history.Left + btn_history.Width + 5
            Btn_cap_save.Left = Btn_Ccaption.Left + Btn_Ccaption.Width + 5
            Pnl_capchange.Width = txtcaption.Width
            ' Adding the panel here makes Panel1 its parent, so it docks to the bottom of that
            ' panel.
            splitPicview.Panel1.Controls.Add(Pnl_capchange)
        Catch ex As Exception
            MsgBox("addcaptiontoolbar :" + ex.Message)
            getfunction.createLogFile("addcaptiontoolbar :" + ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Shows the picture tools and pins Splitertoobar to a 30-pixel height with its splitter at 30.
    ''' The minimum sizes are set before the distance so that 30 is checked against them.
    ''' </summary>
    Public Function ShowPicturetools()
        Try
            Spliterpicturestools.Visible = True
            Splitertoobar.Panel1MinSize = 15
            Splitertoobar.Panel2MinSize = 15
            Splitertoobar.SplitterDistance = 30
            ' The string "30" is converted implicitly to the integer Height.
            Splitertoobar.Height = "30"
        Catch ex As Exception
            MsgBox("ShowPicturetools," + ex.Message)
            getfunction.createLogFile("ShowPicturetools :" + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Order matters here: the picture split is hidden and the story toolbars are shown before
    ''' fillpictures refills the view with an empty argument.
    ''' </summary>
    Public Function ShowStorySplit()
        Try
            SplitPicture.Visible = False
            showstorytools()
            fillpictures("")
        Catch ex As Exception
            MsgBox("ShowStorySplit," + ex.Message)
            getfunction.createLogFile("ShowStorySplit :" + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Reverses ShowPicturetools and addcaptiontoolbar by showing the story toolbar splitter and
    ''' hiding both the picture tools and the caption panel.
    ''' </summary>
    Public Function showstorytools()
        Try
            Splitertoobar.Visible = True
            Spliterpicturestools.Visible = False
            Pnl_capchange.Visible = False
        Catch ex As Exception
            MsgBox("showstorytools," + ex.Message)
            getfunction.createLogFile("showstorytools :" + ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Finds the clicked row, reads its file path from column 8, and fetches the photo's desk code
    ''' for the chosen date range. If that code differs from the user's desk, and the centre is not
    ''' agency, it stops with a message; otherwise it flips the checkbox in column 0.
    ''' </summary>
    Private Sub DataGridViewPicture_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPicture.CellContentClick

        Try
            Dim templateid As Integer

            Dim status, ROWS, filename, query As String
            Dim ds As DataSet

            ' When several cells are selected, the last one enumerated decides the row. ROWS is a
            ' string holding the index.
            For Each dd As DataGridViewCell In DataGridViewPicture.SelectedCells
                ROWS = dd.RowIndex
            Next

            ' If no cell is selected, ROWS stays Nothing and filename is never assigned.
            If ROWS = Nothing Then

            Else
                filename = DataGridViewPicture.Rows(ROWS).Cells(8).Value
            End If
            If DataGridViewPicture.RowCount > 0 Then
                ' Both bounds are text dates in yyyy/MM/dd form with definetime appended. The
                ' query compares them with inclusive >= and <=, like the grid query.
                datefrom = DTPpicturefromdate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
                enddate = DTPpicturetodate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) + definetime
                Dim photodate As DateTime
                If DataGridViewPicture.RowCount > 0 Then
                    ' The "sql" database calls the dbo-qualified getphotohead function, and only
                    ' the agency centre reads photoinfo_agency. Single quotes in the file path are
                    ' doubled so they stay inside the string literal.
                    If db_name = "sql" Then

                        If (LCase(cmdcenter.Text) = "agency") Then
                            query = "Select dbo.getphotohead(filepath,'" & datefrom & "','" & enddate & "','" & usercentercode & "') as Status,deskcode,photodate,ISNULL(CAPTION,'') as CAPTION from photoinfo_agency where filepath='" & Replace(filename, "'", "''") & "'and photodate>='" & datefrom & "' and photodate<='" & enddate & "'"
                        Else

                            query = "Select dbo.getphotohead(filepath,'" & datefrom & "','" & enddate & "','" & usercentercode & "') as Status,deskcode,photodate,ISNULL(CAPTION,'') as CAPTION from photoinfo where filepath='" & Replace(filename, "'", "''") & "'and photodate>='" & datefrom & "' and photodate<='" & enddate & "'"
                        End If
                    Else
                        query = "Select getphotohead(filepath,'" & datefrom & "','" & enddate & "','" & usercentercode & "') as Status,deskcode,photodate,ISNULL(CAPTION,'') as CAPTION from photoinfo where filepath='" & Replace(filename, "'", "''") & "'and photodate>='" & datefrom & "' and photodate<='" & enddate & "'"
                    End If
                    query = convertquery.changequery(query)
                    ' The text built above goes through convertquery.changequery before conn runs
                    ' it.
                    ds = conn.getqueryresult(query)
                    ' Only the first returned row is read, with column 1 as the desk code and
                    ' column 2 as the photo date. If no row comes back, templateid stays 0.
                    If ds.Tables(0).Rows.Count > 0 Then
                        templateid = ds.Tables(0).Rows(0).Item(1).ToString
                        photodate = ds.Tables(0).Rows(0).Item(2).ToString
                        status = photodate.ToString("yyyy/MM/dd HH:mm:ss")
                    End If
                    ' userdeskcode is converted to Double for the comparison. For example, no
                    ' matching row (templateid 0) against a desk code of "5" shows the message and
                    ' leaves the checkbox unchanged.
                    If (templateid <> CDbl(userdeskcode)) And (Not (LCase(cmdcenter.Text) = "agency")) Then
                        MsgBox("This picture does not belong to your desk. Switch the desk to transfer this picture", MsgBoxStyle.Information, "Galvevo")
                        Exit Sub
                    End If

                End If

                ' The checkbox flips only when the column 0 cell of that row is among the selected
                ' cells, so clicks on other columns still run the desk check but change nothing.
                If DataGridViewPicture.Rows(ROWS).Cells(0).Selected Then
                    If DataGridViewPicture.Rows(ROWS).Cells(0).Value = True Then
                        DataGridViewPicture.Rows(ROWS).Cells(0).Value = False
                    Else
                        DataGridViewPicture.Rows(ROWS).Cells(0).Value = True
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("DataGridViewPicture_CellContentClick," + ex.Message)
            getfunction.createLogFile("DataGridViewPicture_CellContentClick :" + ex.Message)
        End Try

    End Sub


End Class
