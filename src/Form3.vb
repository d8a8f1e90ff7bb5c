''' <summary>
''' Searches diary entries whose Textx or Thema contains the typed word and lists the hits in a
''' grid. On OK the third column of the selected row is taken as the record key, matched against
''' cerun501.idx to move CurrentIndex, and passed to DiaryDatabase.showRecord before the form
''' closes.
''' </summary>
Public Class Form3

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error Resume Next

        ' Cleared first so that, with errors skipped, a failed query leaves an empty grid rather
        ' than stale hits.
        DataGrid1.DataSource = Nothing
        Dim mycmd As System.Data.SqlServerCe.SqlCeCommand
        Dim Feld

        Feld = TextBox1.Text

        ' The word goes in through parameters wrapped in % so it matches anywhere in either field;
        ' empty text matches every row whose field is not null.
        mycmd = New System.Data.SqlServerCe.SqlCeCommand("SELECT * FROM Tagebuch WHERE [Textx] LIKE @Suche1 OR [Thema] LIKE @Suche2", DiaryDatabase.Connection)
        mycmd.Parameters.AddWithValue("@Suche1", "%" & Feld & "%")
        mycmd.Parameters.AddWithValue("@Suche2", "%" & Feld & "%")

        Dim Tagebuch As New DataTable("Tagebuch")

        Dim da As New System.Data.SqlServerCe.SqlCeDataAdapter(mycmd)
        da.Fill(Tagebuch)
        da.Dispose() : mycmd.Dispose()
        DataGrid1.DataSource = Tagebuch

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        On Error Resume Next

        Dim row, column, Feld
        Dim nr
        row = DataGrid1.CurrentRowIndex
        ' Column 2 is chosen by position in the SELECT * result, so it depends on the table's
        ' column order.
        column = 2
        Feld = DataGrid1.Item(row, column)
        ' With no hit or no row selected the read fails or meets the grid's empty new row, and the
        ' search stays open.
        If Err.Number <> 0 Or IsDBNull(Feld) Then Exit Sub
        ' If no idx entry matches (a month filter can leave the entry out of the list),
        ' CurrentIndex keeps its old value and showRecord changes nothing.
        For nr = 1 To cerun501.nmax
            If Feld = cerun501.idx(nr) Then
                cerun501.CurrentIndex = nr
                Exit For
            End If
        Next

        ' Called with Feld even when no idx entry matched.
        Call DiaryDatabase.showRecord(Feld)
        Me.Close()


    End Sub

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call initsprache()

    End Sub
    Sub initsprache()
        If cerun501.Sprache = 0 Then
        Else
            Me.Text = "Search..."
            Label1.Text = "Please enter a word:"
            MenuItem1.Text = "Cancel"

        End If

    End Sub

    Private Sub InputPanel1_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputPanel1.EnabledChanged

        On Error Resume Next

        Dim visibleHeight


        visibleHeight = InputPanel1.VisibleDesktop.Height

        If InputPanel1.Enabled = True Then
            ' With the soft keyboard up the grid ends 4 pixels above the visible desktop area, and
            ' it grows back to the form height once the keyboard is hidden.
            DataGrid1.Height = visibleHeight - DataGrid1.Top - 4
        Else
            DataGrid1.Height = Me.Height - DataGrid1.Top - 4
        End If

    End Sub

End Class
