' Opens a full-size preview of an ad when the user double-clicks one of the thumbnail boxes
' PicBox2 through PicBox16. Each handler reads the path from the lblpath_ad label whose index is
' one below its box number. It prefers a sibling file with "-10" inserted before ".JPG" and falls
' back to the label's own path when that file is missing. Each double-click builds its own
' FullPreview_AD form and shows it modelessly, so several previews can stay open beside the page
' manager. The handlers share only the lblpath_ad labels, which are read at the moment of the
' click.
Imports System.IO

Partial Public Class frmpagemanager
    Inherits System.Windows.Forms.Form

    Private Sub PicBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox2.DoubleClick
        ' A new preview form is made on every double-click, and the handler keeps no reference to
        ' it once it has been shown.
        Dim f As New FullPreview_AD
        ' The path keeps its case (file names are case-sensitive here); show_ad_pages writes the
        ' ".JPG" extension. Every ".JPG" in the path is replaced, not only the extension, so a
        ' folder name containing ".JPG" changes too. A path with no ".JPG" comes back
        ' unchanged, so the check then tests the original file itself.
        If File.Exists(lblpath_ad(1).Text.Replace(".JPG", "-10.JPG")) Then
            ' The "-10" name is passed as built.
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(1).Text.Replace(".JPG", "-10.JPG"))
        Else
            ' This branch runs when no "-10" file exists; for "ad1.JPG" with no "ad1-10.JPG" on
            ' disk, the viewer loads "ad1.JPG" itself.
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(1).Text)
        End If
        ' Show returns at once, unlike ShowDialog, so the handler ends while the preview window
        ' stays open and the page manager stays usable.
        f.Show()
    End Sub

    ''' <summary>
    ''' PicBox3 pairs with lblpath_ad(2), and the same offset of one holds for every handler down to
    ''' PicBox16.
    ''' </summary>
    Private Sub PicBox3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox3.DoubleClick
        Dim f As New FullPreview_AD
        ' String.Replace compares ordinally, so "ad2.JPG" is checked as "ad2-10.JPG", while a
        ' lower-case "ad2.jpg" is not matched and the original name is tested.
        If File.Exists(lblpath_ad(2).Text.Replace(".JPG", "-10.JPG")) Then
            ' The replacement is recomputed here rather than stored, so the path checked and the
            ' path displayed are built the same way from the label's current text.
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(2).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(2).Text)
        End If
        f.Show()
    End Sub

    Private Sub PicBox4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox4.DoubleClick
        ' Each handler builds its own form instance, so opening PicBox4's preview does not affect
        ' a preview already opened from another box.
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(3).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(3).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(3).Text)
        End If
        f.Show()
    End Sub

    Private Sub PicBox5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox5.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(4).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(4).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(4).Text)
        End If
        f.Show()
    End Sub

    ''' <summary>
    ''' PicBox6 follows the same rule and reads lblpath_ad(5) for both the existence check and the
    ''' fallback.
    ''' </summary>
    Private Sub PicBox6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox6.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(5).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(5).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(5).Text)
        End If
        f.Show()
    End Sub

    Private Sub PicBox7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox7.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(6).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(6).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(6).Text)
        End If
        f.Show()
    End Sub

    ''' <summary>
    ''' The "-10" name is tried first because the fallback is used only when File.Exists returns
    ''' False for it.
    ''' </summary>
    Private Sub PicBox8_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox8.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(7).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(7).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(7).Text)
        End If
        f.Show()
    End Sub

    Private Sub PicBox9_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox9.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(8).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(8).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(8).Text)
        End If
        f.Show()
    End Sub

    Private Sub PicBox10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox10.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(9).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(9).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(9).Text)
        End If
        f.Show()
    End Sub

    ''' <summary>
    ''' PicBox11 maps to lblpath_ad(10), so a box number and its label index always differ by one in
    ''' these handlers.
    ''' </summary>
    Private Sub PicBox11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox11.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(10).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(10).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(10).Text)
        End If
        f.Show()
    End Sub

    Private Sub PicBox12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox12.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(11).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(11).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(11).Text)
        End If
        f.Show()
    End Sub

    Private Sub PicBox13_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox13.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(12).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(12).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(12).Text)
        End If
        f.Show()
    End Sub

    ''' <summary>
    ''' If the label holds a path whose "-10" variant exists, that variant is shown even when the
    ''' plain file is also present.
    ''' </summary>
    Private Sub PicBox14_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox14.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(13).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(13).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(13).Text)
        End If
        f.Show()
    End Sub

    Private Sub PicBox15_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox15.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(14).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(14).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(14).Text)
        End If
        f.Show()
    End Sub

    ''' <summary>
    ''' PicBox16 and lblpath_ad(15) end the series, and no handler in this class reads
    ''' lblpath_ad(0).
    ''' </summary>
    Private Sub PicBox16_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox16.DoubleClick
        Dim f As New FullPreview_AD
        If File.Exists(lblpath_ad(15).Text.Replace(".JPG", "-10.JPG")) Then
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(15).Text.Replace(".JPG", "-10.JPG"))
        Else
            f.AxGdViewer1.DisplayFromFile(lblpath_ad(15).Text)
        End If
        f.Show()
    End Sub

End Class
