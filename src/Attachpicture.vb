' Lists the pictures attached to the current story, previews one and detaches it. fillstypic
' queries storypictures by storycode and fills three parallel lists: the visible lstPicname gets
' file names, and two hidden ListBoxes get the stored path and the caption at the same index.
' Selecting a name uses that index to load a large preview and show its caption. Removing a
' picture clears its story link and photo headline, logs the change and reloads. The list
' refreshes on load and on each activation while storycode is set, so pictures attached in the
' browse window appear when focus returns.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports UNOLibs.Net
Imports System.Data.SqlClient

Public Class Attachpicture
    Public picturepath As String
    ''' <summary>
    ''' Item i holds the raw processimagepath of row i, matching lstPicname item i; preview and
    ''' removal read paths from here.
    ''' </summary>
    Dim attachpicpath As New ListBox
    ''' <summary>
    ''' Item i holds the caption of row i, indexed like attachpicpath.
    ''' </summary>
    Dim piccaption As New ListBox

    Private Sub Btnbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnbrowse.Click
        Try
            attachPictoStory.Show()
        Catch ex As Exception
            MsgBox("Attachpicture_Btnbrowse_Click :" & ex.Message)
            getfunction.createLogFile("Attachpicture_Btnbrowse_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub Attachpicture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The shared background image is applied only when one is set; otherwise the designer
            ' background stays.
            If col IsNot Nothing Then
                Me.BackgroundImage = col
            End If
            fillstypic()
        Catch ex As Exception
            MsgBox("Attachpicture_Load :" & ex.Message)
            getfunction.createLogFile("Attachpicture_Load :" & ex.Message)
        End Try
    End Sub
    Private Sub Attachpicture_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If storycode IsNot Nothing Then
                fillstypic()
            End If
        Catch ex As Exception
            MsgBox("Attachpicture_Activated :" & ex.Message)
            getfunction.createLogFile("Attachpicture_Activated :" & ex.Message)
        End Try
    End Sub


    Function fillstypic() As Boolean

        Dim rowcount As Integer
        Dim pdstorydraft As New DataSet
        Dim pstrsqlselect4 As String

        Try
            ' All three lists are cleared together so their indexes stay aligned.
            lstPicname.Items.Clear()
            attachpicpath.Items.Clear()
            piccaption.Items.Clear()
            txtcaption.Text = ""
            Pbattachpic.ImageLocation = ""
            Pbattachpic.ImageLocation = ("")
            ' Single quotes are doubled so a code such as A'1 becomes A''1 and stays one SQL
            ' literal.
            pstrsqlselect4 = "select caption,processimagepath from storypictures where storycode='" & Replace(storycode, "'", "''") & "'"
            pstrsqlselect4 = convertquery.changequery(pstrsqlselect4)
            pdstorydraft = conn.getqueryresult(pstrsqlselect4)
            If pdstorydraft.Tables(0).Rows.Count > 0 Then
                For rowcount = 0 To pdstorydraft.Tables(0).Rows.Count - 1
                    ' Only the file name is shown, so a path ending \x\pic1.jpg appears as
                    ' pic1.jpg; each row is added to all three lists in the same order.
                    lstPicname.Items.Add(System.IO.Path.GetFileName(changepath.pathchnage(pdstorydraft.Tables(0).Rows(rowcount)("processimagepath").ToString)))
                    attachpicpath.Items.Add(pdstorydraft.Tables(0).Rows(rowcount)("processimagepath"))
                    piccaption.Items.Add(pdstorydraft.Tables(0).Rows(rowcount)("caption"))
                Next
                ' The first row's caption is shown even though no item is selected yet.
                txtcaption.Text = pdstorydraft.Tables(0).Rows(0)("caption").ToString
                pdstorydraft.Dispose()
                ' Remove is enabled only when at least one picture is attached.
                Cmdremovepic.Enabled = True
            Else
                Cmdremovepic.Enabled = False
            End If
        Catch ex As Exception
            MsgBox("Attachpicture_fillstypic :" & ex.Message)
            getfunction.createLogFile("Attachpicture_fillstypic :" & ex.Message)
        End Try
    End Function
    Private Sub lstPicname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPicname.SelectedIndexChanged
        Dim positionofitem As Integer
        Dim pathname() As String
        Dim pathchanger As String
        Dim obj As Scripting.FileSystemObject
        obj = New Scripting.FileSystemObject
        Try
            positionofitem = lstPicname.SelectedIndex
            ' With no selection (-1, as after a reload) the first item is used; if the lists are
            ' empty, Items(0) throws and the catch reports it.
            If positionofitem < 0 Then
                positionofitem = 0
            End If
            pathname = Split(attachpicpath.Items(positionofitem), "\")
            Dim filenamewithext As String = obj.GetExtensionName(attachpicpath.Items(positionofitem))
            pathchanger = attachpicpath.Items(positionofitem).ToString.ToUpper
            ' Upper-casing makes the match case-insensitive, so \centerstories\a.jpg becomes
            ' \PICTURES\LARGE\A.JPG, pointing at the large copy.
            Dim path As String = pathchanger.Replace("\CENTERSTORIES", "\PICTURES\LARGE")
            ' LoadAsync keeps the form responsive while the image loads; Zoom keeps its aspect
            ' ratio.
            Pbattachpic.LoadAsync(changepath.pathchnage(changepath.Add_ServerName(path)))
            Pbattachpic.SizeMode = PictureBoxSizeMode.Zoom
            txtcaption.Text = piccaption.Items(positionofitem).ToString
        Catch ex As Exception
            MsgBox("Attachpicture_lstPicname_SelectedIndexChanged :" & ex.Message)
            getfunction.createLogFile("Attachpicture_lstPicname_SelectedIndexChanged :" & ex.Message)
        End Try
    End Sub

    Private Sub Cmdremovepic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmdremovepic.Click
        Try
            Dim pstrupdate As String
            Dim lstmentioner As Integer
            lstmentioner = lstPicname.SelectedIndex
            ' Removal requires an explicit selection, unlike the preview's fallback to the first
            ' item.
            If lstmentioner < 0 Then
                MsgBox("Select picture from list first", MsgBoxStyle.Exclamation, "Galvevo")
                Exit Sub
            End If
            Dim safepath As String = attachpicpath.Items(lstmentioner).ToString.Replace("'", "''")
            ' The row is detached by blanking storycode, not deleted, matched first on
            ' processimagepath and then on the path column.
            pstrupdate = "update storypictures set storycode='' where processimagepath='" & safepath & "'"
            conn.executenonquery1(pstrupdate)
            pstrupdate = "update storypictures set storycode='' where path='" & safepath & "'"
            conn.executenonquery1(pstrupdate)
            pstrupdate = "update photoinfo set headline=null where filepath='" & safepath & "'"
            conn.executenonquery1(pstrupdate)
            ' The headline is also cleared for the \CENTERSTORIES form of the same path.
            pstrupdate = "update photoinfo set headline=null where filepath='" & attachpicpath.Items(lstmentioner).ToString.ToUpper.Replace("\PROCESSEDIMAGE", "\CENTERSTORIES").Replace("'", "''") & "'"
            conn.executenonquery1(pstrupdate)
            Dim logmessage As String = "-> Picture remove from story attachment by : " & EmployeeName & " at :" & Now
            ' The log is keyed by the CENTERSTORIES path; CompareMethod.Text makes the replace
            ' case-insensitive, and count -1 replaces every occurrence.
            getfunction.photolog(Replace(attachpicpath.Items(lstmentioner), "PROCESSEDIMAGE", "CENTERSTORIES", 1, -1, CompareMethod.Text), logmessage)
            ' Reloading realigns the lists and disables Remove once none remain.
            fillstypic()
        Catch ex As Exception
            MsgBox("Attachpicture_Cmdremovepic_Click :" & ex.Message)
            getfunction.createLogFile("Attachpicture_Cmdremovepic_Click :" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form, as Button1 does.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub RectangleShape2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleShape2.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
