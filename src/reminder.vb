''' <summary>
''' Holds a reminder message and an "HH:mm" alarm time, and shows a bottom-right notice when that
''' time comes. btnsave_Click checks the input, stores it in the shared fields, starts Timer1, runs
''' one tick at once and hides the form. Each tick checks whether the alarm falls in the five
''' minutes starting now. If it does, the tick fills and shows Formnotifiy, beeps and stops the
''' timer. Every handler reports errors in a message box and logs them through
''' getfunction.createLogFile.
''' </summary>
Public Class reminder
    ''' <summary>
    ''' Set only by btnsave_Click and read by Timer1_Tick: rtext is the notice text and alarmt is
    ''' the alarm time as "HH:mm".
    ''' </summary>
    Dim rtext, alarmt As String

    Private Sub reminder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.TopMost = True
        Catch ex As Exception
            MsgBox("reminder_Load" & ex.Message)
            getfunction.createLogFile("reminder_Load :" & ex.Message)
        End Try
    End Sub

   
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim ctimer As String = DateTime.Now.ToString("HH:mm")

            Dim str() As String = Split(ctimer, ":")
            Dim hh As Integer = Integer.Parse(str(0))
            ' Minutes past 59 roll into the hour through AddMinutes, so 10:57 gives mm = 62 and
            ' stimer "11:02".
            Dim mm As Integer = Integer.Parse(str(1)) + 5

            Dim stimer As String = DateTime.Today.AddHours(hh).AddMinutes(mm).ToString("HH:mm")
            ' Zero-padded "HH:mm" strings sort like times. At 10:57 an alarm of "11:00" passes,
            ' because "10:57" <= "11:00" < "11:02".
            If alarmt >= ctimer And alarmt < stimer Then

                ' The notice's own size puts it in the bottom-right corner of the working area,
                ' which leaves out the taskbar (Mono scales it to its larger font, past 220x130).
                Dim xip As Integer = Screen.PrimaryScreen.WorkingArea.Width - Formnotifiy.Width
                Dim Yip As Integer = Screen.PrimaryScreen.WorkingArea.Height - Formnotifiy.Height
                Formnotifiy.SetDesktopLocation(xip, Yip)
                Formnotifiy.labdata.Text = rtext
                Formnotifiy.TopMost = True
                Formnotifiy.Show()
                System.Media.SystemSounds.Beep.Play()
                ' Stopping the timer keeps the notice from being shown again on later ticks.
                Timer1.Enabled = False


            End If
        Catch ex As Exception
            MsgBox("Timer1_Tick  ~ frm_remainder" & ex.Message)
            getfunction.createLogFile("reminder_Timer1_Tick :" & ex.Message)
        End Try
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            rtext = remaindtext.Text
            If rtext = "" Then
                MsgBox("Remainder subject should not be empty", MsgBoxStyle.Information, "Galvevo")
             
            Else
                If alarmtime.Text < DateTime.Now.ToString("HH:mm") Then
                    MsgBox("Time is not less then current time, Time should be in 24 hours format", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                ElseIf alarmtime.Text > "23:55" Or alarmtime.Text < "00:01" Then
                    MsgBox("Sorry, You have insert wrong time", MsgBoxStyle.Information, "Galvevo")
                    Exit Sub
                Else
                    alarmt = alarmtime.Text.ToString
                    Timer1.Enabled = True
                    ' The immediate tick shows the notice at once if the alarm is due within five
                    ' minutes, without waiting a full timer interval.
                    Timer1_Tick(sender, e)
                    ' Hiding the form keeps its fields and Timer1 running.
                    Me.Visible = False
                End If
            End If
        Catch ex As Exception
            MsgBox("btnsave_Click ~ frm_remainder" & ex.Message)
            getfunction.createLogFile("reminder_btnsave_Click :" & ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Me.Close()
        Catch ex As Exception
            MsgBox("Button1_Click~ frm_remainder" & ex.Message)
            getfunction.createLogFile("reminder_Button1_Click :" & ex.Message)
        End Try
    End Sub
End Class
