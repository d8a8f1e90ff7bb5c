Imports System.IO
Imports Xunit

Public Class HilfeTests
    Inherits Programmtest

    ''' <summary>
    ''' Help is a message box titled "Help..."; only its first and last sentences are checked.
    ''' </summary>
    <Fact>
    Public Sub Hilfe_zeigt_den_Hilfetext()
        Dim f = Starten()
        Antworten("OK")
        f.MenuItem15.PerformClick()
        Assert.Equal("Help...", Titel)
        Assert.StartsWith("The Data of the Diary is stored in a SQL Database.", Meldung)
        Assert.EndsWith("you simply activate the file 'Diary.html'.", Meldung)
    End Sub

    <Fact>
    Public Sub Info_schreibt_About_ini_und_startet_about_exe()
        Dim f = Starten()
        ' About writes About.ini with a product line, a version line with the program file's
        ' creation date and an empty line, then starts about.exe, which shows only as a
        ' CreateProcess line on standard output.
        Dim aufruf = Ausgabe(Sub() f.MenuItem17.PerformClick())
        Dim exe = GetType(Form1).Assembly.Location
        Assert.Equal({"Multimedia Diary.Net [Full]", "1.5 Time: " & FormatDateTime(File.GetCreationTime(exe), DateFormat.ShortDate), ""}, File.ReadAllLines(Ordner & "About.ini"))
        Assert.Contains("CreateProcess " & Ordner & "about.exe", aufruf)
    End Sub

    <Fact>
    Public Sub Internet_und_eMail_gehen_an_den_Browser()
        Dim f = Starten()
        ' Internet and eMail both start iexplore.exe; eMail appends the product name as the query.
        Dim aufrufe = Ausgabe(Sub()
                                  f.MenuItem18.PerformClick()
                                  f.MenuItem19.PerformClick()
                              End Sub)
        Assert.Equal("CreateProcess iexplore.exe http://www.vendor.example/asp/en" & vbLf &
                     "CreateProcess iexplore.exe http://www.vendor.example/asp/en/emailppc.aspx?Multimedia Diary.Net" & vbLf, aufrufe)
    End Sub
End Class
