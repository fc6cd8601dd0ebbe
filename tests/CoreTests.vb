''' <summary>
''' The core every job runs through: the T-SQL to MariaDB converter, the data layer (Class1) on the
''' server started by scripts/db.sh start, and the story lock of functionclass.
''' </summary>
Public Class CoreTests

    ''' <summary>
    ''' Runs once, before the first test of the class touches any member, so every test below sees
    ''' the loaded settings and the started Watchdog.
    ''' </summary>
    Shared Sub New()
        Module1.LoadSettings()
        Watchdog.Start()
    End Sub

    ''' <summary>
    ''' A single convertor is shared by all the tests through Conv.
    ''' </summary>
    Private Shared ReadOnly c As New convertor

    Private Shared Function Conv(ByVal sql As String) As String
        Return c.changequery(sql)
    End Function

    <Fact>
    Public Sub Isnull_with_two_arguments_becomes_ifnull()
        ' A two-argument isnull becomes ifnull, and the comma inside 'a,b' is not taken as an
        ' argument separator. The one-argument isnull(y) stays as it is, because MariaDB's isnull
        ' is already a one-argument null test.
        Assert.Equal("select ifnull(assigned,'N') from storyinfo where ifnull(x,'a,b')='Y' and isnull(y)",
                     Conv("select isnull(assigned,'N') from storyinfo where isnull(x,'a,b')='Y' and isnull(y)"))
    End Sub

    <Fact>
    Public Sub String_plus_becomes_concat_and_numeric_plus_stays()
        ' A + becomes concat only when its operands are strings. That is why max(version)+1 in the
        ' next case stays numeric addition, and parentheses around a concatenation are kept.
        Assert.Equal("select concat(firstname,' ',middlename,' ',lastname) from employee", Conv("select firstname + ' ' + middlename + ' ' + lastname from employee"))
        Assert.Equal("select (concat(firstname,' ',lastname)) as n, max(version)+1 from x", Conv("select (firstname + ' ' + lastname) as n, max(version)+1 from x"))
        Assert.Equal("select concat(ifnull((select a from t),''),ifnull((select b from t),'')) as s", Conv("select isnull((select a from t),'')+isnull((select b from t),'') as s"))
        ' A + inside a quoted literal is left alone, and the N prefix of a national literal
        ' survives inside concat.
        Assert.Equal("insert into x values('a+b',concat(N'ए','x'))", Conv("insert into x values('a+b',N'ए' + 'x')"))
    End Sub

    <Fact>
    Public Sub Char_128_and_38_inside_literals_become_the_characters()
        ' char(128) and char(38) are folded into the neighbouring literal as € and &, so the chain
        ' of pieces becomes one N'...' literal.
        Assert.Equal("update storyinfo set story=N'abc€def&g' where 1=1", Conv("update storyinfo set story=N'abc' + char(128) + 'def' + char(38) + 'g' where 1=1"))
    End Sub

    <Fact>
    Public Sub Getdate_and_dbo_prefix_are_rewritten()
        Assert.Equal("select now(), getphotohead(filepath,'a','b','1') from photoinfo", Conv("select getdate(), dbo.getphotohead(filepath,'a','b','1') from dbo.photoinfo"))
    End Sub

    <Fact>
    Public Sub Convert_becomes_cast()
        Assert.Equal("select cast(ifnull(resolution,'') as char(10)), cast(description as char), cast(Sno as decimal), cast(pageno as signed) from t",
                     Conv("select convert(varchar(10),isnull(resolution,'')), convert(nvarchar(max),description), convert(decimal,Sno), convert(int,pageno) from t"))
        Assert.Equal("select cast((select count(*) from t) as char) as PageType from t", Conv("select cast((select count(*) from t) as varchar) as PageType from t"))
        ' The date_format pattern yields three letters, space, two digits, space, four digits,
        ' space: twelve characters before the hour. So substring(...,13,10) still picks the time
        ' part, as it did on SQL Server's default date text.
        Assert.Equal("select substring(date_format(b.storydate,'%b %d %Y %h:%i%p'),13,10) Time from storyinfo b", Conv("select substring(convert(varchar(255),b.storydate),13,10) Time from storyinfo b"))
    End Sub

    <Fact>
    Public Sub Datediff_charindex_and_len_are_rewritten()
        ' datediff(n,...) maps to timestampdiff(minute,...) with the arguments in the same order.
        ' charindex maps to locate, which also takes the needle first, and len maps to
        ' char_length.
        Assert.Equal("select timestampdiff(minute,timein,now()) from t where locate('C-58',storycode)=0 and char_length(story)>3",
                     Conv("select datediff(n,timein,getdate()) from t where charindex('C-58',storycode)=0 and len(story)>3"))
    End Sub

    <Fact>
    Public Sub Top_becomes_limit_at_the_end_of_its_query()
        Assert.Equal("select a from t order by a desc limit 1", Conv("select top 1 a from t order by a desc"))
        ' TOP is matched in any letter case. Inside a subquery, its limit is placed just before
        ' the subquery's closing parenthesis, not at the end of the outer query.
        Assert.Equal("select x,(select assignedto from s where s.c=t.c limit 1) as y from t", Conv("select x,(select ToP 1 assignedto from s where s.c=t.c) as y from t"))
    End Sub

    <Fact>
    Public Sub Brackets_and_delete_without_from_are_rewritten()
        ' Bracketed names become backtick-quoted, but the brackets inside the literal '[x]' stay.
        Assert.Equal("select `Word` from `tbl` where `a`='[x]'", Conv("select [Word] from [tbl] where [a]='[x]'"))
        Assert.Equal("delete from tbl_words where word='a'", Conv("delete tbl_words where word='a'"))
    End Sub

    <Fact>
    Public Sub MySQL_text_stays_and_a_second_pass_changes_nothing()
        ' Text already in MariaDB form passes through unchanged, so converting the converter's own
        ' output again is a no-op. The loop checks the same thing on converted T-SQL.
        Dim mysqlText As String = "select concat(a,' ',b), now(), ifnull(a,'x'), convert(a, char) from t where p like 'C:\x|%' ESCAPE '|' limit 1"
        Assert.Equal(mysqlText, Conv(mysqlText))
        For Each q As String In {"select top 1 isnull(a,'') + ' ' + b, convert(varchar(5),x), datediff(n,a,getdate()) from [t]", "delete t where x='a' + char(38) + 'b'", "select substring(convert(varchar(255),storydate),13,10) from dbo.storyinfo"}
            Dim once As String = Conv(q)
            Assert.Equal(once, Conv(once))
        Next
    End Sub

    <Fact>
    Public Sub Class1_reads_writes_and_gives_an_empty_table_on_error()
        Dim cn As New Class1
        ' This needs a running database with at least one storyinfo row.
        Assert.True(cn.getqueryresult("select top 1 storycode from storyinfo").Tables(0).Rows.Count = 1)
        ' Clears any row left by an earlier run, so that the insert below cannot collide with it.
        cn.executenonquery1("delete from wordcount where storycode='CORE-TEST'")
        ' A successful executenonquery1 returns Nothing.
        Assert.Null(cn.executenonquery1("insert into wordcount(storycode,wordcount) values('CORE-TEST',42)"))
        ' Extra arguments bind positionally to @p0, @p1 and so on.
        Assert.Equal("42", cn.getqueryresult("select wordcount from wordcount where storycode=@p0", "CORE-TEST").Tables(0).Rows(0)(0).ToString())
        cn.executenonquery1("delete wordcount where storycode='CORE-TEST'")
        Assert.Equal(0, cn.getqueryresult("select * from wordcount where storycode='CORE-TEST'").Tables(0).Rows.Count)
        ' A parameter round trip keeps the quote, the backslashes and the euro sign intact.
        Assert.Equal("it's C:\dir\ €", cn.getqueryresult("select @p0", "it's C:\dir\ €").Tables(0).Rows(0)(0).ToString())
        ' A failing query still gives a DataSet with one empty table rather than throwing, and it
        ' leaves a message in err1.
        Dim bad As DataSet = cn.getqueryresult("select nosuchcolumn from nosuchtable")
        Assert.Equal(1, bad.Tables.Count)
        Assert.Equal(0, bad.Tables(0).Rows.Count)
        Assert.NotEqual("", cn.err1)
    End Sub

    <Fact>
    Public Sub Opening_a_story_locks_it_for_that_user_until_the_editor_closes()
        ' The name column uses T-SQL + concatenation, as the program's own queries do. The
        ' assertion below expects it to equal the name that employeeworkstatus reports for the
        ' holder of the lock.
        Dim emp As DataRow = Module1.conn.getqueryresult("select employeecode, firstname + ' ' + middlename + ' ' + lastname from employee").Tables(0).Rows(0)
        Dim story As String = Module1.conn.getqueryresult("select storycode from storyinfo").Tables(0).Rows(0)(0).ToString()
        Module1.Empcode = emp(0).ToString()
        ' Records the first employee as working on the first story; this is the lock.
        Module1.getfunction.employeeworkenrty(story, Module1.Empcode)
        Assert.Equal(emp(1).ToString(), Module1.getfunction.employeeworkstatus(story, Module1.Empcode))
        Module1.delete_log(story)
        ' An empty string from employeeworkstatus means nobody holds the story any more.
        Assert.Equal("", Module1.getfunction.employeeworkstatus(story, Module1.Empcode))
    End Sub

End Class
