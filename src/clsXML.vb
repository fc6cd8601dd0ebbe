''' <summary>
''' Builds SELECT statements, passes them to Class1.getqueryresult, and either writes the resulting
''' DataSet to a file with WriteXml or returns it to the caller. Every method catches its own
''' exceptions, shows them in a message box, and then returns Nothing, because no Return follows the
''' Catch. CreateXmlUser_Preference also reads and sets variables declared outside this class,
''' namely notset, defkeybord, deffntsize and userfont. It falls back from the employee's row to the
''' group's row, and then to a literal default row.
''' </summary>
Public Class clsXML
    Public Function CreateXml(ByVal filename As String, ByVal tableName As String)
        Dim ds As New DataSet
        Dim obj As Class1
        obj = New Class1
        Try

            Dim query As String = "select * from  " & tableName & " "

            ds = obj.getqueryresult(query)
            ds.WriteXml(filename)
            ' Returns False after a successful write, not True.
            Return False
        Catch ex As Exception
            MsgBox("CreateXml" & ex.Message)
        End Try

    End Function

    Public Function CreateXmlDesk(ByVal filename As String, ByVal tableName As String)
        Dim ds As New DataSet
        Dim obj As Class1
        obj = New Class1
        Try

            ' Uses CenterCode and publicationcode, which are declared outside this class, to keep
            ' only the rows for the current center and publication, sorted by description.
            Dim query As String = "select * from  " & tableName & " where centercode='" & CenterCode & "' and publicationcode='" & publicationcode & "' order by description"

            ds = obj.getqueryresult(query)
            ds.WriteXml(filename)
            Return False
        Catch ex As Exception
            MsgBox("CreateXml" & ex.Message)
        End Try

    End Function

    Public Function CreateXmlEmployee(ByVal usercode As String, ByVal password As String) As DataSet
        Dim ds As New DataSet
        Dim obj As Class1
        obj = New Class1
        Try

            Dim query As String = "select FirstName,MiddleName,LastName,displayname, EmployeeCode,DesignationCode," & _
                 "DeskCode,CenterCode,GroupCode,usercode,mobile,email,publicationcode from employee where usercode =@p0 and password=@p1"
            ' Passes usercode and password as the extra arguments, to be used as the values of @p0
            ' and @p1.
            ds = obj.getqueryresult(query, usercode, password)
            Return ds
        Catch ex As Exception
            MsgBox("CreateXmlEmployee" & ex.Message)
        End Try

    End Function

    Public Function CreateXmlAllEmployee(ByVal filename As String)
        Dim ds As New DataSet
        Dim obj As Class1
        obj = New Class1
        Try

            ' Leaves out publicationcode and password, and sorts by first name.
            Dim query As String = "select FirstName,MiddleName,LastName,displayname, EmployeeCode,DesignationCode," & _
                 "DeskCode,CenterCode,GroupCode,usercode,mobile,email from employee order by firstname"
            ds = obj.getqueryresult(query)
            ds.WriteXml(filename)
            Return False
        Catch ex As Exception
            MsgBox("CreateXmlAllEmployee" & ex.Message)
        End Try

    End Function

    Public Function CreateXmlAllEdition(ByVal filename As String)
        Dim ds As New DataSet
        Dim obj As Class1
        obj = New Class1
        Try

            Dim query As String = "select editioncode,description,defaultpagecode,edshortname from editions"
            ds = obj.getqueryresult(query)
            ds.WriteXml(filename)
            Return False
        Catch ex As Exception
            MsgBox("CreateXmlAllEdition" & ex.Message)
        End Try

    End Function
    Public Function CreateXmlUserPermissions(ByVal empcode As String) As DataSet
        Dim ds As New DataSet
        Dim obj As Class1
        obj = New Class1
        Try

            Dim query As String = "select * from UserPermissions where employeecode ='" & empcode & "'"
            ds = obj.getqueryresult(query)
            Return ds
        Catch ex As Exception
            MsgBox("CreateXmlUserPermissions" & ex.Message)
        End Try
    End Function
    ' code here for setting preference after login
    Public Function CreateXmlUser_Preference(ByVal empcode As String) As DataSet
        Dim ds As New DataSet
        Dim obj As Class1
        obj = New Class1
        Try

            Dim query As String = "select * from User_Preference where employeecode ='" & empcode & "'"
            ' Uses conn rather than the local Class1 object for this first lookup.
            ds = conn.getqueryresult(query)
            'checking if null then seting defult preference for user
            If ds.Tables(0).Rows.Count = 0 Then
                ds = Nothing
                query = ""
                query = "select * from User_Preference where employeecode ='" & GroupCode & "'"

                ds = obj.getqueryresult(query)
                'checking if nothing in defult setings 
                If ds.Tables(0).Rows.Count = 0 Then
                    ds = Nothing
                    notset = True
                    If (db_name = "sql") Then
                        query = "SELECT '" & empcode & "', 'N', 'Y', 'Y', 'N', 'Y', 'Y', 'Y', 'N', 'Y', 'Y', 'Y', 'Y', 'N', 'N', 'Y', '32000', '', 20, 'Roman', 'N', 'N', 'N', 'English', '', '', '', ''"
                    ElseIf (db_name = "mysql") Then
                        ' MySQL gets FROM DUAL appended to the same literal row.
                        query = "SELECT '" & empcode & "', 'N', 'Y', 'Y', 'N', 'Y', 'Y', 'Y', 'N', 'Y', 'Y', 'Y', 'Y', 'N', 'N', 'Y', '32000', '', 20, 'Roman', 'N', 'N', 'N', 'English', '', '', '', '' FROM DUAL"
                    Else
                    End If
                    ds = obj.getqueryresult(query)
                End If
            End If
            'set value
            If Not ds.Tables(0).Rows.Count = 0 Then
                If notset Then
                    defkeybord = "Remington"
                Else
                    defkeybord = ds.Tables(0).Rows(0).Item("defkeybord").ToString
                End If
            End If
            If Not ds.Tables(0).Rows.Count = 0 Then
                If notset Then
                    deffntsize = "16"
                Else
                    deffntsize = ds.Tables(0).Rows(0).Item("font_size").ToString
                End If
            End If
            If Not ds.Tables(0).Rows.Count = 0 Then
                If notset Then
                    ' Takes the font from the MetterFont application setting.
                    userfont = configurationAppSettings.GetValue("MetterFont", GetType(String))
                Else
                    userfont = ds.Tables(0).Rows(0).Item("def_font_name").ToString
                End If
            End If
            query = ""
            Return ds
        Catch ex As Exception
            MsgBox("CreateXmlUser_Preference" & ex.Message)
        End Try
    End Function
    Public Function CreateXmlCaption(ByVal tableName As String, ByVal languagecode As String) As DataSet
        Dim ds As New DataSet
        Dim obj As Class1
        obj = New Class1
        Try

            ' Inserts languagecode without quotes, so it must be numeric text; for example, 2
            ' gives where languageid=2.
            Dim query As String = "select * from  " & tableName & "  where languageid=" & languagecode & ""
            ds = obj.getqueryresult(query)
            Return ds
        Catch ex As Exception
            MsgBox("CreateXmlCaption" & ex.Message)
        End Try

    End Function
    

End Class
