Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' A fresh database holds two sample entries, ID 1 dated today and ID 2 tomorrow, and the tests
''' below build on them.
''' </summary>
Public Class EintraegeTests
    Inherits Programmtest

    <Fact>
    Public Sub Start_legt_die_Datenbank_an_und_zeigt_den_letzten_Eintrag()
        Dim f = Starten()
        Assert.True(File.Exists(Ordner & "Tagebuch.sdf"))
        Dim morgen As Date = Now.AddDays(1)
        ' Each list line is the short date, the weekday's first two letters, ten spaces, "#" and
        ' the ID.
        Assert.Equal({Heute & " " & Left(WeekdayName(Weekday(Now)), 2) & Space(10) & "#1",
                      FormatDateTime(morgen, DateFormat.ShortDate) & " " & Left(WeekdayName(Weekday(morgen)), 2) & Space(10) & "#2"}, Liste(f))
        Assert.Equal(1, f.ComboBox1.SelectedIndex)
        Assert.Equal("Zweiter Eintrag", f.TextBox1.Text)
        Assert.Equal("Text Text", f.TextBox2.Text)
    End Sub
End Class

Public Class BlätternTests
    Inherits Programmtest

    <Fact>
    Public Sub Liste_und_Pfeile_zeigen_den_Eintrag_ohne_zu_schreiben()
        Dim f = Starten()
        ' Selecting and the arrows (Button3 forward, Button2 back) only show entries; the final
        ' check proves neither entry was rewritten.
        f.ComboBox1.SelectedIndex = 0
        Assert.Equal("Erster Eintrag", f.TextBox1.Text)
        Assert.Equal("Text", f.TextBox2.Text)
        f.Button3.PerformClick()
        Assert.Equal("Zweiter Eintrag", f.TextBox1.Text)
        Assert.Equal(1, f.ComboBox1.SelectedIndex)
        f.Button2.PerformClick()
        Assert.Equal("Erster Eintrag", f.TextBox1.Text)
        Assert.Equal(0, f.ComboBox1.SelectedIndex)
        Assert.Equal({"Erster Eintrag", "Text", "Zweiter Eintrag", "Text Text"}, {Wert("Thema", 1), Wert("Textx", 1), Wert("Thema", 2), Wert("Textx", 2)})
    End Sub

    <Fact>
    Public Sub Tippen_speichert_in_den_gezeigten_Eintrag_auch_nach_Aktualisieren_und_Neustart()
        Dim f = Starten()
        ' Each change to a box is written into the shown entry 2 at once; entry 1 keeps its title.
        f.TextBox1.Text = "Urlaub"
        f.TextBox2.Text = "Am Strand"
        Assert.Equal({"Erster Eintrag", "Urlaub", "Am Strand"}, {Wert("Thema", 1), Wert("Thema", 2), Wert("Textx", 2)})
        ' Aktualisieren reloads on Timer1, so the test waits until the timer stops.
        f.MenuItem12.PerformClick()
        Warten(Function() Not f.Timer1.Enabled)
        Assert.Equal("Urlaub", f.TextBox1.Text)
        f.MenuItem3.PerformClick()
        f = Starten()
        Assert.Equal("Urlaub", f.TextBox1.Text)
        Assert.Equal("Am Strand", f.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub Das_Notizfeld_bleibt_nach_der_Tastatur_im_Fenster()
        Dim f = Starten()
        f.TextBox1.Focus()
        ' With the focus moved to the note box and Button1 pressed, the note box must end 4 pixels
        ' above the client bottom, unscrolled.
        f.TextBox2.Focus()
        f.Button1.PerformClick()
        Assert.Equal(f.ClientSize.Height - 4, f.TextBox2.Bottom)
        Assert.Equal(Drawing.Point.Empty, f.AutoScrollPosition)
    End Sub

    <Fact>
    Public Sub Aktualisieren_liest_die_Datenbank_neu()
        Dim f = Starten()
        ' The row is changed through the program's own connection, not its boxes, so only a reread
        ' can show it.
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand("UPDATE Tagebuch SET Thema=@Thema WHERE [ID] = 2", DiaryDatabase.Connection)
        cmd.Parameters.AddWithValue("@Thema", "Von anderswo")
        cmd.ExecuteNonQuery()
        f.MenuItem12.PerformClick()
        Warten(Function() Not f.Timer1.Enabled)
        Assert.Equal("Von anderswo", f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub Beenden_schließt_Verbindung_und_Fenster()
        Dim f = Starten()
        f.MenuItem3.PerformClick()
        Assert.True(f.IsDisposed)
        ' With the connection closed, any query through it throws.
        Assert.ThrowsAny(Of Exception)(Function() Wert("Thema", 1))
    End Sub
End Class

Public Class NeuUndLöschenTests
    Inherits Programmtest

    <Fact>
    Public Sub Neu_listet_einen_Eintrag_von_heute_und_Tippen_ändert_nur_ihn()
        Dim f = Starten()
        ' New adds ID 3 dated today, with "New" as its text; the list is in date order, so it
        ' falls between 1 and 2.
        f.MenuItem1.PerformClick()
        Assert.Equal({1, 3, 2}, IDs(f))
        Assert.EndsWith("#3", f.ComboBox1.Text)
        Assert.StartsWith(Heute, f.ComboBox1.Text)
        Assert.Equal("New", f.TextBox2.Text)
        f.TextBox1.Text = "Heute"
        Assert.Equal({"Heute", "Zweiter Eintrag"}, {Wert("Thema", 3), Wert("Thema", 2)})
    End Sub

    <Fact>
    Public Sub Ein_leerer_Monat_blättert_nicht_und_Neu_nimmt_die_nächste_ID_aller_Einträge()
        Dim f = Starten()
        ' A month six away from the current one: month 3 gives 9, month 7 gives 1, and neither
        ' sample falls in it.
        Dim monat As Integer = (Now.Month + 5) Mod 12 + 1
        ' The item for month m sits at index m + 1 of MenuItem36.
        f.MenuItem36.MenuItems(monat + 1).PerformClick()
        Assert.Empty(Liste(f))
        ' Back on an empty list must not fail, and New still takes ID 3, the next after all
        ' entries and not just the listed ones.
        f.Button2.PerformClick()
        f.MenuItem1.PerformClick()
        Assert.Equal({1, 3, 2}, IDs(f))
        Assert.Equal("New", f.TextBox2.Text)
        Assert.Equal("Erster Eintrag", Wert("Thema", 1))
    End Sub

    <Fact>
    Public Sub Löschen_entfernt_den_Eintrag_nur_nach_Ja()
        Dim f = Starten()
        f.ComboBox1.SelectedIndex = 0
        ' No keeps the entry; only Yes deletes its row.
        Antworten("No")
        f.MenuItem11.PerformClick()
        Assert.Equal({1, 2}, IDs(f))
        Antworten("Yes")
        f.MenuItem11.PerformClick()
        Assert.Equal({2}, IDs(f))
        Assert.Null(Wert("Thema", 1))
        Assert.Equal("Zweiter Eintrag", Wert("Thema", 2))
    End Sub
End Class

Public Class DatumUndFilterTests
    Inherits Programmtest

    <Fact>
    Public Sub Datum_ändern_schreibt_den_Tag_und_sortiert_neu()
        Dim f = Starten()
        ' Form2 gives entry 2 a past date, so after the reload it sorts ahead of entry 1.
        f.Button1.PerformClick()
        Dim d As Form2 = Application.OpenForms.OfType(Of Form2)().Single()
        d.MonthCalendar1.SetDate(#1/5/2020#)
        d.MenuItem2.PerformClick()
        Warten(Function() Not f.Timer1.Enabled)
        Assert.Equal(#1/5/2020#, Wert("Datum", 2))
        Assert.Equal({2, 1}, IDs(f))
    End Sub

    <Fact>
    Public Sub Monatsfilter_listet_nur_den_Monat_dieses_Jahres_und_Alles_alle()
        Dim f = Starten()
        Dim jahr As Integer = Now.Year
        ' February: its first and last days are in, while March 1 and last year's February are
        ' out; the samples count only while it is February now.
        Dim erster = Eintrag(f, New Date(jahr, 2, 1)), letzter = Eintrag(f, New Date(jahr, 3, 1).AddDays(-1))
        Eintrag(f, New Date(jahr, 3, 1))
        Eintrag(f, New Date(jahr - 1, 2, 10))
        f.MenuItem38.PerformClick()
        Dim erwartet = {erster, letzter}.Concat(If(Now.Month = 2, {1, 2}, {})).OrderBy(Function(i) i)
        Assert.Equal(erwartet, IDs(f).OrderBy(Function(i) i))
        f.MenuItem50.PerformClick()
        ' All lists the two samples and the four new entries.
        Assert.Equal(6, IDs(f).Length)
    End Sub

    <Fact>
    Public Sub Dezember_reicht_vom_ersten_bis_zum_31()
        Dim f = Starten()
        Dim jahr As Integer = Now.Year
        ' December runs to the 31st: November 30 and next January 1 are out, and samples are
        ' expected only if dated in this December.
        Eintrag(f, New Date(jahr, 11, 30))
        Dim erster = Eintrag(f, New Date(jahr, 12, 1)), letzter = Eintrag(f, New Date(jahr, 12, 31))
        Eintrag(f, New Date(jahr + 1, 1, 1))
        f.MenuItem48.PerformClick()
        Dim proben = {1, 2}.Where(Function(i) CDate(Wert("Datum", i)).Month = 12 AndAlso CDate(Wert("Datum", i)).Year = jahr)
        Assert.Equal({erster, letzter}.Concat(proben).OrderBy(Function(i) i), IDs(f).OrderBy(Function(i) i))
    End Sub
End Class
