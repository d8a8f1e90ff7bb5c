Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts the program in English on its own folder state: no Tagebuch.sdf and no ini
''' files but the shipped color.ini, and leaves none of its own behind. Modal dialogs are answered
''' as a user would, by a timer that finds the open dialog.
''' </summary>
Public MustInherit Class Programmtest
    Implements IDisposable

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer

    Protected ReadOnly Ordner As String = cerun501.apath()
    Protected Const Export As String = "/My Documents/Diary/"
    Protected ReadOnly Heute As String = FormatDateTime(Now, DateFormat.ShortDate)
    Private ReadOnly farben As String = File.ReadAllText(Ordner & "color.ini")
    Private ReadOnly eigene As String() = {"Tagebuch.sdf", "fonts.ini", "password.ini", "About.ini"}

    Protected Sub New()
        Sprache("en_US.UTF-8")
        Aufräumen()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each uhr In uhren
            uhr.Dispose()
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        If DiaryDatabase.Connection IsNot Nothing Then DiaryDatabase.Connection.Close()
        cerun501.filter = ""
        Aufräumen()
        File.WriteAllText(Ordner & "color.ini", farben)
    End Sub

    Private Sub Aufräumen()
        For Each datei In eigene
            File.Delete(Ordner & datei)
        Next
        For Each verzeichnis In {Anhänge, Export}
            If Directory.Exists(verzeichnis) Then Directory.Delete(verzeichnis, True)
        Next
    End Sub

    Protected Sub Sprache(ByVal lang As String)
        Environment.SetEnvironmentVariable("LC_ALL", Nothing)
        Environment.SetEnvironmentVariable("LC_MESSAGES", Nothing)
        Environment.SetEnvironmentVariable("LANG", lang)
    End Sub

    ''' <summary>Starts the main window as the program does and waits for its first load.</summary>
    Protected Function Starten() As Form1
        ' A new process starts with Power unset, so the designer's texts write nothing.
        cerun501.Power = Nothing
        Dim f As New Form1
        f.Show()
        Warten(Function() Not f.Timer1.Enabled)
        Return f
    End Function

    ''' <summary>Lets the program run until the condition holds.</summary>
    Protected Sub Warten(ByVal bis As Func(Of Boolean))
        Dim ende As Date = Now.AddSeconds(20)
        Do Until bis()
            Assert.True(Now < ende, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Hands the next modal dialog of type T (and of the named inner type) to the action.</summary>
    Protected Sub Antworten(Of T As Form)(ByVal aktion As Action(Of T), Optional ByVal art As String = Nothing)
        Dim uhr As New Timer With {.Interval = 50}
        uhren.Add(uhr)
        AddHandler uhr.Tick, Sub()
                                 Dim dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not beantwortet.Contains(f) AndAlso (art Is Nothing OrElse f.GetType().Name = art))
                                 If dialog Is Nothing Then Exit Sub
                                 uhr.Dispose()
                                 beantwortet.Add(dialog)
                                 aktion(dialog)
                             End Sub
        uhr.Start()
    End Sub
    Private ReadOnly beantwortet As New HashSet(Of Form)
    Private ReadOnly uhren As New List(Of Timer)

    ''' <summary>Answers the next message boxes with these buttons in turn; Meldung and Titel keep the last one's text and title.</summary>
    Protected Meldung, Titel As String
    Protected Sub Antworten(ByVal ParamArray knöpfe As String())
        Antworten(Of Form)(Sub(box)
                               Meldung = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                               Titel = box.Text
                               If knöpfe.Length > 1 Then Antworten(knöpfe.Skip(1).ToArray())
                               Drücken(box, knöpfe(0))
                           End Sub, "MessageBoxForm")
    End Sub

    Protected Sub Drücken(ByVal dialog As Form, ByVal knopf As String)
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = knopf).PerformClick()
    End Sub

    ''' <summary>Answers the next file dialog with the file, or cancels it where the file is Nothing.</summary>
    Protected Sub Wählen(ByVal datei As String)
        Antworten(Of Form)(Sub(dialog)
                               If datei Is Nothing Then Drücken(dialog, "Cancel") : Exit Sub
                               dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = datei
                               Drücken(dialog, "Open")
                           End Sub, "DialogForm")
    End Sub

    ''' <summary>A file of the given size in a folder of the test's own, whose name has a dot.</summary>
    Protected ReadOnly Anhänge As String = Path.Combine(Path.GetTempPath(), "tagebuch.anhang")
    Protected Function Anhang(ByVal name As String, Optional ByVal länge As Long = 5) As String
        Anhang = Path.Combine(Anhänge, name)
        Directory.CreateDirectory(Anhänge)
        If name.ToLower().EndsWith("jpg") Then
            Using bild As New Bitmap(30, 20)
                bild.Save(Anhang, Imaging.ImageFormat.Jpeg)
            End Using
        Else
            Using fs As New FileStream(Anhang, FileMode.Create)
                fs.SetLength(länge)
            End Using
        End If
    End Function

    ''' <summary>Attaches the file to the listed entry at the position with Datei auswählen.</summary>
    Protected Sub Anhängen(ByVal f As Form1, ByVal position As Integer, ByVal datei As String)
        f.ComboBox1.SelectedIndex = position
        Wählen(datei)
        f.MenuItem26.PerformClick()
    End Sub

    ''' <summary>What the program and its native stand-ins write to standard output during the action.</summary>
    Protected Function Ausgabe(ByVal aktion As Action) As String
        Dim datei As String = Path.GetTempFileName()
        Dim konsole As TextWriter = Console.Out, text As New StringWriter
        Dim gesichert As Integer = dup(1)
        Using fs As New FileStream(datei, FileMode.Create)
            dup2(fs.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
            Console.SetOut(text)
            Try
                aktion()
            Finally
                Console.SetOut(konsole)
                dup2(gesichert, 1)
            End Try
        End Using
        Ausgabe = text.ToString() & File.ReadAllText(datei)
        File.Delete(datei)
    End Function

    ''' <summary>A value from the diary's database, read with the program's own connection.</summary>
    Protected Function Wert(ByVal spalte As String, ByVal id As Integer) As Object
        Dim cmd As New SqlCeCommand("SELECT " & spalte & " FROM Tagebuch WHERE [ID] = @ID", DiaryDatabase.Connection)
        cmd.Parameters.AddWithValue("@ID", id)
        Dim r As SqlCeDataReader = cmd.ExecuteReader()
        Wert = If(r.Read(), r(spalte), Nothing)
        r.Close()
    End Function

    ''' <summary>A new entry (Neu) dated with Form2 (the "..." button), as a user makes it.</summary>
    Protected Function Eintrag(ByVal f As Form1, ByVal datum As Date) As Integer
        f.MenuItem1.PerformClick()
        Eintrag = cerun501.idx(cerun501.CurrentIndex)
        f.Button1.PerformClick()
        Dim d As Form2 = Application.OpenForms.OfType(Of Form2)().Single()
        d.MonthCalendar1.SetDate(datum)
        d.MenuItem2.PerformClick()
        Warten(Function() Not f.Timer1.Enabled)
    End Function

    ''' <summary>The IDs of the listed entries, in list order.</summary>
    Protected Function IDs(ByVal f As Form1) As Integer()
        Return Liste(f).Select(Function(i) CInt(Mid(i, InStr(i, "#") + 1))).ToArray()
    End Function

    Protected Function Liste(ByVal f As Form1) As String()
        Return f.ComboBox1.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
    End Function
End Class
