Imports System.Data.SqlServerCe

Module DiaryDatabase
    ' Opened by createDB and kept open until Beenden closes it.
    Public Connection As SqlCeConnection

    ''' <summary>
    ''' Shows a listed entry and makes it the current one: CurrentIndex and the combo line follow
    ''' its position in idx, then title, note, attachment and preview are filled. An ID that is not
    ''' listed changes nothing. Power is False while the boxes are filled, so changeRecord writes
    ''' nothing and the combo loads nothing.
    ''' </summary>
    Public Sub showRecord(ByVal id)
        Dim nr, pos As Integer
        For nr = 1 To nmax
            If idx(nr) = id Then pos = nr : Exit For
        Next
        If pos = 0 Then Exit Sub
        Power = False
        CurrentIndex = pos
        CategoryBox.SelectedIndex = pos - 1
        Dim sqlcmd As New SqlCeCommand("SELECT Thema, Textx, Datei FROM Tagebuch WHERE [ID] = @ID", Connection)
        sqlcmd.Parameters.AddWithValue("@ID", idx(pos))
        Dim sqldata As SqlCeDataReader = sqlcmd.ExecuteReader()
        If sqldata.Read() Then
            ' ToString gives "" for NULL.
            TitleBox.Text = sqldata("Thema").ToString
            NoteBox.Text = sqldata("Textx").ToString
            dateix = sqldata("Datei").ToString
        End If
        sqldata.Close()
        sqlcmd.Dispose()
        ' The preview: the picture itself, or the icon of a video, a sound or any other file.
        PhotoBox1.Image = Nothing
        Select Case datei3(dateix)
            Case "bmp", "jpg", "jpeg", "gif", "png", "2bp"
                Try
                    PhotoBox1.Image = New Bitmap(dateix)
                Catch
                End Try
            Case "wmv", "mpg", "mp4", "m4v", "asf", "avi"
                PhotoBox1.Image = PhotoBox2.Image
            Case "mp3", "wav", "mid", "mp2", "wma"
                PhotoBox1.Image = PhotoBox3.Image
            Case Else
                If dateix <> "" Then PhotoBox1.Image = PhotoBox4.Image
        End Select
        Power = True
    End Sub
End Module
