Imports System.IO
Imports System.Xml

''' <summary>
''' One rundown panel of frmtvad: the running order (runorder_info) of a slot (program_id =
''' deskcode) for a day, with the slot caption in lblslotname (its Name is
''' "date~slot_id~description~starttime"). Stories dragged from frmtvad's story tree are added to
''' the running order; the export methods write the rundown files for the studio systems into the
''' folder of the "playoutpath" setting.
''' </summary>
Public Class getslot

    Public deskcode As String = ""
    Public fromdate As String = ""
    Public todate As String = ""

    Private Sub getslot_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        fillrundown()
    End Sub

    Private Sub fillrundown()
        If deskcode = "" Then Exit Sub
        Dim ds As DataSet = conn.getqueryresult("select refrence_id as Code,ifnull((select heading from storyinfo where storycode=r.refrence_id order by version desc limit 1),r.description) as Slug,content_format as Format,plan_duration as Duration,status as Status,runorder_date as Time from runorder_info r where program_id=@p0 and runorder_date>=@p1 and runorder_date<@p2 order by runorder_date", deskcode, fromdate, todate)
        DataGridView1.DataSource = ds.Tables(0)
    End Sub

    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        fillrundown()
    End Sub

    ' The selected panel is the one "Ready to Air" sends (frmtvad.btnstart compares the slot id).
    Private Sub DataGridView1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Enter, ToolStrip1.Click, lblslotname.Click
        ctrlname = deskcode
    End Sub

    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        If treedraged AndAlso e.Data.GetDataPresent(GetType(TreeNode)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ' A story node (Channel > date > desk > story, Name = story code) dropped on the grid joins the
    ' slot's running order; date and desk nodes are ignored.
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop
        Dim node As TreeNode = CType(e.Data.GetData(GetType(TreeNode)), TreeNode)
        treedraged = False
        If node Is Nothing OrElse node.Level <> 3 Then Exit Sub
        Dim slotdate As Date = Convert.ToDateTime(fromdate).Add(Now.TimeOfDay)
        conn.getqueryresult("insert into runorder_info(program_id,refrence_id,content_format,description,flag,plan_duration,runorder_date,status) values(@p0,@p1,'STORY',@p2,'N','',@p3,'New')", deskcode, node.Name, node.Text, slotdate)
        ctrlname = deskcode
        fillrundown()
    End Sub

    Private Function outfolder() As String
        Return LocalFolder(AppSetting("playoutpath", "playout"))
    End Function

    Private Function rundown(ByVal slotdate As String, ByVal slotId As String) As DataTable
        Dim d As Date = Convert.ToDateTime(slotdate)
        Return conn.getqueryresult("select r.refrence_id,r.content_format,r.description,r.video_id,r.plan_duration,r.runorder_date,(select heading from storyinfo where storycode=r.refrence_id order by version desc limit 1) as heading,(select story from storyinfo where storycode=r.refrence_id order by version desc limit 1) as story,(select videoduration from videoinfo where videocode=r.video_id limit 1) as videoduration from runorder_info r where program_id=@p0 and runorder_date>=@p1 and runorder_date<@p2 order by runorder_date", slotId, d.ToString("yyyy-MM-dd"), d.AddDays(1).ToString("yyyy-MM-dd")).Tables(0)
    End Function

    Private Function filename(ByVal slotdate As String, ByVal slotId As String, ByVal kind As String) As String
        Return outfolder() & filepathspretor & slotId & "_" & Convert.ToDateTime(slotdate).ToString("yyyyMMdd") & "_" & kind
    End Function

    ''' <summary>
    ''' Script of the rundown (slug and text of every story, in running order) for the prompter.
    ''' </summary>
    Public Sub create_xmlForSamwad(ByVal slotdate As String, ByVal slotId As String, ByVal desc As String)
        Dim dt As DataTable = rundown(slotdate, slotId)
        Using w As New XmlTextWriter(filename(slotdate, slotId, "samwad.xml"), System.Text.Encoding.UTF8)
            w.Formatting = Formatting.Indented
            w.WriteStartDocument(True)
            w.WriteStartElement("Rundown")
            w.WriteAttributeString("Slot", desc)
            w.WriteAttributeString("Date", slotdate)
            For Each dr As DataRow In dt.Rows
                w.WriteStartElement("Story")
                w.WriteElementString("Code", dr("refrence_id").ToString)
                w.WriteElementString("Slug", If(dr("heading").ToString <> "", dr("heading").ToString, dr("description").ToString))
                w.WriteElementString("Text", Replace(dr("story").ToString, "<VBCRLF>", vbCrLf))
                w.WriteEndElement()
            Next
            w.WriteEndElement()
            w.WriteEndDocument()
        End Using
    End Sub

    ''' <summary>
    ''' Play order of the rundown's media in the form of frmtvad.createXmlPlayOrder; "True" when
    ''' the file was written.
    ''' </summary>
    Public Function create_xmlPlayOUT(ByVal slotdate As String, ByVal slotId As String, ByVal desc As String) As String
        Try
            Dim dt As DataTable = rundown(slotdate, slotId)
            Using w As New XmlTextWriter(filename(slotdate, slotId, "playout.xml"), System.Text.Encoding.UTF8)
                w.WriteStartDocument(True)
                w.WriteStartElement("Loop", "")
                For Each dr As DataRow In dt.Rows
                    Dim media As String = If(dr("video_id").ToString <> "", dr("video_id").ToString, dr("refrence_id").ToString)
                    w.WriteStartElement("MediaItem", "")
                    w.WriteElementString("GUID", "", dr("refrence_id").ToString)
                    w.WriteElementString("Path", "", media)
                    w.WriteElementString("IN", "", "-1")
                    w.WriteElementString("OUT", "", "-1")
                    w.WriteElementString("LOOP", "", "0")
                    w.WriteElementString("SwapFields", "", "0")
                    w.WriteElementString("Metadata", "#START_POSITION", "")
                    w.WriteElementString("Metadata", "#STOP_POSITION", "")
                    w.WriteElementString("Metadata", "Meta1", dr("description").ToString)
                    w.WriteElementString("Metadata", "Meta2", dr("videoduration").ToString)
                    w.WriteElementString("Metadata", "Obs1", desc)
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
            Return "True"
        Catch ex As Exception
            getfunction.createLogFile("getslot_create_xmlPlayOUT :" & ex.Message)
            Return "False"
        End Try
    End Function

    ''' <summary>
    ''' Plain playlist of the rundown's media, one per line (the running order of the slot on its own date).
    ''' </summary>
    Public Sub create_playlist(ByVal desc As String, ByVal slotId As String)
        Dim slotdate As String = Convert.ToDateTime(conn.getqueryresult("select slot_starttime from slot_master where slot_id=@p0", slotId).Tables(0).Rows(0)(0)).ToString("yyyy-MM-dd")
        Dim dt As DataTable = rundown(slotdate, slotId)
        Dim lines As New System.Text.StringBuilder
        lines.AppendLine("# " & desc)
        For Each dr As DataRow In dt.Rows
            lines.AppendLine(If(dr("video_id").ToString <> "", dr("video_id").ToString, dr("refrence_id").ToString))
        Next
        File.WriteAllText(filename(slotdate, slotId, "playlist.m3u"), lines.ToString, System.Text.Encoding.UTF8)
    End Sub

End Class
