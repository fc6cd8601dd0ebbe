' Creates every concrete Form in the application assembly that has a parameterless constructor,
' disposes it at once, and collects the name and inner message of each one whose construction
' throws. It then reads every static Bitmap property of the generated resources class.
Imports System.Reflection

''' <summary>
''' Every form of the build is created (InitializeComponent reads its resources), and every My.Resources image loads.
''' </summary>
Public Class ResourceTests

    <Fact>
    Public Sub Every_form_opens_without_a_missing_resource()
        Dim failed As New List(Of String)
        Dim opened As Integer = 0
        For Each t As Type In GetType(Module1).Assembly.GetTypes()
            ' Activator.CreateInstance below needs a parameterless constructor, so abstract types,
            ' non-forms and forms that take arguments are skipped.
            If t.IsAbstract OrElse Not GetType(Form).IsAssignableFrom(t) OrElse t.GetConstructor(Type.EmptyTypes) Is Nothing Then Continue For
            Try
                CType(Activator.CreateInstance(t), Form).Dispose()
                opened += 1
            Catch ex As TargetInvocationException
                ' A constructor's exception reaches here wrapped in TargetInvocationException, so
                ' the inner message is the one that names the failing resource.
                failed.Add(t.Name & ": " & ex.InnerException.Message)
            End Try
        Next
        Assert.Empty(failed)
        ' This floor keeps the test from passing with an empty failure list when the filter lets
        ' almost nothing through.
        Assert.True(opened > 80)
    End Sub

    <Fact>
    Public Sub Every_named_image_of_My_Resources_loads()
        Dim module_ As Type = GetType(Module1).Assembly.GetType("Galvevo.My.Resources.Resources")
        For Each p As PropertyInfo In module_.GetProperties(BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
            If p.PropertyType Is GetType(System.Drawing.Bitmap) Then Assert.NotNull(p.GetValue(Nothing))
        Next
    End Sub
End Class
