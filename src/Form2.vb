''' <summary>
''' Lets the user pick a date on a month calendar and writes it as the Datum of the diary entry that
''' cerun501 currently shows, then closes; Cancel closes without writing. cerun501.Power is held
''' False while the row is rewritten and set True again, with RefreshTimer restarted, only after the
''' update has run.
''' </summary>
Public Class Form2


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Me.Close()

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        cerun501.Power = False
        Dim Datum As Object = FormatDateTime(MonthCalendar1.SelectionStart.Date, DateFormat.ShortDate)

        ' The target row is the ID stored in idx at CurrentIndex, so whichever entry is selected
        ' when OK is pressed gets the new date.
        Dim mycmd2 As System.Data.SqlServerCe.SqlCeCommand = New System.Data.SqlServerCe.SqlCeCommand("UPDATE Tagebuch SET Datum='" & cerun501.ConvertSQLDate(Datum) & "' WHERE [ID] = " & cerun501.idx(cerun501.CurrentIndex), DiaryDatabase.Connection)
        mycmd2.ExecuteNonQuery()
        mycmd2.Dispose()

        cerun501.Power = True
        cerun501.RefreshTimer.Enabled = True
        Me.Close()


    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call initsprache()

    End Sub
    Sub initsprache()
        If cerun501.Sprache = 0 Then
        Else
            Me.Text = "Change Date..."
            MenuItem1.Text = "Cancel"
            MenuItem2.Text = "OK"
        End If

    End Sub


    Private Sub Form2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Centres the calendar on the form, e.g. form width 240 and calendar width 164 give Left =
        ' 38.
        MonthCalendar1.Left = CInt((Me.Width - MonthCalendar1.Width) / 2)
        MonthCalendar1.Top = CInt((Me.Height - MonthCalendar1.Height) / 2)

    End Sub

End Class
