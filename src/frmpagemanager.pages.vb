Imports System.IO

''' <summary>
''' Centre and edition lists and the page / advertisement thumbnail sets of the page manager
''' (called from frmpagemanager_Load, Cmb_center, cmbeditions and the Ok button).
''' </summary>
Partial Public Class frmpagemanager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The centre combo is shown only to users with the 'Eg' right (the centres they may preview);
    ''' other users see their own centre only.
    ''' </summary>
    Private Sub CheckOtherCenterPermission()
        Dim ds As DataSet
        ds = conn.getqueryresult("select criteria from userpermissions where permissioncode='Eg' and employeecode=@p0", Empcode)
        If ds.Tables(0).Rows.Count > 0 Then
            Cmb_center.Visible = True
            lblcenter_preview.Visible = True
        Else
            Cmb_center.Visible = False
            lblcenter_preview.Visible = False
        End If
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Fills Cmb_center with the printing centres of the 'Eg' criteria list ("~"-separated), or
    ''' with the user's own centre, and selects the first one.
    ''' </summary>
    Private Sub fill_center()
        Dim ds, ds1 As DataSet
        Dim codes() As String
        Dim i As Integer
        Cmb_center.Items.Clear()
        cmbeditions.Items.Clear()
        ds = conn.getqueryresult("select criteria from userpermissions where permissioncode='Eg' and employeecode=@p0", Empcode)
        If ds.Tables(0).Rows.Count > 0 Then
            codes = Split(ds.Tables(0).Rows(0).Item(0).ToString, "~")
            For i = 0 To UBound(codes)
                ds1 = conn.getqueryresult("select description from centers where isprintingcenter='1' and centercode=@p0", codes(i))
                If ds1.Tables(0).Rows.Count > 0 Then
                    Cmb_center.Items.Add(ds1.Tables(0).Rows(0).Item(0).ToString)
                End If
                ds1.Dispose()
            Next
        Else
            ds1 = conn.getqueryresult("select description from centers where centercode=@p0", usercentercode)
            If ds1.Tables(0).Rows.Count > 0 Then
                Cmb_center.Items.Add(ds1.Tables(0).Rows(0).Item(0).ToString)
            End If
            ds1.Dispose()
        End If
        ds.Dispose()
        If Cmb_center.Items.Count > 0 Then
            Cmb_center.SelectedIndex = 0
        End If
        ' A hidden combo does not fill the editions from its SelectedIndexChanged handler.
        If Cmb_center.Visible = False Then
            fill_edit()
        End If
    End Sub

    ''' <summary>
    ''' Lists the editions of the centre in Cmb_center.
    ''' </summary>
    Private Sub fill_edit()
        Dim ds As DataSet
        Dim i As Integer
        cmbeditions.Items.Clear()
        cmbeditions.Text = ""
        ds = conn.getqueryresult("select description from editions where centercode=(select centercode from centers where description=@p0)", Cmb_center.Text)
        For i = 0 To ds.Tables(0).Rows.Count - 1
            cmbeditions.Items.Add(ds.Tables(0).Rows(i).Item(0).ToString)
        Next
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Starts the page and advertisement slots empty: blank page, black back, "Page-n" labels.
    ''' </summary>
    Private Sub fillnewpic()
        Dim i As Integer
        clearpicdate()
        For i = 0 To 15
            img(i).Image = Nothing
            img(i).BackColor = Color.Black
            img_ad(i).Image = Nothing
            img_ad(i).BackColor = Color.Black
            lblInfo(i).Text = "Page-" & (i + 1)
            lbladInfo(i).Text = "Page-" & (i + 1)
        Next
        VarCurrentpage = 0
    End Sub

    ''' <summary>
    ''' Shows the current set of sixteen page previews (set VarCurrentpage) of the edition (the
    ''' chosen one when edition is ""), green when the page is out, and fills the side grids.
    ''' </summary>
    Private Sub showpages(ByVal edition As String, ByVal pagecode As Integer)
        Dim ds As DataSet
        Dim centercode As String = ""
        Dim editioncode As String = ""
        Dim i, pageno As Integer
        Dim prvimagepath As String
        If edition = "" Then edition = Trim(cmbeditions.Text)
        If edition = "" Then Exit Sub

        ds = conn.getqueryresult("select centercode from centers where description=@p0", Cmb_center.Text)
        If ds.Tables(0).Rows.Count > 0 Then centercode = ds.Tables(0).Rows(0).Item(0).ToString
        ds.Dispose()
        ds = conn.getqueryresult("select editioncode,edshortname from editions where description=@p0 and centercode=@p1", edition, centercode)
        If ds.Tables(0).Rows.Count > 0 Then
            editioncode = ds.Tables(0).Rows(0).Item(0).ToString
            ed_sh_name = ds.Tables(0).Rows(0).Item(1).ToString
        End If
        ds.Dispose()

        ProgressBar1.Maximum = 16
        For i = 0 To 15
            pageno = (VarCurrentpage * 16) + i + 1
            ' Same window as the next/previous arrows: previews of the day before dtfrom, pages
            ' out between 04:00 of that day and 04:00 of dtfrom.
            ds = conn.getqueryresult("select previewimagepath,(select count(*) from tbl_pageout where pagedate>=@p0 and pagedate<=@p1 and editioncode=@p2 and pageno=@p3) as rel from pagepreview where editioncode=@p2 and pageno=@p3 and previewdate>=@p4 and previewdate<@p5 limit 1", _
                dtfrom.Value.Date.AddDays(-1).AddHours(4), dtfrom.Value.Date.AddHours(4), editioncode, pageno, dtfrom.Value.Date.AddDays(-1), dtfrom.Value.Date)
            ' A load still running from the arrows is stopped first (Mono refuses a second one).
            img(i).CancelAsync()
            img(i).Image = Nothing
            img(i).WaitOnLoad = False
            If ds.Tables(0).Rows.Count > 0 Then
                prvimagepath = ds.Tables(0).Rows(0).Item("previewimagepath").ToString
                lblpath(i).Text = prvimagepath
                ' The thumbnail carries "10" before the extension.
                If InStrRev(prvimagepath, ".") > 0 Then
                    prvimagepath = changepath.pathchnage(Mid(prvimagepath, 1, InStrRev(prvimagepath, ".") - 1) & "10" & Mid(prvimagepath, InStrRev(prvimagepath, ".")))
                End If
                If File.Exists(prvimagepath) Then
                    img(i).LoadAsync(prvimagepath)
                Else
                    img(i).LoadAsync(changepath.pathchnage("C:\Galvevo\blankpage.jpg"))
                End If
                If CInt(ds.Tables(0).Rows(0).Item("rel")) > 0 Then
                    img(i).BackColor = Color.Green
                Else
                    img(i).BackColor = Color.Black
                End If
            Else
                lblpath(i).Text = ""
                img(i).BackColor = Color.Black
                img(i).LoadAsync(changepath.pathchnage("C:\Galvevo\blankpage.jpg"))
            End If
            ds.Dispose()
            lblInfo(i).Text = "Page-" & pageno
            ProgressBar1.Value = i + 1
        Next

        totalpagecount(edition)
    End Sub

    ''' <summary>
    ''' Shows the advertisement dummy of the same sixteen pages for ad_date: status of the latest
    ''' version in ad_ppi_info_multiple (green when released) and the image found in the folder of
    ''' the "AdPreview_path" setting (a server folder) as yyyyMMdd\EDSHORTNAME\pageno.JPG.
    ''' </summary>
    Private Sub show_ad_pages(ByVal edition As String, ByVal pagecode As Integer)
        Dim ds As DataSet
        Dim i, pageno As Integer
        Dim adpath As String
        Dim adfolder As String = changepath.pathchnage(changepath.Add_ServerName(AppSetting("AdPreview_path", "GALVEVO\ADPREVIEW")))
        If edition = "" Then edition = Trim(cmbeditions.Text)
        If edition = "" Then Exit Sub

        ProgressBar1.Maximum = 16
        For i = 0 To 15
            pageno = (VarCurrentpage * 16) + i + 1
            ds = conn.getqueryresult("select status,pagetitle from ad_ppi_info_multiple where editionname=@p0 and pagedate=@p1 and cast(pageno as unsigned)=@p2 order by version desc limit 1", _
                ed_sh_name, ad_date.Date, pageno)
            lbladInfo(i).Text = "Page-" & pageno
            img_ad(i).BackColor = Color.Black
            If ds.Tables(0).Rows.Count > 0 Then
                lbladInfo(i).Text = "Page-" & pageno & " " & ds.Tables(0).Rows(0).Item("status").ToString
                If ds.Tables(0).Rows(0).Item("status").ToString = "Released" Then
                    img_ad(i).BackColor = Color.Green
                End If
            End If
            ds.Dispose()

            adpath = ""
            If adfolder <> "" Then
                adpath = System.IO.Path.Combine(adfolder, Format(ad_date, "yyyyMMdd"), ed_sh_name, pageno & ".JPG")
            End If
            img_ad(i).CancelAsync()
            img_ad(i).Image = Nothing
            img_ad(i).WaitOnLoad = False
            If adpath <> "" AndAlso File.Exists(adpath) Then
                lblpath_ad(i).Text = adpath
                img_ad(i).LoadAsync(adpath)
            Else
                lblpath_ad(i).Text = ""
                img_ad(i).LoadAsync(changepath.pathchnage("C:\Galvevo\blankpage.jpg"))
            End If
            ProgressBar1.Value = i + 1
        Next
    End Sub

End Class
