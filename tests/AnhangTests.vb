Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Files are picked through Wählen, which answers the next file dialog, and results are read from
''' the Datei column, the preview PictureBox1 or standard output.
''' </summary>
Public Class AnhangTests
    Inherits Programmtest

    <Fact>
    Public Sub Bild_auswählen_speichert_den_Pfad_und_zeigt_die_Vorschau_Abbrechen_behält_ihn()
        Dim f = Starten()
        Dim bild = Anhang("ferien.2005.JPG")
        ' Wählen only arms a timer, so it must come before the click that opens the modal dialog.
        Wählen(bild)
        f.MenuItem21.PerformClick()
        Assert.Equal(bild, Wert("Datei", 2))
        ' Anhang writes a 30 by 20 JPEG for this name, so a width of 30 proves the picture itself
        ' became the preview.
        Assert.Equal(30, f.PictureBox1.Image.Width)
        Wählen(Nothing)
        f.MenuItem26.PerformClick()
        Assert.Equal(bild, Wert("Datei", 2))
    End Sub

    <Fact>
    Public Sub Vorschau_zeigt_das_Zeichen_für_Video_Sound_und_andere_Dateien()
        Dim f = Starten()
        ' Each pair is a file and the icon box expected for its kind; Assert.Same demands that
        ' very Image object.
        For Each fall In {({"film.wmv", f.PictureBox2.Image}), ({"lied.mp3", f.PictureBox3.Image}), ({"notiz.txt", f.PictureBox4.Image})}
            Anhängen(f, 1, Anhang(fall(0)))
            Assert.Same(fall(1), f.PictureBox1.Image)
        Next
    End Sub

    <Fact>
    Public Sub Anzeigen_öffnet_ein_Bild_in_picturex_auch_mit_Punkten_im_Namen()
        Dim f = Starten()
        Anhängen(f, 1, Anhang("ferien.2005.JPG"))
        Dim gezeigt As String = Nothing
        ' The picturex window reports its title and picture width, then is closed by raising Click
        ' on its picture through the protected OnClick.
        Antworten(Of picturex)(Sub(d)
                                   gezeigt = d.Text & " " & d.PictureBox1.Image.Width
                                   d.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.PictureBox1, {EventArgs.Empty})
                               End Sub)
        f.MenuItem13.PerformClick()
        ' The title is the bare file name, despite the dots in both the folder tagebuch.anhang and
        ' ferien.2005.
        Assert.Equal("ferien.2005.JPG 30", gezeigt)
    End Sub

    <Fact>
    Public Sub Anzeigen_gibt_eine_andere_Datei_der_Shell()
        Dim f = Starten()
        Dim notiz = Anhang("notiz.txt")
        Anhängen(f, 1, notiz)
        Assert.Contains("shellY " & notiz, Ausgabe(Sub() f.MenuItem13.PerformClick()))
    End Sub

    <Fact>
    Public Sub Eigenschaften_nennen_Datei_Größe_Datum_und_ob_es_sie_gibt()
        Dim f = Starten()
        Dim notiz = Anhang("notiz.txt", 5000)
        Anhängen(f, 1, notiz)
        Antworten("OK")
        f.MenuItem53.PerformClick()
        Dim s2 = vbCrLf & vbCrLf
        Assert.Equal("File: " & vbTab & notiz & s2 & "Size: 5 K" & s2 & "Date: " & File.GetLastWriteTime(notiz) & s2 & "Exist: Yes", Meldung)
    End Sub

    <Fact>
    Public Sub Inhalt_löschen_leert_Datei_und_lässt_die_Datei_stehen()
        Dim f = Starten()
        Dim notiz = Anhang("notiz.txt")
        Anhängen(f, 1, notiz)
        Antworten("Yes")
        f.MenuItem29.PerformClick()
        Assert.Equal("Would you like remove the file notiz.txt from the database?", Meldung)
        ' Removing clears the column and the preview but leaves the file on disk.
        Assert.Equal("", Wert("Datei", 2))
        Assert.Null(f.PictureBox1.Image)
        Assert.True(File.Exists(notiz))
    End Sub
End Class
