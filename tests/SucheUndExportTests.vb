Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports Xunit

Public Class SucheTests
    Inherits Programmtest

    Private Function Suchen(ByVal f As Form1, ByVal wort As String) As Form3
        f.MenuItem24.PerformClick()
        ' Single() throws unless exactly one Form3 is open, so each test must close any earlier
        ' search dialog first.
        Suchen = Application.OpenForms.OfType(Of Form3)().Single()
        Suchen.TextBox1.Text = wort
        Suchen.Button1.PerformClick()
    End Function

    <Fact>
    Public Sub Suchen_listet_Treffer_in_Titel_und_Text_und_OK_zeigt_den_gewählten()
        Dim f = Starten()
        f.TextBox2.Text = "Regen"
        f.ComboBox1.SelectedIndex = 0
        ' A word with no hits leaves the grid empty, so OK on the next line has nothing to take
        ' and the dialog stays open.
        Dim suche = Suchen(f, "nirgends")
        suche.MenuItem2.PerformClick()
        Assert.False(suche.IsDisposed)
        suche.TextBox1.Text = "e"
        suche.Button1.PerformClick()
        ' Two rows for "e" show that the search looks at more than one field of each entry.
        Assert.Equal(2, CType(suche.DataGrid1.DataSource, DataTable).Rows.Count)
        suche.TextBox1.Text = "Erster"
        suche.Button1.PerformClick()
        Assert.Equal(1, CType(suche.DataGrid1.DataSource, DataTable).Rows.Count)
        ' The chosen row is what OK reads; after it, the dialog closes and Form1 shows that entry.
        suche.DataGrid1.CurrentRowIndex = 0
        suche.MenuItem2.PerformClick()
        Assert.True(suche.IsDisposed)
        Assert.Equal("Erster Eintrag", f.TextBox1.Text)
        Assert.Equal(0, f.ComboBox1.SelectedIndex)
    End Sub

    <Fact>
    Public Sub OK_auf_einem_nicht_gelisteten_Eintrag_ändert_nichts()
        Dim f = Starten()
        ' The index always falls between 2 and 13 and depends on the current month: in March it is
        ' (3 + 5) Mod 12 + 2 = 10.
        f.MenuItem36.MenuItems((Now.Month + 5) Mod 12 + 2).PerformClick()
        Dim suche = Suchen(f, "Zweiter")
        ' The hit for "Zweiter" is not in the list Form1 shows after that click, so OK must leave
        ' TextBox1 unchanged.
        suche.DataGrid1.CurrentRowIndex = 0
        suche.MenuItem2.PerformClick()
        Assert.Equal("", f.TextBox1.Text)
        f.TextBox2.Text = "getippt"
        Assert.Equal("Text Text", Wert("Textx", 2))
    End Sub
End Class

Public Class ExportTests
    Inherits Programmtest

    Public Sub New()
        ' xUnit builds a new instance for each test, so this export base folder exists before
        ' every export.
        Directory.CreateDirectory("/My Documents")
    End Sub

    Private Sub Exportieren(ByVal f As Form1, ByVal prüfen As Action(Of Form4))
        ' The handler is registered before MenuItem31 opens the export dialog, and it gets that
        ' dialog as d.
        Antworten(Of Form4)(Sub(d)
                                prüfen(d)
                                ' The answers are queued before MenuItem2 is clicked so that the
                                ' prompts raised by that click find them.
                                Antworten("OK", "Yes")
                                d.MenuItem2.PerformClick()
                            End Sub)
        f.MenuItem31.PerformClick()
    End Sub

    <Fact>
    Public Sub Export_schreibt_die_Seite_kopiert_Anhänge_und_Ziel_löschen_entfernt_sie()
        Dim f = Starten()
        Anhängen(f, 1, Anhang("bild.jpg"))
        Dim länge = New FileInfo(Anhang("bild.jpg")).Length
        Dim angezeigt As String = Nothing
        Dim aufruf = Ausgabe(Sub() Exportieren(f, Sub(d) angezeigt = d.Label2.Text & "|" & d.Label3.Text))
        ' With one attachment the count is 2, so the page counts as one file, while Size holds
        ' only the attachment's length.
        Assert.StartsWith("Files: 2" & vbCrLf & "Size: " & länge & " Bytes|\My Documents\: ", angezeigt)
        Assert.EndsWith(" Bytes free" & vbCrLf & "Memory OK.", angezeigt)
        ' The free-space number is cut from between "\: " and the next space, e.g. "\My
        ' Documents\: 5000 Bytes free" gives 5000.
        Dim frei = New DriveInfo("/My Documents").TotalFreeSpace, gezeigt = CLng(Split(Split(angezeigt, "\: ")(1), " ")(0))
        ' Free space is read at different times, so the two values may differ by up to 2^26 =
        ' 67,108,864 bytes.
        Assert.True(Math.Abs(gezeigt - frei) < 2 ^ 26, gezeigt & " Bytes free, " & frei & " expected")
        Dim seite = Encoding.GetEncoding(1252).GetString(File.ReadAllBytes(Export & "Diary.html"))
        Assert.Contains("Erster Eintrag", seite)
        Assert.Contains("<img border='0' src='bild.jpg'", seite)
        Assert.True(File.Exists(Export & "bild.jpg"))
        ' The captured output shows that the exported page is opened after "Yes".
        Assert.Contains("CreateProcess iexplore.exe \My Documents\Diary\Diary.html", aufruf)
        ' The second export answers "Yes" to Button1's prompt, and this run must remove the whole
        ' export folder.
        Antworten(Of Form4)(Sub(d)
                                Antworten("Yes")
                                d.Button1.PerformClick()
                                d.MenuItem1.PerformClick()
                            End Sub)
        f.MenuItem31.PerformClick()
        Assert.False(Directory.Exists(Export))
    End Sub

    <Fact>
    Public Sub Seite_wählt_Bild_Video_Sound_oder_Link_nach_Endung_in_windows_1252()
        Dim f = Starten()
        f.TextBox1.Text = "Grüße €"
        Eintrag(f, Now)
        Eintrag(f, Now)
        Eintrag(f, Now)
        Dim namen = {"ferien.2005.JPG", "film.wmv", "lied.mp3", "notiz.txt"}
        Dim summe As Long
        For Each name In namen
            Dim datei = Anhang(name, 7)
            summe += New FileInfo(datei).Length
            ' This picks the combo position whose ID equals the file's 1-based place in namen,
            ' e.g. lied.mp3 gives ID 3.
            f.ComboBox1.SelectedIndex = Array.IndexOf(IDs(f), Array.IndexOf(namen, name) + 1)
            Wählen(datei)
            f.MenuItem26.PerformClick()
        Next
        Dim größe As String = Nothing
        Exportieren(f, Sub(d) größe = d.Label2.Text)
        ' Four attachments plus the page give 5, and the size is the sum of the four file lengths.
        Assert.Equal("Files: 5" & vbCrLf & "Size: " & summe & " Bytes", größe)
        Dim seite = Encoding.GetEncoding(1252).GetString(File.ReadAllBytes(Export & "Diary.html"))
        ' The page is read back as code page 1252, which holds both "ü", "ß" and "€".
        Assert.Contains("size='2' >Grüße €</font></b>", seite)
        ' The upper-case .JPG ending is still placed as an image, and the extra dot in the name
        ' does not disturb it.
        Assert.Contains("<img border='0' src='ferien.2005.JPG' width='200' height='148' align='right'></td>", seite)
        Assert.Contains("width='200' height='175' align='right'>" & vbCrLf & "<param name='AudioStream' value='-1'>", seite)
        Assert.Contains("<param name='Filename' value='film.wmv'>", seite)
        Assert.Contains("width='200' height='44' align='right'>", seite)
        Assert.Contains("<param name='Filename' value='lied.mp3'>", seite)
        ' An ending that is neither image, video nor sound is written as a plain link.
        Assert.Contains("<a href='notiz.txt'> notiz.txt</a>", seite)
        For Each name In namen
            Assert.True(File.Exists(Export & name), name)
        Next
    End Sub

    <Fact>
    Public Sub Ein_fehlender_Anhang_zählt_nicht_und_der_Export_meldet_den_Fehler()
        Dim f = Starten()
        Anhängen(f, 0, Anhang("bild.jpg"))
        Dim länge = New FileInfo(Anhang("bild.jpg")).Length
        Anhängen(f, 1, Anhang("weg.txt"))
        ' The attachment is deleted after it was attached, so the dialog leaves it out of Files
        ' and Size.
        File.Delete(Anhang("weg.txt"))
        Dim größe As String = Nothing
        Antworten(Of Form4)(Sub(d)
                                größe = d.Label2.Text
                                Antworten("OK", "No")
                                d.MenuItem2.PerformClick()
                                d.MenuItem1.PerformClick()
                            End Sub)
        f.MenuItem31.PerformClick()
        Assert.Equal("Files: 2" & vbCrLf & "Size: " & länge & " Bytes", größe)
        ' The missing file makes the export fail, and the message names the target page.
        Assert.Equal("Creation HTML-file of the diary failed. Filename: \My Documents\Diary\Diary.html", Meldung)
    End Sub

    <Fact>
    Public Sub Freier_Platz_gleich_der_Größe_der_Anhänge_reicht_nicht()
        Dim f = Starten()
        Dim groß = Anhang("groß.bin")
        Anhängen(f, 1, groß)
        Antworten(Of Form4)(Sub(d)
                                ' The free bytes are parsed from the text after ": " up to the
                                ' next space.
                                Dim frei = CLng(Split(Split(d.Label3.Text, ": ")(1), " ")(0))
                                Using fs As New FileStream(groß, FileMode.Open)
                                    ' An attachment exactly as large as the free space is refused,
                                    ' so the size must be strictly smaller.
                                    fs.SetLength(frei)
                                End Using
                                d.check()
                                Assert.EndsWith("NOT enough free memory.", d.Label3.Text)
                                Antworten("OK")
                                d.MenuItem2.PerformClick()
                                ' A refused export creates no target folder.
                                Assert.False(Directory.Exists(Export))
                                Using fs As New FileStream(groß, FileMode.Open)
                                    ' One byte less than the free space passes the check.
                                    fs.SetLength(frei - 1)
                                End Using
                                d.check()
                                Assert.EndsWith("Memory OK.", d.Label3.Text)
                                d.MenuItem1.PerformClick()
                            End Sub)
        f.MenuItem31.PerformClick()
        Assert.Equal("Not enough free memory in '\My Documents\'", Meldung)
    End Sub

End Class
