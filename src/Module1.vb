Imports System.IO
Imports System.Net.Sockets

Module Module1

    ' Shared objects
    Public conn As New Class1
    Public getfunction As New functionclass
    Public convertquery As New convertor
    Public configurationAppSettings As New System.Configuration.AppSettingsReader

    ' Database dialect and date formats
    Public db_name As String = "mysql"
    Public mysql As Boolean = True
    Public gdata As Boolean = True
    Public ConString As String = ""
    Public dformat As String = "yyyy/MM/dd HH:mm:ss"
    Public dformat1 As String = "yyyy/MM/dd"
    Public definetime As String = " 04:00:00"
    Public definetime1 As Integer = 4

    ' Logged-in user (set by the login form)
    Public Empcode As String = ""
    Public EmployeeName As String = ""
    Public userlogin As String = ""
    Public UserPass As String = ""
    Public GroupCode As String = ""
    Public CenterCode As String = ""
    Public usercentercode As String = ""
    Public deskcod As String = ""
    Public userdeskcode As String = ""
    Public publicationcode As String = ""
    Public default_Publicationcode As String = ""
    Public default_DeskCode As String = ""
    Public Magazine_Workflow As String = "N"
    Public Author_code As String = ""
    Public cavarcode As String = ""
    Public notset As Boolean = False
    Public defkeybord As String = "Remington"
    Public deffntsize As String = "16"
    Public userfont As String = ""
    Public wordautocorrect As String = "N"
    Public dictotionaryright As Boolean = False
    Public is_reporter_page_preview As String = "N"
    Public desk_description As String = ""
    Public dekcode As String = ""
    Public timeout As Integer = 0

    ' Configuration and paths
    Public filepathspretor As String = Path.DirectorySeparatorChar
    Public OpratingSystem As String = "Linux"
    Public MAIN_PATH As String = "GALVEVO\CENTERSTORIES"
    Public Large_Path As String = "GALVEVO\PICTURES\LARGE"
    Public Thumb_path As String = "GALVEVO\PICTURES\THUMB"
    Public small_path As String = "GALVEVO\PICTURES\SMALL"
    Public Processed_Image_path As String = "GALVEVO\PROCESSEDIMAGE"
    Public Semiprocessed_Image_Path As String = "GALVEVO\SEMIPROCESSEDIMAGE"
    Public userfolder As String = "GALVEVO\USERFOLDER"
    Public inipath As String = ""
    Public dorgpath As String = ""
    Public dlinuxpath As String = ""
    Public dmapparam As String = ""
    Public LibraryServer As String = ""
    Public Thumbviewheightsize As String = "100"
    Public Thumbviewwidthsize As String = "100"
    Public textindent As String = "0"
    Public agencyprint As String = "N"
    Public HeadingFont As String = "DejaVu Sans"
    Public DPISIZE As Integer = 300
    Public Column_width As Double = 4.5
    Public Gutter_width As Double = 0.4
    Public PhotoMargen As String = ""
    Public cytrixexe As String = ""

    ' Fonts
    Public regionalfont As String = "DejaVu Sans"
    Public regionalfontsize As Integer = 14
    Public englishfont As String = "DejaVu Sans"
    Public englishfontsize As Integer = 10
    Public agencyfont As String = "DejaVu Sans"
    Public agencyfontsize As Integer = 12
    Public systemfontsize As Integer = 10
    Public Sel_story_font As String = ""
    Public specialfont As String = ""
    Public myfontsize_pref As String = "14"
    Public Const special_char As Char = ChrW(&H201D)

    ' Theme colours
    Public bg As Color = Color.FromArgb(227, 236, 249)
    Public controlcolor As Color = Color.FromArgb(84, 149, 249)
    Public lightcolor As Color = Color.FromArgb(197, 220, 252)
    Public selectgridcolor As Color = Color.FromArgb(197, 220, 252)
    Public selectrowcolor As Color = Color.FromArgb(255, 255, 192)
    Public gridcolor As Color = Color.FromArgb(254, 254, 254)
    Public col As Image

    ' Story editing state
    Public stycol As String = ""
    Public edit As editor
    Public edittv As editortv
    Public storycode As String = ""
    Public storycodeversion As String = ""
    Public localstory As Boolean = False
    Public savecheck As Boolean = False
    Public setclosed As Boolean = False
    Public dchange As Boolean = False
    Public dchange1 As String = ""
    Public ignorearr() As String = New String(0) {}
    Public Replacearr() As String = New String(0) {}
    Public Replacewitharr() As String = New String(0) {}
    Public stybackup As String = ""
    Public txtheading As String = ""
    Public heading As String = ""
    Public head_fsize As String = ""
    Public sub_head_fsize As String = ""
    Public RichMatterWithBoldTags As String = ""
    Public BoldPosString As String = ""
    Public italicPosString As String = ""
    Public RomePosString As String = ""
    Public supPosString As String = ""
    Public subPosString As String = ""
    Public VO_start As Integer
    Public VO_end As Integer
    Public VO_PosString As String = ""
    Public CG_start As Integer
    Public CG_end As Integer
    Public CG_PosString As String = ""
    Public COM_start As Integer
    Public COM_end As Integer
    Public COM_PosString As String = ""
    Public MED_start As Integer
    Public MED_end As Integer
    Public MED_PosString As String = ""
    Public stdvar As String = ""
    Public runorderflag As Boolean = False
    Public sel_cur_pos As Integer
    Public wrongworddd As String = ""
    Public Categoryc As String = ""
    Public SubCategoryc As String = ""
    Public Centerc As String = ""
    Public SubmitionDate As String = ""
    Public xcam As Boolean = False
    Public callsave As Boolean = False
    Public callwin As Boolean = False
    Public ex As Boolean = False
    Public bal1 As Boolean = False
    Public sty_code_for_com As String = ""
    Public comm_ver As String = ""
    Public comm_lancod As String = ""
    Public source As String = ""
    Public sourcecode As String
    Public status As String = "New"

    ' Desk / picture / page state shared between forms
    Public ordering As String = ""
    Public sorting As String = ""
    Public savesearchstr As String = ""
    Public oldSelectedStoryCode As String = ""
    Public datagridRefrsh As Boolean = False
    Public Gridmouseclick As Boolean = False
    Public showpictures As Boolean = False
    Public suchi As Boolean = False
    Public pageassignflag As Boolean = False
    Public pageassignpath As String = ""
    Public transfarimagepath As String = ""
    Public send_sel_pic_path As String = ""
    Public send_sel_pic_cap As String = ""
    Public pic_lan_trans As String = ""
    Public filenm() As String
    Public RealPhotoPath As String = ""
    Public mediafilepath As String = ""
    Public ad_date As Date
    Public ctrlname As String = ""
    Public ctrlkeyvalue As Boolean = False
    Public treedraged As Boolean = False
    Public conterd As String = "0"
    Public conterd1 As String = ""
    Public centerd As Integer = 0

    Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        LoadSettings()
        fill_language.Load()
        If FrmLogin.ShowDialog() = DialogResult.OK Then
            Application.Run(My.Forms.Deskinchargeform)
        End If
    End Sub

    ' Reads the settings into the globals and makes the local folders the paths point to.
    Sub LoadSettings()
        Dim apppath As String = Application.StartupPath
        Environment.CurrentDirectory = apppath
        filepathspretor = Path.DirectorySeparatorChar
        OpratingSystem = IIf(Environment.OSVersion.Platform = PlatformID.Unix, "Linux", "Window")
        ConString = AppSetting("constring", "")
        MAIN_PATH = AppSetting("MAIN_PATH", MAIN_PATH)
        Large_Path = AppSetting("Large_Path", Large_Path)
        Thumb_path = AppSetting("Thumb_path", Thumb_path)
        small_path = AppSetting("small_path", small_path)
        Processed_Image_path = AppSetting("Processed_Image_path", Processed_Image_path)
        Semiprocessed_Image_Path = AppSetting("Semiprocessed_Image_Path", Semiprocessed_Image_Path)
        userfolder = AppSetting("userfolder", userfolder)
        changepath.spath = LocalFolder(AppSetting("serverpath", "server"))
        dlinuxpath = changepath.spath
        inipath = LocalFolder(AppSetting("inipath", "ini")) & filepathspretor
        englishfont = AppSetting("englishfont", englishfont)
        englishfontsize = CInt(AppSetting("englishfontsize", CStr(englishfontsize)))
        regionalfont = AppSetting("regionalfont", regionalfont)
        Thumbviewheightsize = AppSetting("Thumbviewheightsize", Thumbviewheightsize)
        Thumbviewwidthsize = AppSetting("Thumbviewwidthsize", Thumbviewwidthsize)
        textindent = AppSetting("textindent", textindent)
        agencyprint = AppSetting("agencyprint", agencyprint)
        HeadingFont = AppSetting("HEADINGFONT", HeadingFont)
        LibraryServer = AppSetting("LibraryServerIP", "127.0.0.1")
        ' pathchnage maps the photo library share (\\LibraryServer\...) to the local server folder.
        dorgpath = "\\" & LibraryServer
        LocalFolder(AppSetting("Dictpath", "dict"))
        For Each p As String In New String() {MAIN_PATH, Large_Path, Thumb_path, small_path, Processed_Image_path, Semiprocessed_Image_Path, userfolder, AppSetting("Video_path", "GALVEVO\VIDEO"), AppSetting("Video_ThumbPath", "GALVEVO\VIDEO\THUMB"), AppSetting("copyfilepath", "media/"), AppSetting("AdPreview_path", "GALVEVO\ADPREVIEW")}
            Directory.CreateDirectory(changepath.pathchnage(changepath.Add_ServerName(p)))
        Next
        col = My.Resources.blue_bg
    End Sub

    ' A setting from the config file, or the default when the key is missing.
    Function AppSetting(ByVal key As String, ByVal def As String) As String
        Dim v As String = System.Configuration.ConfigurationManager.AppSettings(key)
        If v Is Nothing Then Return def
        Return v
    End Function

    ' A folder under the program's folder (an absolute path is kept); created when missing.
    Function LocalFolder(ByVal name As String) As String
        Dim p As String = name
        If Not Path.IsPathRooted(p) Then p = Path.Combine(Application.StartupPath, name)
        Directory.CreateDirectory(p)
        Return p
    End Function

    Public Sub createLogFile(ByVal err As String)
        getfunction.createLogFile(err)
    End Sub

    Public Function mysqllike() As String
        Return getfunction.mysqllike()
    End Function

    ' Releases the "story open" lock of this user when an editor closes.
    Public Sub delete_log(ByVal storycode As String)
        getfunction.employeeworkdelete(storycode, Empcode)
    End Sub

    Public Sub employeeworkenrty(ByVal storycode As String, ByVal empcode As String)
        getfunction.employeeworkenrty(storycode, empcode)
    End Sub

    ' Index of the tab page whose caption is the basket name; the current tab when none matches.
    Public Function Select_CustTabStory(ByVal tabs As TabControl, ByVal caption As String) As Integer
        For i As Integer = 0 To tabs.TabPages.Count - 1
            If tabs.TabPages(i).Text = caption Then Return i
        Next
        Return tabs.SelectedIndex
    End Function

    Public Function VBLEFT(ByVal s As String, ByVal n As Integer) As String
        Return Strings.Left(s, n)
    End Function

    Public Function VBRIGHT(ByVal s As String, ByVal n As Integer) As String
        Return Strings.Right(s, n)
    End Function

    Public Function VB6GetItemString(ByVal s As String) As String
        Return s
    End Function

    Public Function readfile(ByVal path As String) As String
        Return File.ReadAllText(path)
    End Function

    Public Sub writefile(ByVal path As String, ByVal text As String)
        File.WriteAllText(path, text)
    End Sub

    ' Opens a document with the desktop's program (ShellExecute on Windows, xdg-open elsewhere).
    Public Function shellexecute(ByVal hwnd As Integer, ByVal op As String, ByVal file As String, ByVal params As String, ByVal dir As String, ByVal show As Integer) As Integer
        Try
            file = file.Replace("\", filepathspretor)
            If OpratingSystem = "Window" Then
                Process.Start(file)
            Else
                Process.Start("xdg-open", """" & file & """")
            End If
            Return 33
        Catch e As Exception
            createLogFile("shellexecute :" & e.Message)
            Return 0
        End Try
    End Function

    ' Managed stand-in for the Win32 INI reader: copies the value (or the default) into ret and
    ' returns its length.
    Public Function GetPrivateProfileString(ByVal section As String, ByVal key As String, ByVal def As String, ByRef ret As String, ByVal size As Integer, ByVal file As String) As Integer
        Dim value As String = def
        Try
            Dim insection As Boolean = False
            If System.IO.File.Exists(file) Then
                For Each line As String In System.IO.File.ReadAllLines(file)
                    Dim t As String = line.Trim()
                    If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                        insection = String.Equals(t.Substring(1, t.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                    ElseIf insection AndAlso t.Contains("=") Then
                        If String.Equals(t.Substring(0, t.IndexOf("=")).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                            value = t.Substring(t.IndexOf("=") + 1).Trim()
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch e As Exception
            createLogFile("GetPrivateProfileString :" & e.Message)
        End Try
        If value.Length > size Then value = value.Substring(0, size)
        ret = value
        Return value.Length
    End Function

    Public Function sgetini(ByRef iniFile As String, ByRef section As String, ByRef key As String, ByRef def As String) As String
        Dim ret As String = ""
        Dim n As Integer = GetPrivateProfileString(section, key, def, ret, 255, iniFile)
        Return VBLEFT(ret, n)
    End Function

    ' Value of valueColumn in the row of a DataSet XML file whose keyColumn is keyValue.
    Public Function getdtafromxml1(ByVal xmlFile As String, ByVal valueColumn As String, ByVal keyColumn As String, ByVal keyValue As String) As String
        Return New clsReadXML().readXML(xmlFile, keyColumn, valueColumn, keyValue)
    End Function

    ' Notice to another logged-in user that a story was assigned to him (listener on port 65535).
    Public Sub sens_msg(ByVal fromName As String, ByVal target As String)
        SendNotice(target, 65535, "Story assigned to you by " & fromName)
    End Sub

    ' Notice that a story was transferred to the user's desk (listener on port 65534).
    Public Sub sens_msg_trans(ByVal fromName As String, ByVal ip As String, ByVal deskDescription As String)
        SendNotice(ip, 65534, "Story transferred to " & deskDescription & " by " & fromName)
    End Sub

    ' A messenger line to another logged-in user (Formchat listens on port 65535 and shows it).
    Public Sub sens_chat(ByVal fromName As String, ByVal target As String, ByVal text As String)
        SendNotice(target, 65535, "Message from " & fromName & ": " & text)
    End Sub

    Private Sub SendNotice(ByVal host As String, ByVal port As Integer, ByVal text As String)
        Try
            Using client As New TcpClient()
                If client.ConnectAsync(host, port).Wait(2000) Then
                    Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(text)
                    client.GetStream().Write(data, 0, data.Length)
                End If
            End Using
        Catch e As Exception
            createLogFile("sens_msg :" & e.Message)
        End Try
    End Sub

    ' Story text stored in storyinfo.styfile: %StoryInfo, %StoryFormat, one %HeadlineN block per
    ' heading, %Bodytext with the matter and the position lists (read back by OpenSTYFile and
    ' functionclass.GetMetaData). The Writer passes the keywords, references, priority and categories
    ' of frmSaveParam; without them they are empty, Low and Module1's Categoryc/SubCategoryc.
    Public Function Savestyfile(ByVal storycode As String, ByVal author As String, ByVal headings As String, ByVal story As String, ByVal version As Integer, ByVal cols As Object, ByVal owner As String, ByVal words As Object, ByVal chars As Integer, ByVal storydate As String, ByVal source As String, ByVal depth As String, ByVal lines As Object, ByVal extra As String, Optional ByVal keywords As String = "", Optional ByVal refs As String = "", Optional ByVal priority As String = "Low", Optional ByVal cats As String = Nothing, Optional ByVal subcats As String = Nothing) As String
        Return StyText(storycode, author, headings, story, version, cols, owner, words, chars, storydate, source, "", "", "", depth, lines, "", keywords, refs, priority, cats, subcats)
    End Function

    Public Function Savestyfile_New(ByVal storycode As String, ByVal author As String, ByVal headings As String, ByVal story As String, ByVal version As Integer, ByVal cols As Object, ByVal owner As String, ByVal words As Object, ByVal chars As Integer, ByVal storydate As String, ByVal source As String, ByVal subhead As String, ByVal intro As String, ByVal comment As String, ByVal depth As String, ByVal lines As Integer) As String
        Return StyText(storycode, author, headings, story, version, cols, owner, words, chars, storydate, source, subhead, intro, comment, depth, lines, "")
    End Function

    ' TV script: the words slot holds the duration; the CG/VO/comment/media runs are kept too.
    Public Function Savestyfile_New_Tv(ByVal storycode As String, ByVal author As String, ByVal headings As String, ByVal story As String, ByVal version As Integer, ByVal cols As Object, ByVal owner As String, ByVal words As Object, ByVal chars As Integer, ByVal storydate As String, ByVal source As String, ByVal subhead As String, ByVal intro As String, ByVal comment As String, ByVal depth As String, ByVal lines As Integer, ByVal cgIndex As String, ByVal voIndex As String) As String
        Dim tv As String = "\CGPos{" & CG_PosString & "}\VOPos{" & VO_PosString & "}\COPos{" & COM_PosString & "}\MEPos{" & MED_PosString & "}\CGIndex{" & cgIndex & "}\VOIndex{" & voIndex & "}"
        Return StyText(storycode, author, headings, story, version, cols, owner, words, chars, storydate, source, subhead, intro, comment, depth, lines, tv)
    End Function

    Private Function StyText(ByVal storycode As String, ByVal author As String, ByVal headings As String, ByVal story As String, ByVal version As Integer, ByVal cols As Object, ByVal owner As String, ByVal words As Object, ByVal chars As Integer, ByVal storydate As String, ByVal source As String, ByVal subhead As String, ByVal intro As String, ByVal comment As String, ByVal depth As String, ByVal lines As Object, ByVal tv As String, Optional ByVal keywords As String = "", Optional ByVal refs As String = "", Optional ByVal priority As String = "Low", Optional ByVal cats As String = Nothing, Optional ByVal subcats As String = Nothing) As String
        Dim nl As String = vbCrLf
        Dim heads As Integer = If(subhead <> "", 2, 1)
        Dim sty As New System.Text.StringBuilder
        sty.Append("%StoryInfo" & nl)
        sty.Append("\StoryCode{" & storycode & "}\Author{" & author & "}\Owner{" & owner & "}\Version{" & version & "}\Source{" & source & "}\KeyWords{" & keywords & "}\Refrences{" & refs & "}\Priority{" & priority & "}\Categories{" & If(cats, Categoryc) & "}\SubCategories{" & If(subcats, SubCategoryc) & "}\Center{" & usercentercode & "}\DateOfArrival{" & storydate & "}" & nl)
        sty.Append("%StoryFormat" & nl)
        sty.Append("\Template{0}\columns{" & cols & "}\LinesPerColumn{" & lines & "}\Depth{" & depth & "}\Headlines{" & heads & "}" & nl)
        sty.Append("%Headline1" & nl & "\Template{1}\lines{1}\Matter{" & headings & "}EndOfMatter" & nl)
        ' The parsers (OpenSTYFile) start a sub-heading two characters past its "{": one space goes before it.
        If subhead <> "" Then sty.Append("%Headline2" & nl & "\Template{2}\lines{1}\Matter{ " & subhead & "}EndOfMatter" & nl)
        If intro <> "" Then sty.Append("%Crosser1" & nl & "\Template{Crosser}\Matter{" & intro & "}EndOfMatter" & nl)
        sty.Append("%Bodytext" & nl)
        ' The body's template is .bodylaser, the style the story preview (frmstorypreview) sets in columns.
        sty.Append("\Template{.bodylaser}\Lines{" & lines & "}\Characters{" & chars & "}\Words{" & words & "}\Matter{" & story & "}EndOfMatter" & nl)
        If comment <> "" Then sty.Append("\COMMENTS{" & comment & "}EndOfMatter" & nl)
        sty.Append("\BoldPos{" & BoldPosString & "}\ItalicPos{" & italicPosString & "}\SubScriptPos{" & subPosString & "}\SuperScriptPos{" & supPosString & "}\RomePos{" & RomePosString & "}" & tv & "\")
        ' Each matter opens with the left-align code \l: editor's and editortv's text3show parse a
        ' story as STY only when "\Matter{\" is in it, and the parsers drop the \l.
        Return sty.ToString().Replace("\Matter{", "\Matter{\l")
    End Function

    ''' <summary>
    ''' Creates the English spell checker that the editors' TSspellCheck_Click walks the story with:
    ''' OpenOffice's checker, through its service manager, for US English.
    ''' </summary>
    Public Sub createspellchecker(ByRef manager As Object, ByRef checker As Object, ByRef locale As Object)
        manager = CreateObject("com.sun.star.ServiceManager")
        checker = manager.createInstance("com.sun.star.linguistic2.SpellChecker")
        locale = manager.Bridge_GetStruct("com.sun.star.lang.Locale")
        locale.Language = "en"
        locale.Country = "US"
    End Sub

    ''' <summary>
    ''' A new story code as frmtoScanner makes it: C-centre-publication-employee-count-second, the
    ''' count being the centre's next storycount (New Story, the Writer's Submit).
    ''' </summary>
    Public Function NewStoryCode() As String
        Dim count As Integer = 0
        Dim ds As DataSet = conn.getqueryresult("select ifnull(storycount,0) from centers where centercode=@p0", usercentercode)
        If ds.Tables(0).Rows.Count > 0 Then count = CInt(ds.Tables(0).Rows(0).Item(0))
        count += 1
        conn.getqueryresult("update centers set storycount=@p0 where centercode=@p1", count, usercentercode)
        Return "C-" & usercentercode & "-" & publicationcode & "-" & Empcode & "-" & count & "-" & Now.Second
    End Function

    ' Places a story version on a page of an edition (storypageassignmentdetails).
    Public Sub insquark(ByVal storycode As String, ByVal version As Integer, ByVal edsupcode As Object, ByVal priority As String, ByVal pageno As Integer, ByVal eduadd As String, ByVal grouptitle As String)
        conn.getqueryresult("insert into storypageassignmentdetails(storycode,versioncode,edsupcode,pageno,priority,eduadd,grouptitle,flow,storyflowtime) values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,'Y',now())", storycode, version, CStr(edsupcode), CStr(pageno), priority, eduadd, grouptitle)
    End Sub

    ' "Y" when the language of the publication needs complex-script shaping (any non-English
    ' language), else "N".
    Public Function IsScriptingFont(ByVal publicationcode As String) As String
        Dim ds As DataSet = conn.getqueryresult("select languagecode from publication where id=@p0", publicationcode)
        If ds.Tables(0).Rows.Count = 0 Then Return "N"
        Dim lang As String = ds.Tables(0).Rows(0)(0).ToString()
        Return If(lang <> "" AndAlso lang <> "1", "Y", "N")
    End Function

    ' The Hindi keyboards of the editors' keyboard combo (txtstory_KeyPress of editor and editortv):
    ' the typed key (Shift is in it already) becomes the Unicode Devanagari the stories are kept in.
    ' Where a key changes the letters before the caret or types more than one character, box is
    ' edited here and the last character is returned for the caller to type. Keys of no layout
    ' (digits, space, Enter, Backspace, control keys) come back unchanged.

    ' Phonatic: a phonetic layout, each key the letter that sounds like it, Shift the aspirated or
    ' long one. A vowel key types its matra after a consonant and the vowel elsewhere; a after a
    ' consonant is its own vowel (nothing typed, and a vowel next is the full one: kaI = कई).
    ' / virama, M anusvara, H visarga, V chandrabindu, _ nukta, | danda.
    Private ReadOnly phonatic As Dictionary(Of Char, String) = keytable(
        "aअ Aआा iइि Iईी uउु Uऊू Rऋृ eएे Eऐै oओो Oऔौ Wऑॉ",
        "kक Kख gग Gघ Fङ cच Cछ jज Jझ Yञ qट Qठ xड Xढ Nण tत Tथ dद Dध nन pप Pफ bब Bभ mम",
        "yय rर lल Lळ vव wव Sश Zष sस hह fफ़ zज़ /् Mं Hः Vँ _़ |।")
    Private phonvowel As Boolean

    Public Function keypressphon(ByVal key As Char, ByVal shift As Boolean, ByVal box As TextBoxBase) As Integer
        Dim typed As String = Nothing
        Dim after As Boolean = isconsonant(textbefore(box, 1)) And Not phonvowel
        phonvowel = False
        If Not phonatic.TryGetValue(key, typed) Then Return AscW(key)
        If typed(0) >= "ऄ"c And typed(0) <= "औ"c Then
            phonvowel = after And key = "a"c
            typed = If(after, typed.Substring(1), typed.Substring(0, 1))
        End If
        Return typekey(box, 0, typed)
    End Function

    ' Remington: the Hindi typewriter layout (as the Kruti Dev fonts keep it), each key the
    ' character of its typebar. A half letter (D = क्) is whole after ा (Hk = भ), f (ि) is typed
    ' before its letters and Z (reph) after them; the overstrikes join (vks = ओ, bZ = ई).
    Private ReadOnly remington As Dictionary(Of Char, String) = keytable(
        "`ृ -. =त्र qु wू eम rत tज yल uन iप oव pच [ख् ], \? aं sे dक fि gह hी jर kा lस ;य 'श्",
        "z्र xग cब vअ bइ nद mउ ,ए .ण् /ध् ~् @/ #रु $+ %ः ^‘ &- *’ (; )द्ध _ऋ +़ Qफ Wॅ Eम् Rत्",
        "Tज् Yल् Uन् Iप् Oव् Pच् {क्ष् }द्व |द्य A। Sै Dक् Fथ् Gळ Hभ् Jश्र Kज्ञ Lस् :रू ""ष् Zर्",
        "Xग् Cब् Vट Bठ Nछ Mड <ढ >झ ?घ्")
    ' Overstrikes: the character before the caret and the key's, and what they make.
    Private ReadOnly overstrike As New Dictionary(Of String, String) From {
        {"्ा", ""}, {"अा", "आ"}, {"ाे", "ो"}, {"ाै", "ौ"}, {"आे", "ओ"}, {"आै", "औ"}, {"एे", "ऐ"}, {"ाॅ", "ॉ"},
        {"आॅ", "ऑ"}, {"ॅं", "ँ"}, {"ंॅ", "ँ"}, {"उू", "ऊ"}, {"इर्", "ई"}, {"ि्र", "्रि"}}
    Private remingi As Boolean

    Public Function keypressreming(ByVal key As Char, ByVal shift As Boolean, ByVal box As TextBoxBase) As Integer
        Dim typed As String = Nothing
        Dim before As String = textbefore(box, 12)
        Dim waiting As Boolean = remingi And before.EndsWith("ि")
        Dim n As Integer = 0
        remingi = False
        If Not remington.TryGetValue(key, typed) Then Return AscW(key)
        If before <> "" AndAlso overstrike.ContainsKey(before.Substring(before.Length - 1) & typed) Then
            n = 1
            typed = overstrike(before.Substring(before.Length - 1) & typed)
        ElseIf key = "Z"c Then
            n = syllable(before)
            typed &= before.Substring(before.Length - n)
        ElseIf waiting And isconsonant(typed) Then
            ' The letter goes before the waiting ि; after a half letter ि still waits.
            n = 1
            typed &= "ि"
            remingi = typed.EndsWith("्ि")
        ElseIf waiting And key = "k"c And before.EndsWith("्ि") Then
            n = 2
            typed = "ि"
        End If
        If key = "f"c Then remingi = True
        Return typekey(box, n, typed)
    End Function

    ' A layout from rows of "key then what it types" words.
    Private Function keytable(ByVal ParamArray rows() As String) As Dictionary(Of Char, String)
        Dim table As New Dictionary(Of Char, String)
        For Each word As String In String.Join(" ", rows).Split(" "c)
            table(word(0)) = word.Substring(1)
        Next
        Return table
    End Function

    ' True when s starts with a consonant or a nukta.
    Private Function isconsonant(ByVal s As String) As Boolean
        If s = "" Then Return False
        Dim c As Integer = AscW(s(0))
        Return (c >= &H915 And c <= &H939) Or c = &H93C Or (c >= &H958 And c <= &H95F)
    End Function

    ' The last count characters before the caret of box.
    Private Function textbefore(ByVal box As TextBoxBase, ByVal count As Integer) As String
        Dim start As Integer = Math.Max(0, box.SelectionStart - count)
        Return box.Text.Substring(start, box.SelectionStart - start)
    End Function

    ' The length of the syllable that ends s: its letters joined by virama, with nuktas and matras.
    Private Function syllable(ByVal s As String) As Integer
        Dim i As Integer = s.Length
        Do While i > 0 AndAlso "ािीुूृॅेैॉोौंँः".IndexOf(s(i - 1)) >= 0
            i -= 1
        Loop
        Do While i > 0 AndAlso isconsonant(s(i - 1))
            i -= 1
            If s(i) = "़"c Then Continue Do
            If i < 2 OrElse s(i - 1) <> "्"c Then Exit Do
            i -= 1
        Loop
        Return s.Length - i
    End Function

    ' Puts typed in place of the n characters before the caret of box (and of any selection): all
    ' but its last character here, the last returned for the caller to type. When nothing is typed,
    ' the character before those n is retyped.
    Private Function typekey(ByVal box As TextBoxBase, ByVal n As Integer, ByVal typed As String) As Integer
        If typed = "" Then
            typed = textbefore(box, n + 1)
            n = typed.Length
            typed = typed.Substring(0, 1)
        End If
        If n > 0 Or typed.Length > 1 Then
            box.Select(box.SelectionStart - n, box.SelectionLength + n)
            box.SelectedText = typed.Substring(0, typed.Length - 1)
        End If
        Return AscW(typed(typed.Length - 1))
    End Function

    ' Fills the keyboard combo with the layouts and selects the user's default.
    Public Sub setkeybord(ByVal combo As ToolStripComboBox)
        If combo.Items.Count = 0 Then combo.Items.AddRange(New Object() {"Phonatic", "Remington", "Roman"})
        combo.Text = If(defkeybord <> "", defkeybord, "Remington")
    End Sub

    ' Reading time "mm:ss" of a TV script at the reading speed of the setting "wordsperminute".
    Public Function geteditorduration(ByVal wordCount As String, ByVal empcode As String) As String
        Dim wpm As Integer = CInt(AppSetting("wordsperminute", "150"))
        Dim secs As Integer = CInt(Math.Round(Val(wordCount) * 60 / wpm))
        Return (secs \ 60).ToString("00") & ":" & (secs Mod 60).ToString("00")
    End Function

End Module
