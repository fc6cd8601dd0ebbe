Public Class clsGetPermissions

    ' Rights row (assign_permission, transfer_permission, delete_permission, pending_permission)
    ' of an employee code or a group code.
    Public Function permissionassign(ByVal code As String) As DataSet
        Return conn.getqueryresult("select * from employeepermission where employeecode=@p0", code)
    End Function

End Class
