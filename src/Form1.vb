' Shows and edits diary entries kept in a SQL Server Compact database file in the program folder,
' one row per entry with date, title, ID, text and the path of an attached file. On load the form
' hands its controls to shared variables, reads language, colour and font settings and checks an
' optional password. A one-shot timer then creates or opens the database and fills the entry list.
' comboDB builds that list together with the idx array, which maps list positions counted from 1
' to entry IDs; CurrentIndex points into idx, and every update, delete and attachment command
' targets idx(CurrentIndex). The Power flag is cleared while code changes the list or text boxes
' itself, so those changes are neither loaded nor written back, while typing saves at once.
Imports System.io
Imports System.Drawing
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlServerCe
Imports Microsoft.WindowsCE.Forms
Imports Microsoft.WindowsMobile
Public Class Form1


    ''' <summary>
    ''' Startup order matters: settings and language come first, then the optional password check,
    ''' and the database work is left to Timer1 so it runs only after the form has been shown.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        app = "Multimedia Tagebuch"
        exe = "tagebuch.exe"
        ver = "1.5"
        Share = False
        Pfad = apath()
        ' lesenfonts sets its fonts through CategoryBox, TitleBox and NoteBox, so these
        ' assignments must come before it runs.
        CategoryBox = ComboBox1
        TitleBox = TextBox1
        NoteBox = TextBox2
        RefreshTimer = Timer1
        PhotoBox1 = PictureBox1
        PhotoBox2 = PictureBox2
        PhotoBox3 = PictureBox3
        PhotoBox4 = PictureBox4
        ButtonFirst = Button1
        ButtonSecond = Button2
        ButtonThird = Button3
        MainForm = Me
        initsprache()
        ' With a stored password the diary opens only when Form8 accepts it. Otherwise the window
        ' closes as soon as it is made, which ends the program.
        If File.Exists(Pfad & "password.ini") Then
            Dim pw As Form8 = New Form8
            pw.Abfrage = True
            If pw.ShowDialog() <> DialogResult.OK Then BeginInvoke(New MethodInvoker(AddressOf Close)) : Exit Sub
        End If
        lesencolor()
        lesenfonts()
        mouse(0)
        Me.Show()
        Me.Refresh()
        ' Timer1 fires once, after Show and Refresh, and its tick creates or opens the database
        ' and fills the list.
        Timer1.Enabled = True
        msgShare()
    End Sub

    ''' <summary>
    ''' Reads fonts.ini line by line in a fixed order: font name, note font size, bold flag, italic
    ''' flag and then the HTML format setting. With On Error Resume Next, any failing read or
    ''' conversion is skipped and the next line runs.
    ''' </summary>
    Sub lesenfonts()
        On Error Resume Next
        Pfad = apath()
        Dim myStream As StreamReader = File.OpenText(Pfad & "fonts.ini")
        Dim fB, fI As Boolean
        Dim fSize As Integer
        fName = myStream.ReadLine
        fSize = myStream.ReadLine
        fB = myStream.ReadLine
        fI = myStream.ReadLine
        FileHtmlFormat = myStream.ReadLine
        myStream.Close()
        Dim myFontStyle As FontStyle = FontStyle.Regular
        If fB Then myFontStyle = FontStyle.Bold
        If fI Then myFontStyle = FontStyle.Italic
        ' Bold and italic are flags that combine, so both set gives Bold Or Italic; the two single
        ' checks above would otherwise leave only Italic.
        If fB And fI Then myFontStyle = FontStyle.Bold Or FontStyle.Italic
        ' Title and category always use 8 points, and only the note text takes the size read from
        ' the file.
        Dim topFont As Font = New Font(fName, 8, myFontStyle)
        Dim medFont As Font = New Font(fName, fSize, myFontStyle)

        TitleBox.Font = topFont
        NoteBox.Font = medFont
        CategoryBox.Font = topFont

    End Sub

    ''' <summary>
    ''' Applies the language setting to the menus after readSprache has loaded it, and turns off
    ''' features that depend on the mode or the OS version.
    ''' </summary>
    Sub initsprache()
        readSprache()
        ' With Share set and pl.dat present, the two menu items that call wwwTorvirel and
        ' mailTorvirel are disabled.
        If ((Share = True) And (File.Exists(Pfad & "pl.dat"))) = True Then
            MenuItem18.Enabled = False
            MenuItem19.Enabled = False
        End If
        ' On a VersionOS value below 2005 the picture, video and sound attachment items are
        ' disabled, since they rely on SelectPictureDialog.
        If VersionOS() < 2005 Then
            MenuItem21.Enabled = False
            MenuItem25.Enabled = False
            MenuItem28.Enabled = False
        End If
        ' Sprache 0 keeps the German texts from the designer, and any other value replaces them
        ' with English ones.
        If Sprache = 0 Then Exit Sub
        Me.Text = "MM Diary"
        app = "Multimedia Diary.Net"
        MenuItem1.Text = "New"
        MenuItem2.Text = "Menu"
        MenuItem11.Text = "Delete"
        MenuItem12.Text = "Refresh"
        MenuItem24.Text = "Search..."
        MenuItem4.Text = "Edit"
        MenuItem5.Text = "Undo"
        MenuItem6.Text = "Copy"
        MenuItem7.Text = "Paste"
        MenuItem8.Text = "Cut"
        MenuItem9.Text = "Delete"
        MenuItem14.Text = "Help"
        MenuItem15.Text = "Help"
        MenuItem3.Text = "Exit"

        MenuItem13.Text = "Show"
        MenuItem21.Text = "Picture..."
        MenuItem25.Text = "Video..."
        MenuItem28.Text = "Sound..."
        MenuItem26.Text = "File..."
        MenuItem29.Text = "Delete content"
        MenuItem23.Text = "Cancel"

        MenuItem32.Text = "Settings..."
        MenuItem33.Text = "Colors..."
        MenuItem34.Text = "Fonts..."
        MenuItem35.Text = "Password..."
        MenuItem36.Text = "Filter Month"
        MenuItem50.Text = "All"
        MenuItem52.Text = "Call number"
        MenuItem53.Text = "Properties"
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes each tick a single reload; the Refresh menu item
        ' re-enables it to run createDB and comboDB again.
        Timer1.Enabled = False
        createDB()
        comboDB()

    End Sub

    ''' <summary>
    ''' Opens Tagebuch.sdf in the program folder into the shared Connection, creating the file, the
    ''' table and two sample rows when the file does not exist yet.
    ''' </summary>
    Sub createDB()
        Dim dropdb As Object, sqlcmd As String
        On Error Resume Next
        mouse(11)
        dropfile = Pfad & "Tagebuch.sdf"
        ' dropdb becomes True only when the file was missing, so the table and sample rows are
        ' made once, on first use.
        If System.IO.File.Exists(dropfile) = False Then
            Dim dc As SqlCeEngine = New SqlCeEngine("data source=" & dropfile)
            dc.CreateDatabase() ' Datenbankdatei wird im Verzeichnis erzeugt
            dropdb = True
        End If
        ' Refresh runs this again, so the connection of the last run is closed first.
        If Connection IsNot Nothing Then Connection.Close()
        Connection = New SqlCeConnection("data source=" & dropfile)
        Connection.Open() ' öffnen
        If dropdb = True Then
            ' ID is a plain int column and not an identity column, so every insert must supply its
            ' own ID.
            sqlcmd = "CREATE TABLE Tagebuch (Datum datetime,Thema nvarchar(50),ID int,Textx ntext,Datei nvarchar(250))"
            Dim cmd As New SqlCeCommand(sqlcmd, Connection)
            cmd.CommandType = CommandType.Text
            cmd.ExecuteNonQuery()
            ' The two sample entries get IDs 1 and 2 and are dated now and one day later.
            sqlcmd = "INSERT INTO Tagebuch (Datum, Thema, ID, Textx) VALUES ('" & ConvertSQLDate(Now) & "','Erster Eintrag','1','Text')"
            cmd.CommandText = sqlcmd
            cmd.ExecuteNonQuery()
            sqlcmd = "INSERT INTO Tagebuch (Datum, Thema, ID, Textx) VALUES ('" & ConvertSQLDate(DateAdd(DateInterval.Day, 1, Now())) & "','Zweiter Eintrag','2','Text Text')"
            cmd.CommandText = sqlcmd
            cmd.ExecuteNonQuery()
        End If
        mouse(0)
    End Sub

    ''' <summary>
    ''' Rebuilds the entry list from the database, either with all entries or with those of one
    ''' month of the current year, oldest first. It refills idx and sets nmax and imax, then selects
    ''' the last listed entry.
    ''' </summary>
    Sub comboDB()
        Dim sqlcmd As SqlCeCommand = Nothing
        Dim sqldata As SqlCeDataReader = Nothing
        Dim de As Object
        On Error Resume Next
        mouse(11)
        ' Power stays False while the boxes are cleared, so clearing them does not reach
        ' changeRecord and write empty text over the current entry.
        Power = False
        ProgressBar1.Visible = True
        TextBox1.Visible = False
        TextBox1.Text = ""
        TextBox2.Text = ""
        ' filter is "*" or empty for all entries, or a month number from 1 to 12 set by the month
        ' menu items.
        If filter = "" Or filter = "*" Then
            sqlcmd = New SqlCeCommand("SELECT * FROM Tagebuch ORDER BY [Datum] ASC", Connection)
        Else
            Dim vDay2 As Date, d1 As String, d2 As String
            ' The last day of the month is found by going one day back from the first of the next
            ' month. For filter 2 this gives 28 or 29, and for filter 12 DateSerial rolls month 13
            ' over to January of the next year, so the result is 31.
            Dim dx As Date = DateAdd("d", -1, DateSerial(Year(Now()), filter + 1, 1))
            Dim d3 As Object = dx.Day
            vDay2 = DateSerial(Year(Now()), filter, 1)
            ' Both bounds are written as year/month/day strings, for example month 4 gives
            ' year/4/1 and year/4/30.
            d1 = vDay2.Year & "/" & filter & "/" & "1"
            d2 = vDay2.Year & "/" & filter & "/" & d3
            sqlcmd = New SqlCeCommand("SELECT * FROM Tagebuch WHERE [Datum] >= '" & d1 & "' AND [Datum] <= '" & d2 & "' ORDER BY [Datum] ASC", Connection)
        End If
        sqldata = sqlcmd.ExecuteReader()

        Dim data As DataTable = New DataTable("Tagebuch")
        ' The same command is also run through a data adapter only to count its rows; the count
        ' sizes idx and scales the progress bar.
        Dim da As New SqlCeDataAdapter(sqlcmd)
        da.Fill(data)
        Dim n As Object = data.Rows.Count
        data.Dispose()
        da.Dispose()
        ComboBox1.Items.Clear()
        de = 0
        ' idx runs from 0 to n, and slot 0 is never filled, because list positions are stored from
        ' 1.
        ReDim idx(n)
        imax = 0
        ' Each list line is the short date, a space, the first two letters of the weekday name,
        ' ten spaces, "#" and the ID. ComboBox1_SelectedIndexChanged reads the ID back from the
        ' text after the "#".
        Dim s1 As Object = Space(10) & "#"
        While sqldata.Read()
            Dim dt As String = sqldata("Datum")
            dt = FormatDateTime(dt, DateFormat.ShortDate)
            Dim zahl As Object = sqldata("ID")
            Dim wkd As String = " " & Mid(WeekdayNameB(DateAndTime.Weekday(dt)), 1, 2)
            Dim index As Object = dt & wkd & s1 & zahl
            ComboBox1.Items.Add(index)
            de = de + 1
            ' idx(de) holds the ID of the de-th listed entry, so idx(1) is the oldest entry shown.
            idx(de) = zahl
            ' imax ends as the highest ID in the listed rows, and MenuItem1 builds the next ID
            ' from it.
            If zahl > imax Then imax = zahl
            ' Progress in percent, for example the third of four rows gives 3 * 100 / 4 = 75.
            ProgressBar1.Value = de * 100 / n
            ' In Share mode at most three entries are listed.
            If Share = True Then
                If de >= 3 Then Exit While
            End If
        End While
        nmax = de

        sqldata.Close()
        sqlcmd.Dispose()
        ' CurrentIndex counts from 1 like idx, so setting it to nmax points at the newest listed
        ' entry.
        CurrentIndex = nmax ' letzten Datensatz anzeigen
        mouse(0)
        ' Power is set back to True before the selection changes, so SelectedIndexChanged runs and
        ' shows the selected entry; SelectedIndex counts from 0, hence the minus one.
        Power = True
        ComboBox1.SelectedIndex = CurrentIndex - 1
        ProgressBar1.Visible = False
        TextBox1.Visible = True
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' Showing the input panel raises EnabledChanged, and that handler shrinks the note box.
        InputPanel1.Enabled = True
    End Sub
    ''' <summary>
    ''' Each change to the title is saved at once, unless Power is False.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        changeRecord()
    End Sub

    ''' <summary>
    ''' Sizes the note box so that it ends 4 pixels above the input panel while the panel is shown,
    ''' and 4 pixels above the bottom of the form otherwise.
    ''' </summary>
    Private Sub InputPanel1_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputPanel1.EnabledChanged
        Dim Bildschirmhöhe As Object
        Bildschirmhöhe = InputPanel1.VisibleDesktop.Height
        If InputPanel1.Enabled = True Then
            TextBox2.Height = Bildschirmhöhe - TextBox2.Top - 4
        Else
            TextBox2.Height = Me.ClientSize.Height - TextBox2.Top - 4
        End If
    End Sub

    ''' <summary>
    ''' Steps one entry back in list order.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim vIndex As Object
        ' With no listed entry there is nothing to step back to.
        If nmax = 0 Then Exit Sub
        Power = False
        CurrentIndex = CurrentIndex - 1 ' ein Datensatz zurück
        ' The position stops at the first entry instead of going below 1.
        If CurrentIndex <= 0 Then CurrentIndex = 1
        vIndex = idx(CurrentIndex)
        ' Power is False during showRecord, so text loaded into the boxes does not trigger
        ' changeRecord's updates.
        showRecord(vIndex)
        Power = True

    End Sub

    ''' <summary>
    ''' Steps one entry forward in list order, stopping at the last listed entry.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim vIndex As Object
        Power = False
        CurrentIndex = CurrentIndex + 1 ' ein Datensatz vorwärts
        If CurrentIndex > nmax Then CurrentIndex = nmax
        vIndex = idx(CurrentIndex)
        showRecord(vIndex)
        Power = True
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error Resume Next
        ' Power is False while comboDB or the buttons change the list themselves.
        If Power = False Then Exit Sub
        ' SelectedIndex counts from 0 and CurrentIndex from 1, so they differ by one.
        CurrentIndex = ComboBox1.SelectedIndex + 1
        Dim ss As Object, pos As Object
        ss = ComboBox1.Text
        ' The ID is read from the list text rather than from idx. For a line ending in "#7", pos
        ' points just past the "#", Mid takes up to ten characters, and Int turns "7" into 7.
        pos = InStr(ss, "#") + 1
        Dim id As Object = Int(Trim(Mid(ss, pos, 10)))
        showRecord(id)

    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        InputPanel1.Enabled = True
    End Sub

    ''' <summary>
    ''' Each change to the note text is saved at once, unless Power is False.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        changeRecord()
    End Sub

    ''' <summary>
    ''' Writes both the title and the note text back to the entry with ID idx(CurrentIndex), using
    ''' two parameterised updates on one command. It does nothing while Power is False, which is how
    ''' loading and clearing the boxes avoid writing.
    ''' </summary>
    Sub changeRecord()
        Dim sqlcmd As SqlCeCommand, sqlString As String
        If Power = False Then Exit Sub
        sqlcmd = New SqlCeCommand(sqlString, Connection)
        sqlString = "UPDATE Tagebuch SET Thema=@Thema WHERE [ID] = " & idx(CurrentIndex)
        sqlcmd.CommandText = sqlString
        sqlcmd.Parameters.Add(New SqlCeParameter("@Thema", TextBox1.Text))
        sqlcmd.ExecuteNonQuery()
        ' The parameter list is cleared so that the second statement carries only its own
        ' parameter.
        sqlcmd.Parameters.Clear()

        sqlString = "UPDATE Tagebuch SET Textx=@Textx WHERE [ID] = " & idx(CurrentIndex)
        sqlcmd.CommandText = sqlString
        ' The note text is passed as NText to match the ntext column, so it is not held to a fixed
        ' length like the nvarchar(50) title.
        Dim textParam As New SqlCeParameter("@Textx", SqlDbType.NText)
        textParam.Value = TextBox2.Text
        sqlcmd.Parameters.Add(textParam)
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' Undo, copy, cut, paste and delete act only on whichever of the two text boxes has focus.
        If TextBox1.Focused = True Then TextBox1.Undo()
        If TextBox2.Focused = True Then TextBox2.Undo()
    End Sub

    ''' <summary>
    ''' Adds a new entry dated now with the word New in the current language as its text, and then
    ''' shows it.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' In Share mode no entry is added once three are listed, and msgShare is shown instead.
        If (Share = True) And (nmax >= 3) Then
            msgShare()
            Exit Sub
        End If
        Dim s1 As Object, i As Object = Nothing
        Dim sqlcmd As SqlCeCommand, sqlString As String
        If Sprache = 0 Then s1 = "Neu"
        If Sprache = 1 Then s1 = "New"
        ' The next ID is one above the highest ID, for example IDs 1, 2 and 5 give 6, so all entries
        ' are listed first. Only the text is set; title and file stay empty.
        filter = "*"
        comboDB()
        i = imax + 1
        sqlcmd = New SqlCeCommand(sqlString, Connection)
        ' Title and file columns are left out of the insert, so they stay empty.
        sqlString = "INSERT INTO Tagebuch (Datum, ID, Textx) VALUES ('" & ConvertSQLDate(Now) & "','" & i & "','" & s1 & "')"
        sqlcmd.CommandText = sqlString
        sqlcmd.ExecuteNonQuery()
        ' The list is rebuilt again so that the new row appears in it and in idx before
        ' showRecord.
        comboDB()
        showRecord(i)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim sx As Object
        If TextBox1.Focused = True Then sx = TextBox1.SelectedText
        If TextBox2.Focused = True Then sx = TextBox2.SelectedText
        Clipboard.SetDataObject(sx)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim ax As String
        Dim ClipData As IDataObject = Clipboard.GetDataObject()
        ' Only text data is taken from the clipboard, and it replaces the selection in the focused
        ' box.
        ax = CStr(ClipData.GetData(DataFormats.Text))
        If TextBox1.Focused = True Then TextBox1.SelectedText = ax
        If TextBox2.Focused = True Then TextBox2.SelectedText = ax
    End Sub

    ''' <summary>
    ''' Cut copies the selection of the focused box to the clipboard and then empties it.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim sx As Object
        If TextBox1.Focused = True Then sx = TextBox1.SelectedText
        If TextBox2.Focused = True Then sx = TextBox2.SelectedText
        Clipboard.SetDataObject(sx)
        If TextBox1.Focused = True Then TextBox1.SelectedText = ""
        If TextBox2.Focused = True Then TextBox2.SelectedText = ""
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        If TextBox1.Focused = True Then TextBox1.SelectedText = ""
        If TextBox2.Focused = True Then TextBox2.SelectedText = ""
    End Sub

    ''' <summary>
    ''' The connection is closed before the form, so the database file is released.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Connection.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the current entry after a Yes, then rebuilds the list, which again selects the last
    ''' listed entry.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim sqlcmd As SqlCeCommand, sqlString As String
        On Error Resume Next
        ' CurrentIndex 0 means no entry is selected, so there is nothing to delete.
        If CurrentIndex = 0 Then Exit Sub
        Dim antw As Object
        If Sprache = 0 Then antw = MsgBox("Wollen Sie diesen Datensatz #" & ComboBox1.Text & " wirklich löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Löschen...")
        If Sprache = 1 Then antw = MsgBox("Would you like delete this record #" & ComboBox1.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete...")
        If antw = vbNo Then Exit Sub
        sqlcmd = New SqlCeCommand(sqlString, Connection)
        ' The row is found by its ID, taken from idx at the current list position.
        sqlString = "DELETE Tagebuch WHERE [ID] = " & idx(CurrentIndex)
        sqlcmd.CommandText = sqlString
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        comboDB()
    End Sub

    ''' <summary>
    ''' Hides the input panel and opens Form2 without waiting for it to close.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        InputPanel1.Enabled = False
        Dim x As Form2 = New Form2
        x.Show()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        Dim Pos As New Point
        ' ContextMenu1.Show takes a point relative to the form, so the tap point inside the
        ' picture box is shifted by the box's Left and Top.
        Pos.X = PictureBox1.Left + e.X
        Pos.Y = PictureBox1.Top + e.Y
        ContextMenu1.Show(Me, Pos)
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        InputPanel1.Enabled = False
        Dim fixsearch As Form3 = New Form3
        fixsearch.Show()
    End Sub

    ''' <summary>
    ''' Lets the user pick a picture and stores its full path in the Datei column of the current
    ''' entry, then shows the entry again so the new attachment appears.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        On Error Resume Next
        Dim x As String
        Dim sqlcmd As SqlCeCommand, sqlString As String
        Dim ofd As Microsoft.WindowsMobile.Forms.SelectPictureDialog = New Microsoft.WindowsMobile.Forms.SelectPictureDialog
        If Sprache = 0 Then ofd.Title = "Bild auswählen..."
        If Sprache = 1 Then ofd.Title = "Select Picture..."
        ofd.ShowDialog()
        x = ofd.FileName
        ' An empty FileName means the dialog was cancelled, so the entry is left unchanged.
        If x = "" Then Exit Sub
        sqlcmd = New SqlCeCommand(sqlString, Connection)
        sqlString = "UPDATE Tagebuch SET Datei=@Datei WHERE [ID] = " & idx(CurrentIndex)
        sqlcmd.CommandText = sqlString
        sqlcmd.Parameters.Add(New SqlCeParameter("@Datei", x))
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        showRecord(idx(CurrentIndex))
    End Sub

    ''' <summary>
    ''' Opens the attachment path held in dateix. Values from datei3 that match the listed image
    ''' types open the picturex dialog, and any other value is passed to shellY.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim image As Object
        Dim obImage1 As picturex
        image = datei3(dateix)
        Select Case image
            Case "bmp", "jpg", "jpeg", "gif", "png", "2bp"
                ' The full view is refused on a VersionOS value below 2004 with a message in the
                ' current language.
                If VersionOS() < 2004 Then
                    If Sprache = 0 Then MsgBox("Die Vollbilddarstellung (Querformat) wird erst ab PPC 2003 SE unterstützt.")
                    If Sprache = 1 Then MsgBox("The fullview (Landscape mode) support only at PPC 2003 SE and higher.")
                    Exit Sub
                End If
                obImage1 = New picturex
                obImage1.ShowDialog()
            Case Else
                shellY(dateix)
        End Select
    End Sub

    ''' <summary>
    ''' Same as the picture item, but the dialog is limited to video types and starts in the video
    ''' folder for the current language.
    ''' </summary>
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        On Error Resume Next
        Dim x As String
        Dim sqlcmd As SqlCeCommand, sqlString As String
        Dim ofd As Microsoft.WindowsMobile.Forms.SelectPictureDialog = New Microsoft.WindowsMobile.Forms.SelectPictureDialog
        ofd.Filter = "Videos|*.wmv;*.mpg;*.mp4;*.m4v;*.asf"
        If Sprache = 0 Then ofd.Title = "Video auswählen..."
        If Sprache = 1 Then ofd.Title = "Select Video..."
        If Sprache = 0 Then ofd.InitialDirectory = "My documents\eigene videos"
        If Sprache = 1 Then ofd.InitialDirectory = "My documents\my videos"
        ofd.ShowDialog()
        x = ofd.FileName
        If x = "" Then Exit Sub
        sqlcmd = New SqlCeCommand(sqlString, Connection)
        sqlString = "UPDATE Tagebuch SET Datei=@Datei WHERE [ID] = " & idx(CurrentIndex)
        sqlcmd.CommandText = sqlString
        sqlcmd.Parameters.Add(New SqlCeParameter("@Datei", x))
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        showRecord(idx(CurrentIndex))
    End Sub

    ''' <summary>
    ''' Attaches a file of any type chosen through the standard open dialog, stored as a full path
    ''' like the picture item does.
    ''' </summary>
    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        On Error Resume Next
        Dim x As String
        Dim sqlcmd As SqlCeCommand, sqlString As String
        Dim ofd As OpenFileDialog = New OpenFileDialog
        ofd.ShowDialog()
        x = ofd.FileName
        If x = "" Then Exit Sub
        sqlcmd = New SqlCeCommand(sqlString, Connection)
        sqlString = "UPDATE Tagebuch SET Datei=@Datei WHERE [ID] = " & idx(CurrentIndex)
        sqlcmd.CommandText = sqlString
        sqlcmd.Parameters.Add(New SqlCeParameter("@Datei", x))
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        showRecord(idx(CurrentIndex))
    End Sub

    ''' <summary>
    ''' Same as the picture item, limited to sound types and starting in the music folder for the
    ''' current language.
    ''' </summary>
    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        On Error Resume Next
        Dim x As String
        Dim sqlcmd As SqlCeCommand, sqlString As String
        Dim ofd As Microsoft.WindowsMobile.Forms.SelectPictureDialog = New Microsoft.WindowsMobile.Forms.SelectPictureDialog
        ofd.Filter = "Sound|*.mp3;*.wav;*.mid;*.mp2"
        If Sprache = 0 Then ofd.Title = "Sound auswählen..."
        If Sprache = 1 Then ofd.Title = "Select Sound..."
        If Sprache = 0 Then ofd.InitialDirectory = "My documents\eigene musik"
        If Sprache = 1 Then ofd.InitialDirectory = "My documents\my music"
        ofd.ShowDialog()
        x = ofd.FileName
        If x = "" Then Exit Sub
        sqlcmd = New SqlCeCommand(sqlString, Connection)
        sqlString = "UPDATE Tagebuch SET Datei=@Datei WHERE [ID] = " & idx(CurrentIndex)
        sqlcmd.CommandText = sqlString
        sqlcmd.Parameters.Add(New SqlCeParameter("@Datei", x))
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        showRecord(idx(CurrentIndex))
    End Sub

    ''' <summary>
    ''' After a Yes, clears the stored path of the current entry; the file on the device is not
    ''' touched.
    ''' </summary>
    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Dim sqlcmd As SqlCeCommand, sqlString As String
        Dim antw As Object
        If Sprache = 0 Then antw = MsgBox("Möchten Sie die Datei " & datei12(dateix) & " aus der Datenbank entfernen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If Sprache = 1 Then antw = MsgBox("Would you like remove the file " & datei12(dateix) & " from the database?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If antw = vbNo Then Exit Sub
        sqlcmd = New SqlCeCommand(sqlString, Connection)
        sqlString = "UPDATE Tagebuch SET Datei='' WHERE [ID] = " & idx(CurrentIndex)
        sqlcmd.CommandText = sqlString
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        showRecord(idx(CurrentIndex))
    End Sub

    ''' <summary>
    ''' Hides the input panel and opens Form4 modally.
    ''' </summary>
    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        InputPanel1.Enabled = False
        Dim x As Form4 = New Form4
        x.ShowDialog()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Programminfo()
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        wwwTorvirel()
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        mailTorvirel()
    End Sub

    ''' <summary>
    ''' Shows the help text in the current language, with CR LF pairs between paragraphs.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim s, ss As Object
        InputPanel1.Enabled = False
        ss = Chr(13) & Chr(10)
        If Sprache = 0 Then
            s = "Die Daten des Tagebuchs werden in einer SQL Datenbank gespeichert. Beim 1. Start des Programms "
            s = s + "wird die Datenbank mit einem Datensatz angelegt. Vor dem 1. Start sollten Sie den 'SQL Server Mobile' installieren. "
            s = s + "Diesen finden Sie als Icon in Start > Programme > Telvotra > Tagebuch. Dies ist bei Windows Mobile 6 NICHT erforderlich! " & ss & ss
            s = s + "Allgemein: Alle Eingaben werden sofort und automatisch in der Datenbank gespeichert. " & ss & ss
            s = s + "Bilder: werden als absoluter Pfad gespeichert, d.h. so wie Sie auf Ihrem Gerät vorhanden sind. z.B. "
            s = s + "\My Documents\Eigene Bilder\Img001.jpg. Wenn Sie beim Importieren eines Bildes in der Vorschau kein Bild sehen, "
            s = s + "dann verwenden Sie ein kleineres Bild, also mit einer geringeren Auflösung und Dateigröße. " & ss & ss
            s = s + "HTML-Export: können Sie benutzen um Ihr Tagebuch auf den Desktop PC zu übertragen und auszudrücken. Dabei "
            s = s + "werden alle Dateien (auch Bilder, Videos usw.) in das Verzeichnis 'My Documents\Tagebuch' kopiert. Die Datei 'Tagebuch.htm' "
            s = s + "rufen Sie nach dem Exportieren und Synchronisieren mit dem PC auf."
            MsgBoxB(s, MsgBoxStyle.Question, "Hilfe...")
        Else
            s = "The Data of the Diary is stored in a SQL Database. On first start of the program "
            s = s + "the database will be opened with a new record. Before the first start you should have installed the'SQL Server Mobile'. "
            s = s + "You can find it as icon in 'start > Programs > Telvotra > Diary'. This is NOT NECESSARY on Windows Mobile 6! " & ss & ss
            s = s + "Common: All Entries will be instantly and automatically saved in the Database. " & ss & ss
            s = s + "Pictures: Will be saved as absolute Path, i.e. as they were saved in your device e.g. "
            s = s + "\My Documents\My Pictures\Img001.jpg. If you do not see a preview Picture while importing , "
            s = s + "then use a smaller Picture, means with lower resolution and filesize. " & ss & ss
            s = s + "HTML-Export: you can use to copy your diary to the Desktop PC and print. Therefore "
            s = s + "all files (pictures, videos etc. too) will be copied in the directory 'My Documents\Diary'. After export and syncronisation with the PC  "
            s = s + "you simply activate the file 'Diary.html'."
            MsgBoxB(s, MsgBoxStyle.Question, "Help...")
        End If
    End Sub

    ''' <summary>
    ''' Refresh only re-enables Timer1, so its next tick reloads the database and the list.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Timer1.Enabled = True
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sqlcmd As SqlCeCommand, sqlString As String
        Dim antw As Object
        If Sprache = 0 Then antw = MsgBox("Wollen Sie das komplette Tagebuch wirklich löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Löschen...")
        If Sprache = 1 Then antw = MsgBox("Would you like to delete the complete database?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete...")
        If antw = vbNo Then Exit Sub
        sqlcmd = New SqlCeCommand(sqlString, Connection)
        sqlString = "DROP TABLE Tagebuch"
        sqlcmd.CommandText = sqlString
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        Dim x As Form6 = New Form6
        x.ShowDialog()
    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Dim x As Form7 = New Form7
        x.ShowDialog()
    End Sub


    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Dim x As Form8 = New Form8
        x.ShowDialog()
    End Sub

    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        ' Each month item stores a month number from 1 to 12 in filter and rebuilds the list for
        ' that month of the current year.
        filter = 1
        comboDB()
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        filter = 2
        comboDB()
    End Sub

    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        filter = 3
        comboDB()
    End Sub

    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        filter = 4
        comboDB()
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        filter = 5
        comboDB()
    End Sub

    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        filter = 6
        comboDB()
    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        filter = 7
        comboDB()
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        filter = 8
        comboDB()
    End Sub

    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        filter = 9
        comboDB()
    End Sub

    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        filter = 10
        comboDB()
    End Sub

    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        filter = 11
        comboDB()
    End Sub

    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        filter = 12
        comboDB()
    End Sub

    ''' <summary>
    ''' "*" removes the month filter, so comboDB lists every entry again.
    ''' </summary>
    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        filter = "*"
        comboDB()
    End Sub

    ''' <summary>
    ''' Dials the text selected in the note box as a phone number, asking the user to select one
    ''' first when nothing is selected.
    ''' </summary>
    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        On Error Resume Next
        Dim P As Microsoft.WindowsMobile.Telephony.Phone
        Dim x As String
        x = TextBox2.SelectedText
        If x = "" Then
            If Sprache = 0 Then MsgBox("Bitte makieren Sie die Telefonnummer im Text und wiederholen Sie den Vorgang.")
            If Sprache = 1 Then MsgBox("Please select the phone number in the text and call again.")
            Exit Sub
        End If
        P = New Microsoft.WindowsMobile.Telephony.Phone
        ' The selected text is passed as it stands, with the prompt flag set.
        P.Talk(x, True)
    End Sub

    ''' <summary>
    ''' Shows the attachment's path, size, last write time and whether it exists, in the current
    ''' language.
    ''' </summary>
    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        On Error Resume Next
        Dim msg As Object, fileDate As Object, d1, d2 As Object
        ' File.Exists is checked separately, so a missing file still produces a message whose last
        ' line reads Nein! or No!.
        d1 = File.Exists(dateix)
        d2 = fileLen(dateix)
        fileDate = File.GetLastWriteTime(dateix)
        Dim s2 As Object
        s2 = Chr(13) & Chr(10)
        If Sprache = 0 Then
            Dim d3 As Object
            If d1 = True Then d3 = "Ja" Else d3 = "Nein!"
            msg = "Datei: " & vbTab & dateix & s2 & s2
            msg += "Größe: " & d2 & s2 & s2
            msg += "Datum: " & fileDate & s2 & s2
            msg += "Vorhanden: " & d3
            MsgBox(msg, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Eigenschaften...")
        Else
            Dim d3 As Object
            If d1 = True Then d3 = "Yes" Else d3 = "No!"
            msg = "File: " & vbTab & dateix & s2 & s2
            msg += "Size: " & d2 & s2 & s2
            msg += "Date: " & fileDate & s2 & s2
            msg += "Exist: " & d3
            MsgBox(msg, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Properties...")
        End If
    End Sub

End Class
