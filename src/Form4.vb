' Exports the diary entries of the Tagebuch table to an HTML page in a chosen storage folder, and
' copies each entry's attachment beside the page. On load the form fills ComboBox1 with the
' folders it accepts as targets. check then sums the attachment sizes, compares the total with the
' free space of the selected folder, shows both figures and stores the verdict in
' cerun501.Confirmed. ExportHtml refuses to run unless that flag is set, so check must have run
' for the current selection; a selection change and the delete button both rerun it. Texts and the
' output folder name follow cerun501.Sprache, with 0 meaning German.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text

Public Class Form4


    ''' <summary>
    ''' Labels are set and the form painted before the folder scan and the size sum run. Power is
    ''' set only after readCombo, so the selection change raised while the list fills can run check
    ''' only if Power was already true. The direct check call afterwards covers the first selection.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call initsprache()
        Me.Show()
        Me.Refresh()
        Call readCombo()
        cerun501.Power = True
        Call check()
    End Sub
    ''' <summary>
    ''' \My Documents is always the first item and is selected, so it is the default target. Root
    ''' folders follow in the order GetDirectories returns them, each filtered by DriveExist.
    ''' </summary>
    Sub readCombo()
        Me.ComboBox1.Items.Add("\My Documents")
        For Each str As String In Directory.GetDirectories("\", "*.*")
            If DriveExist(str) Then Me.ComboBox1.Items.Add(str)
        Next
        Me.ComboBox1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' A folder is accepted only when its attribute value equals 272 exactly. The test is equality,
    ''' not a bit check, so a folder with any extra or missing attribute bit is rejected. If
    ''' GetFileAttributes raises an error, results stays empty, which does not equal 272, so the
    ''' folder is rejected too.
    ''' </summary>
    Public Function DriveExist(ByVal verzeichnis) As Boolean
        On Error Resume Next
        Dim results
        results = cerun501.GetFileAttributes(verzeichnis)
        If results = 272 Then 'This is a directory
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Only the English texts are set here; for Sprache 0 the texts from the designer stay as they
    ''' are.
    ''' </summary>
    Sub initsprache()
        If cerun501.Sprache = 0 Then
        Else
            Label1.Text = "Source:"
            Label4.Text = "Target:"
            Button1.Text = "Delete Target"
            MenuItem1.Text = "Cancel"
        End If
    End Sub
    ''' <summary>
    ''' Every entry is counted, whether or not its attachment can be read, and the byte lengths of
    ''' the readable attachments are summed. Under On Error Resume Next a missing or unreadable file
    ''' adds nothing and the loop carries on.
    ''' </summary>
    Sub check()
        On Error Resume Next
        Dim returnx As String = vbNewLine
        Call cerun501.mouse(11)
        Dim pfadx As String
        pfadx = Me.ComboBox1.Text & "\"
        Dim einträge, speicherx, speicherx1

        Dim r As SqlCeDataReader = Nothing
        Dim cmd As SqlCeCommand = Nothing
        cmd = New SqlCeCommand("SELECT * FROM Tagebuch ORDER BY [ID] ASC", DiaryDatabase.Connection)
        r = cmd.ExecuteReader()
        Dim dt = New DataTable("Tagebuch")
        Dim ad = New SqlCeDataAdapter(cmd)
        ad.Fill(dt)
        einträge = dt.Rows.Count
        dt.Dispose() : ad.Dispose()
        einträge = 0
        speicherx = 0
        Do While r.Read
            einträge = einträge + 1
            ' Each pass starts from no file, so an entry without attachment adds nothing.
            Dim datei As String = ""
            datei = r("Datei")
            Dim dateistrom As New FileStream(datei, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(dateistrom)
            Dim dateispeicher As Object = 0
            dateispeicher = br.BaseStream.Length()
            speicherx = speicherx + dateispeicher
            br.Close() : dateistrom = Nothing
        Loop
        If cerun501.Sprache = 0 Then
            Label2.Text = "Dateien: " & einträge & returnx
            Label2.Text += "Größe: " & speicherx & " Bytes"
            speicherx1 = Speicher(pfadx, 2)
            Label3.Text = pfadx & ": " & speicherx1 & " Bytes frei"
            ' Confirmed is true only when the free space is strictly larger than the attachment
            ' total. For example, 1,000,000 bytes free against 1,200,000 bytes of files gives
            ' false, and equal values also give false. The HTML page itself is not part of the
            ' total.
            If speicherx1 > speicherx Then
                cerun501.Confirmed = True
                Label3.Text += returnx & "Es ist genug Speicher frei."
            Else
                cerun501.Confirmed = False
                Label3.Text += returnx & "Es ist NICHT genug Speicher frei."
            End If

        Else
            Label2.Text = "Files: " & einträge & returnx
            Label2.Text += "Size: " & speicherx & " Bytes"
            speicherx1 = Speicher(pfadx, 2)
            Label3.Text = pfadx & ": " & speicherx1 & " Bytes free"
            If speicherx1 > speicherx Then
                cerun501.Confirmed = True
                Label3.Text += returnx & "Memory OK."
            Else
                cerun501.Confirmed = False
                Label3.Text += returnx & "NOT enough free memory."
            End If
        End If
        ' Reader and command are released only after both labels are filled. Because errors
        ' resume, a failure earlier in the method still reaches these lines and mouse(0).
        r.Close()
        cmd.Dispose()
        Call cerun501.mouse(0)
    End Sub
    'Berechnung Laufwerk Speicherplatz / Pfad Speicherplatz
    Public Function Speicher(ByVal pfadx As String, ByVal was As Integer) As Double
        ' The three Long values start at zero and are passed to GetDiskFreeSpaceExW in that order.
        ' was 2 returns the third output, was 0 the second, and was 1 the second minus the third;
        ' for example 64,000,000 and 40,000,000 give 24,000,000. Any other was, or a call that
        ' raises an error and leaves the zeros, gives 0.
        On Error Resume Next
        Dim plattenspeicherAlle, plattenspeicherGenutzt, plattenspeicherFrei, ergebnis As Double
        Dim Speicherx, Speicherx1, Speicherx2 As Long
        Speicherx = plattenspeicherAlle
        Speicherx1 = plattenspeicherGenutzt
        Speicherx2 = plattenspeicherFrei
        cerun501.GetDiskFreeSpaceExW(pfadx, Speicherx, Speicherx1, Speicherx2)
        plattenspeicherFrei = Speicherx2
        plattenspeicherGenutzt = Speicherx1
        plattenspeicherAlle = Speicherx
        If was = 0 Then ergebnis = plattenspeicherGenutzt
        If was = 1 Then ergebnis = plattenspeicherGenutzt - plattenspeicherFrei
        If was = 2 Then ergebnis = plattenspeicherFrei
        Return ergebnis
    End Function

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Call ExportHtml()
    End Sub
    ''' <summary>
    ''' Writes the HTML page, copies every attachment next to it, then offers to open it. It closes
    ''' the form when done. If the page or the copy of an attachment fails, it says so and stays open.
    ''' </summary>
    Sub ExportHtml()
        Dim cHTML, dHTML
        Dim fehler As Boolean
        On Error Resume Next
        Dim pfadx As String
        pfadx = Me.ComboBox1.Text & "\"
        'prüfung auf speicherplatz
        Dim speicherx, speicherx1
        speicherx = Speicher(Me.ComboBox1.Text, 2)
        ' A negative free-space value jumps straight to label 33, past both the Confirmed test and
        ' the colour setup.
        If speicherx < 0 Then GoTo 33
        ' The decision rests on Confirmed from the last check run, not on speicherx, so the export
        ' is refused until check has found enough room for the current selection.
        If cerun501.Confirmed = False Then
            If cerun501.Sprache = 0 Then
                MsgBox("Es ist nicht genug Speicher in '" & pfadx & "' vorhanden.", MsgBoxStyle.Critical)

            End If
            If cerun501.Sprache = 1 Then
                MsgBox("Not enough free memory in '" & pfadx & "'", MsgBoxStyle.Critical)

            End If
            Exit Sub
        Else
            ' With ColorsInHtml the page takes the app's background and text colours. Otherwise it
            ' uses a white background and black text.
            If cerun501.ColorsInHtml Then
                cHTML = cerun501.FarbeRGBtoHTML(cerun501.BackRed, cerun501.BackGreen, cerun501.BackBlue) ' I.E. #FFFFFF
                dHTML = cerun501.FarbeRGBtoHTML(cerun501.ForeRed, cerun501.ForeGreen, cerun501.ForeBlue) ' I.E. #000000
            Else
                cHTML = "#FFFFFF"
                dHTML = "#000000"
            End If
            
        End If
        
33: 'Starte Bearbeitung...

        Call cerun501.mouse(11)
        

        Dim r As SqlCeDataReader = Nothing
        Dim cmd As SqlCeCommand = Nothing
        ' Entries are written in ascending Datum order. The same query is filled into a DataTable
        ' only to learn the row count.
        cmd = New SqlCeCommand("SELECT * FROM Tagebuch ORDER BY [Datum] ASC", DiaryDatabase.Connection)
        r = cmd.ExecuteReader()
        Dim dt = New DataTable("Tagebuch")
        Dim ad = New SqlCeDataAdapter(cmd)
        ad.Fill(dt)
        Dim einträge
        ' speicherx1 is reused here to hold the row count, which is the divisor for the progress
        ' bar.
        speicherx1 = dt.Rows.Count
        dt.Dispose() : ad.Dispose()
        einträge = 0
        If cerun501.Sprache = 0 Then Directory.CreateDirectory(pfadx & "Tagebuch")
        If cerun501.Sprache = 1 Then Directory.CreateDirectory(pfadx & "Diary")

        Dim html As String = Nothing
        If cerun501.Sprache = 0 Then html = pfadx & "Tagebuch\Tagebuch.html"
        If cerun501.Sprache = 1 Then html = pfadx & "Diary\Diary.html"
        ' False overwrites an earlier page. The text is written in windows-1252, as the meta line
        ' below declares.
        Dim tex As New StreamWriter(html, False, Encoding.GetEncoding(1252))
        tex.WriteLine("<html>")
        tex.WriteLine("<head>")
        tex.WriteLine("<meta http-equiv='Content-Language' content='de'>")
        tex.WriteLine("<meta http-equiv='Content-Type' content='text/html; charset=windows-1252'>")
        tex.WriteLine("<title>Tagebuch</title>")
        tex.WriteLine("</head>")
        tex.WriteLine("<body text='" & dHTML & "' bgcolor='" & cHTML & "'>")
        If cerun501.Sprache = 0 Then tex.WriteLine("<p><b><font face='" & cerun501.fName & "' size='6' >Multimedia Tagebuch</font></b></p>")
        If cerun501.Sprache = 1 Then tex.WriteLine("<p><b><font face='" & cerun501.fName & "' size='6' >Multimedia Diary</font></b></p>")
        tex.WriteLine("<hr>")
        Do While r.Read
            einträge = einträge + 1
            ' This is the percentage done after the current entry: with 4 rows, the third entry
            ' gives 75. With zero rows the loop body never runs, so the division is never reached.
            Dim proz = (einträge * 100) / speicherx1
            Me.ProgressBar1.Value = proz
            Me.ProgressBar1.Refresh()
            Dim datei As String = ""
            Dim datum As String = ""
            Dim thema As String = ""
            Dim textx As String = ""
            datei = r("Datei")
            datum = r("Datum")
            thema = r("Thema")
            textx = r("Textx")
            ' endung decides below whether the attachment is embedded as an image, as a media
            ' object or as a plain link.
            Dim endung As String = cerun501.datei3(datei)

            ' Attachments are copied flat next to the page under their datei12 name, and the src
            ' and href values use that same name, so the page links stay relative. Two entries
            ' with the same datei12 result overwrite each other. An entry without attachment has
            ' nothing to copy; any other failed copy is reported at the end.
            Err.Clear()
            If cerun501.Sprache = 0 Then File.Copy(datei, pfadx & "Tagebuch\" & cerun501.datei12(datei), True) 'True overwrite
            If cerun501.Sprache = 1 Then File.Copy(datei, pfadx & "Diary\" & cerun501.datei12(datei), True) 'True overwrite
            If datei <> "" And Err.Number <> 0 Then fehler = True

            ' Each entry is an outer table of two rows. The first row holds table2 with the topic
            ' and the date; the second holds table3 with the text on the left and the attachment
            ' on the right.
            tex.WriteLine("<table border='0' width='100%' id='table1' cellspacing='0' cellpadding='0'>")
            tex.WriteLine("<tr>")
            tex.WriteLine("<td>")

            tex.WriteLine("<table border='0' width='100%' id='table2' cellspacing='0' cellpadding='0'>")
            tex.WriteLine("<tr>")
            tex.WriteLine("<td width='80%'><b><font face='" & cerun501.fName & "' size='2' >" & thema & "</font></b></td>")
            tex.WriteLine("<td width='214'>")
            tex.WriteLine("<p align='right'><font face='" & cerun501.fName & "' size='2' >" & datum & "</font></td>")
            tex.WriteLine("</tr>")
            tex.WriteLine("</table>")
            tex.WriteLine("</td>")
            tex.WriteLine("</tr>")
            tex.WriteLine("<tr>")
            tex.WriteLine("<td>&nbsp;<table border='0' width='100%' cellspacing='0' cellpadding='0' id='table3'>")
            tex.WriteLine("<tr>")
            tex.WriteLine("<td width='80%' valign='top'><font face='" & cerun501.fName & "' size='2' >" & textx & "</font></td>")

            tex.WriteLine("<td>")

            ' Any extension not listed falls through to Case Else, a plain link that shows the
            ' file name as its text.
            Select Case endung
                Case "gif", "jpg", "png"
                    ' Images are drawn in a fixed 200 by 148 box, whatever their own size.
                    tex.WriteLine("<img border='0' src='" & cerun501.datei12(datei) & "' width='200' height='148' align='right'></td>")

                Case "bmp"

                    tex.WriteLine("<img border='0' src='" & cerun501.datei12(datei) & "' width='200' height='148' align='right'></td>")

                Case "wmv", "avi", "asf"
                    ' media returns a whole object block that already ends in a line break, so
                    ' Write is used instead of WriteLine.
                    tex.Write(media(1, cerun501.datei12(datei)))


                Case "mp3", "wma", "mp2", "wav", "mid"
                    tex.Write(media(2, cerun501.datei12(datei)))
                Case Else
                    tex.WriteLine("<a href='" & cerun501.datei12(datei) & "'> " & cerun501.datei12(datei) & "</a>")
            End Select
            tex.WriteLine("</tr>")
            tex.WriteLine("</table>")
            tex.WriteLine("</td>")
            tex.WriteLine("</tr>")
            tex.WriteLine("</table>")

            tex.WriteLine("<hr>")


        Loop

        tex.WriteLine("<p>&nbsp;</p>")
        tex.WriteLine("<p><font face='" & cerun501.fName & "' size='1' color='#C0C0C0'>© 2001-2007 Torvirel.de</font></p>")
        tex.WriteLine("</body>")
        tex.WriteLine("</html>")


        ' A page that could not be made or written, in a folder that could not be made, fails here.
        Err.Clear()
        tex.Flush()
        tex.Close()
        If Err.Number <> 0 Then fehler = True

        ' The reader stays open through the whole page loop and is closed only after the file has
        ' been flushed and closed.
        r.Close()
        cmd.Dispose()
        Call cerun501.mouse(0)


        If fehler Then
            If cerun501.Sprache = 0 Then MsgBox("HTML-Erstellung des Tagebuchs fehlgeschlagen. Dateiname: " & html, MsgBoxStyle.Critical)
            If cerun501.Sprache = 1 Then MsgBox("Creation HTML-file of the diary failed. Filename: " & html, MsgBoxStyle.Critical)
            Exit Sub
        End If
        If cerun501.Sprache = 0 Then MsgBox("HTML-Erstellung des Tagebuchs erfolgreich. Bitte syncronisieren Sie mit dem PC. Dateiname: " & html, MsgBoxStyle.Information)
        If cerun501.Sprache = 1 Then MsgBox("Creation HTML-file of the diary successful. Please sync with the desktop PC. Filename: " & html, MsgBoxStyle.Information)

        Dim ergeb
        If cerun501.Sprache = 0 Then ergeb = MsgBox("Wollen Sie das Ergebnis jetzt im Internet Explorer ansehen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Ausgabe...")
        If cerun501.Sprache = 1 Then ergeb = MsgBox("Would you like show the HTML file in the Internet Explorer now?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "HTML...")

        ' Any answer other than No opens the page in the browser. The form closes afterwards
        ' either way.
        If ergeb <> vbNo Then

            cerun501.openInternet(html)

        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the object element for a media attachment. Only the height and the Filename parameter
    ''' vary; all other parameters are fixed. index 1 gives a box 175 high, index 2 one 44 high, and
    ''' any other index an empty height. Filename is the bare name, so it resolves relative to the
    ''' page, like the img and link entries.
    ''' </summary>
    Public Function media(ByVal index, ByVal datei)

        Dim h
        Dim rn = vbNewLine
        If index = 1 Then h = "175" 'Video
        If index = 2 Then h = "44" 'Audio
        Dim a As String = "<object classid='clsid:22D6F312-B0F6-11D0-94AB-0080C74C7E95' id='MediaPlayer1' width='200' height='" & h & "' align='right'>" & rn
        a += "<param name='AudioStream' value='-1'>" & rn
        a += "<param name='AutoSize' value='-1'>" & rn
        a += "<param name='AutoStart' value='0'>" & rn
        a += "<param name='AnimationAtStart' value='-1'>" & rn
        a += "<param name='AllowScan' value='-1'>" & rn
        a += "<param name='AllowChangeDisplaySize' value='-1'>" & rn
        a += "<param name='AutoRewind' value='0'>" & rn
        a += "<param name='Balance' value='0'>" & rn
        a += "<param name='BaseURL' value>" & rn
        a += "<param name='BufferingTime' value='5'>" & rn
        a += "<param name='CaptioningID' value>" & rn
        a += "<param name='ClickToPlay' value='-1'>" & rn
        a += "<param name='CursorType' value='0'>" & rn
        a += "<param name='CurrentPosition' value='-1'>" & rn
        a += "<param name='CurrentMarker' value='0'>" & rn
        a += "<param name='DefaultFrame' value>" & rn
        a += "<param name='DisplayBackColor' value='0'>" & rn
        a += "<param name='DisplayForeColor' value='16777215'>" & rn
        a += "<param name='DisplayMode' value='0'>" & rn
        a += "<param name='DisplaySize' value='0'>" & rn
        a += "<param name='Enabled' value='-1'>" & rn
        a += "<param name='EnableContextMenu' value='-1'>" & rn
        a += "<param name='EnablePositionControls' value='-1'>" & rn
        a += "<param name='EnableFullScreenControls' value='0'>" & rn
        a += "<param name='EnableTracker' value='-1'>" & rn
        a = a & "<param name='Filename' value='" & datei & "'>" & rn
        a += "<param name='InvokeURLs' value='-1'>" & rn
        a += "<param name='Language' value='-1'>" & rn
        a += "<param name='Mute' value='0'>" & rn
        a += "<param name='PlayCount' value='0'>" & rn
        a += "<param name='PreviewMode' value='0'>" & rn
        a += "<param name='Rate' value='1'>" & rn
        a += "<param name='SAMILang' value>" & rn
        a += "<param name='SAMIStyle' value>" & rn
        a += "<param name='SAMIFileName' value>" & rn
        a += "<param name='SelectionStart' value='-1'>" & rn
        a += "<param name='SelectionEnd' value='-1'>" & rn
        a += "<param name='SendOpenStateChangeEvents' value='-1'>" & rn
        a += "<param name='SendWarningEvents' value='-1'>" & rn
        a += "<param name='SendErrorEvents' value='-1'>" & rn
        a += "<param name='SendKeyboardEvents' value='0'>" & rn
        a += "<param name='SendMouseClickEvents' value='0'>" & rn
        a += "<param name='SendMouseMoveEvents' value='0'>" & rn
        a += "<param name='SendPlayStateChangeEvents' value='-1'>" & rn
        a += "<param name='ShowCaptioning' value='0'>" & rn
        a += "<param name='ShowControls' value='-1'>" & rn
        a += "<param name='ShowAudioControls' value='-1'>" & rn
        a += "<param name='ShowDisplay' value='0'>" & rn
        a += "<param name='ShowGotoBar' value='0'>" & rn
        a += "<param name='ShowPositionControls' value='-1'>" & rn
        a += "<param name='ShowStatusBar' value='0'>" & rn
        a += "<param name='ShowTracker' value='-1'>" & rn
        a += "<param name='TransparentAtStart' value='0'>" & rn
        a += "<param name='VideoBorderWidth' value='0'>" & rn
        a += "<param name='VideoBorderColor' value='0'>" & rn
        a += "<param name='VideoBorder3D' value='0'>" & rn
        a += "<param name='Volume' value='-600'>" & rn
        a += "<param name='WindowlessVideo' value='0'>" & rn
        a += "</object>" & rn
        Return a
    End Function

    ''' <summary>
    ''' Deletes the export folder for the current language after a Yes, and returns quietly when
    ''' that folder does not exist. Files at the top level are deleted one by one before the
    ''' recursive Directory.Delete, and errors are passed over. check runs afterwards because the
    ''' free space has changed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim pfadx As String
        pfadx = Me.ComboBox1.Text & "\"
        Dim msg, verzeichnis
        If cerun501.Sprache = 0 Then verzeichnis = pfadx & "Tagebuch\"
        If cerun501.Sprache = 1 Then verzeichnis = pfadx & "Diary\"
        If IO.Directory.Exists(verzeichnis) = False Then Exit Sub
        If cerun501.Sprache = 0 Then msg = MsgBox("Wollen Sie das Verzeichnis '" & verzeichnis & "' und alle Dateien darin löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Löschen...")
        If cerun501.Sprache = 1 Then msg = MsgBox("Would you like the folder '" & verzeichnis & "' and all files delete?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete...")

        If msg = vbNo Then Exit Sub
        If Directory.Exists(verzeichnis) = True Then
            Dim v
            For Each v In Directory.GetFiles(verzeichnis, "*.*")
                File.Delete(v)
            Next
            Directory.Delete(verzeichnis, True)
        End If

        Call check()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' check runs on a selection change only when Power is true; Form4_Load sets Power after
        ' filling the list.
        If cerun501.Power = False Then Exit Sub
        Call check()
    End Sub

End Class
