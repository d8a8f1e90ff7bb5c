Imports System.Windows.Forms
Imports Xunit

Public Class BearbeitenTests
    Inherits Programmtest

    ''' <summary>
    ''' Edit items act on the focused box through the system clipboard; as the traced texts show,
    ''' MenuItem6 copies, MenuItem7 pastes, MenuItem8 cuts and MenuItem9 deletes the selection.
    ''' </summary>
    <Fact>
    Public Sub Bearbeiten_wirkt_über_die_Zwischenablage_auf_das_Feld_mit_Fokus()
        Dim f = Starten()
        f.TextBox2.Focus()
        f.TextBox2.Select(0, 4)
        f.MenuItem6.PerformClick()
        Assert.Equal("Text", Clipboard.GetText())
        f.TextBox2.Select(9, 0)
        f.MenuItem7.PerformClick()
        Assert.Equal("Text TextText", f.TextBox2.Text)
        f.TextBox2.Select(0, 5)
        f.MenuItem8.PerformClick()
        Assert.Equal("Text ", Clipboard.GetText())
        ' After the cut, "Text TextText" is "TextText", so Select(4, 4) takes the second "Text"
        ' and deleting it leaves "Text".
        f.TextBox2.Select(4, 4)
        f.MenuItem9.PerformClick()
        Assert.Equal("Text", f.TextBox2.Text)
        f.MenuItem5.PerformClick()
        Assert.NotEqual("Text", f.TextBox2.Text)
        Assert.Equal(f.TextBox2.Text, Wert("Textx", 2))
        Assert.Equal("Zweiter Eintrag", f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub Nummer_wählen_wählt_die_Auswahl_und_sonst_kommt_der_Hinweis()
        Dim f = Starten()
        f.TextBox2.Text = "Ruf 0301234 an"
        ' Positions 4 to 10 hold 0301234; the Phone stub prints what it would dial.
        f.TextBox2.Select(4, 7)
        Assert.Contains("Phone.Talk 0301234", Ausgabe(Sub() f.MenuItem52.PerformClick()))
        f.TextBox2.Select(0, 0)
        Antworten("OK")
        Assert.DoesNotContain("Phone.Talk", Ausgabe(Sub() f.MenuItem52.PerformClick()))
        Assert.Equal("Please select the phone number in the text and call again.", Meldung)
    End Sub
End Class
