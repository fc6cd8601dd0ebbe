Imports System.Reflection
Imports System.Threading

''' <summary>
''' A message box that no test answers would hold the whole run: one left open for ten seconds is closed and its text
''' written to the error output, so the test that raised it fails on its own assertions instead.
''' </summary>
Public Module Watchdog
    Private _thread As Thread

    Public Sub Start()
        If _thread IsNot Nothing Then Return
        _thread = New Thread(AddressOf Watch) With {.IsBackground = True}
        _thread.Start()
    End Sub

    Private Sub Watch()
        Dim seen As New Dictionary(Of Form, Date)
        Do
            Thread.Sleep(1000)
            Try
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not f.GetType().Name.Contains("MessageBox") Then Continue For
                    If Not seen.ContainsKey(f) Then seen(f) = Now
                    If (Now - seen(f)).TotalSeconds < 10 Then Continue For
                    Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    Console.Error.WriteLine("Unanswered message box closed: " & If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                    Dim box As Form = f
                    f.BeginInvoke(New MethodInvoker(Sub() box.DialogResult = DialogResult.Cancel))
                    seen.Remove(f)
                Next
            Catch ex As Exception
            End Try
        Loop
    End Sub
End Module
