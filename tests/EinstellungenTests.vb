Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports Xunit

Public Class EinstellungenTests
    Inherits Programmtest

    <Fact>
    Public Sub Farben_gelten_sofort_und_beim_nächsten_Start()
        Dim f = Starten()
        ' The answer is queued before MenuItem33 opens the modal Form6, because its timer fires
        ' inside the dialog's message loop.
        Antworten(Of Form6)(Sub(d)
                                d.NumericUpDown1.Value = 10 : d.NumericUpDown2.Value = 20 : d.NumericUpDown3.Value = 30
                                d.NumericUpDown4.Value = 200 : d.NumericUpDown5.Value = 210 : d.NumericUpDown6.Value = 220
                                d.CheckBox1.Checked = True
                                d.MenuItem2.PerformClick()
                            End Sub)
        f.MenuItem33.PerformClick()
        Assert.Equal(Color.FromArgb(10, 20, 30), f.TextBox2.BackColor)
        Assert.Equal(Color.FromArgb(200, 210, 220), f.TextBox1.ForeColor)
        ' Beenden, then ColorsInHtml is reset, so only the saved color.ini can make it True again
        ' after the restart.
        f.MenuItem3.PerformClick()
        cerun501.ColorsInHtml = False
        f = Starten()
        Assert.Equal(Color.FromArgb(10, 20, 30), f.ComboBox1.BackColor)
        Assert.Equal(Color.FromArgb(200, 210, 220), f.TextBox2.ForeColor)
        Assert.True(cerun501.ColorsInHtml)
    End Sub

    <Fact>
    Public Sub Schrift_gilt_sofort_und_beim_nächsten_Start()
        Dim f = Starten()
        ' The last installed family is used, so the test needs no particular font.
        Dim name As String = FontFamily.Families.Last().Name
        Antworten(Of Form7)(Sub(d)
                                d.ComboBox1.Text = name
                                d.NumericUpDown1.Value = 14
                                d.CheckBox1.Checked = True
                                d.CheckBox2.Checked = True
                                d.MenuItem2.PerformClick()
                            End Sub)
        f.MenuItem34.PerformClick()
        ' Checked on the open window and on a fresh start, which can take the font only from
        ' fonts.ini.
        For Each schrift In {f.TextBox2.Font, Starten().TextBox2.Font}
            Assert.Equal({name, "14", "Bold, Italic"}, {schrift.Name, schrift.Size.ToString(), schrift.Style.ToString()})
        Next
    End Sub

    ''' <summary>
    ''' Answers the next Form8 with the text and OK.
    ''' </summary>
    Private Sub Passwort(ByVal text As String)
        Antworten(Of Form8)(Sub(d)
                                d.TextBox1.Text = text
                                d.MenuItem2.PerformClick()
                            End Sub)
    End Sub

    <Fact>
    Public Sub Passwort_schützt_den_Start_bis_es_geleert_wird()
        Dim f = Starten()
        ' Queued before the click: MenuItem35 opens Form8 modally to set a password, which this
        ' answer writes to password.ini.
        Passwort("geheim")
        f.MenuItem35.PerformClick()
        f.Dispose()
        Passwort("falsch")
        f = Starten()
        ' A wrong start password closes the main window before it lists anything; Cancel does the
        ' same.
        Warten(Function() f.IsDisposed)
        Assert.Empty(Liste(f))
        Antworten(Of Form8)(Sub(d) d.MenuItem1.PerformClick())
        f = Starten()
        Warten(Function() f.IsDisposed)
        ' Only the stored password lets the start go on to the last entry.
        Passwort("geheim")
        f = Starten()
        Assert.False(f.IsDisposed)
        Assert.Equal("Zweiter Eintrag", f.TextBox1.Text)
        ' An empty password deletes password.ini, so the next start asks nothing.
        Passwort("")
        f.MenuItem35.PerformClick()
        f.Dispose()
        Dim gefragt As Boolean
        Antworten(Of Form8)(Sub(d) gefragt = True)
        Starten()
        Assert.False(gefragt)
    End Sub

    <Fact>
    Public Sub Deutsch_mit_LANG_de_sonst_Englisch_in_jedem_Fenster()
        ' LANG de_DE gives German texts in the main window and in Form3, which MenuItem24 opens;
        ' en_US gives English.
        Sprache("de_DE.UTF-8")
        Dim f = Starten()
        f.MenuItem24.PerformClick()
        Dim suche As Form3 = Application.OpenForms.OfType(Of Form3)().Single()
        Assert.Equal({"Tagebuch", "Menü", "Anzeigen", "Geben Sie einen Suchbegriff ein:"}, {f.Text, f.MenuItem2.Text, f.MenuItem13.Text, suche.Label1.Text})
        f.Dispose()
        suche.Dispose()
        Sprache("en_US.UTF-8")
        f = Starten()
        f.MenuItem24.PerformClick()
        suche = Application.OpenForms.OfType(Of Form3)().Single()
        Assert.Equal({"MM Diary", "Menu", "Show", "Please enter a word:"}, {f.Text, f.MenuItem2.Text, f.MenuItem13.Text, suche.Label1.Text})
    End Sub
End Class
