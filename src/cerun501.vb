' Declares native calls into Coredll and other DLLs, and holds module-wide state that the forms
' share: the language flag Sprache, the program folder Pfad, the colours, and the controls that
' controlcolor paints. Settings are kept as text files beside the executable, one value per line.
' lesen and speichern share one file, lesencolor reads another, and Programminfo writes a third
' before it launches a helper program. Each file routine calls apath itself to build its path.
' readSprache should run before any German/English text choice, and lesencolor needs the control
' fields assigned first because it ends by calling controlcolor.
Imports Microsoft.Win32
Imports System.IO

Module cerun501
    ''' <summary>
    ''' The pointer parameters are declared as Integer, so callers pass 0 for each one they don't
    ''' use. Shellx relies on this to send nulls for everything except the program name and command
    ''' line.
    ''' </summary>
    Public Declare Function CreateProcess Lib "Coredll.dll" Alias "CreateProcessW" (ByVal lpApplicationName As String, ByVal lpCommandLine As String, ByVal lpProcessAttributes As Integer, ByVal lpThreadAttributes As Integer, ByVal bInheritHandles As Integer, ByVal dwCreationFlags As Integer, ByVal lpEnvironment As Integer, ByVal lpCurrentDirectory As Integer, ByVal lpStartupInfo As Integer, ByVal lpProcessInformation As Integer) As Integer

    ''' <summary>
    ''' Shellx and noOff call this with MOUSEEVENTF_MOVE and zero offsets. dx and dy are relative
    ''' moves in that case.
    ''' </summary>
    Public Declare Sub Mouse_Event Lib "coredll.dll" Alias "mouse_event" (ByVal dwFlags As Integer, ByVal dx As Integer, _
  ByVal dy As Integer, ByVal dwData As Integer, _
  ByVal dwExtraInfo As Integer)

    Public Const MOUSEEVENTF_MOVE = &H1
    Public Const MOUSEEVENTF_LEFTDOWN = &H2

    Public Declare Function shellY Lib "shelly.dll" (ByVal lptstr As String) As Integer

    ''' <summary>
    ''' SetWindowPos and FindWindow are used together in vorne, hinten and SetTopmost. FindWindow
    ''' returns the handle that SetWindowPos then reorders.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "Coredll" ( _
      ByVal hwnd As Integer, _
      ByVal hWndInsertAfter As Integer, _
      ByVal x As Integer, _
      ByVal Y As Integer, _
      ByVal cx As Integer, _
      ByVal cy As Integer, _
      ByVal wFlags As Integer) As Integer

    Public Declare Function FindWindow Lib "Coredll" Alias "FindWindowW" ( _
        ByVal lpClassName As String, _
        ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' The zero position and size passed to SetWindowPos are ignored, so only the z-order changes.
    ''' </summary>
    Public Const Flags = SWP_NOSIZE Or SWP_NOMOVE
    Public Const SWP_NOSIZE = &H1
    Public Const SWP_NOMOVE = &H2

    ''' <summary>
    ''' These are the insert-after values for SetWindowPos. -1 places the window above all
    ''' non-topmost windows, -2 removes that status, and 0 raises it only among its peers.
    ''' </summary>
    Public Const HWND_TOPMOST = -1
    Public Const HWND_TOP = 0
    Public Const HWND_NOTOPMOST = -2

    Public Declare Function GetUserDefaultLangID Lib "Coredll" () As Integer

    Public Declare Function DTMFDial Lib "telvotra" (ByVal nummer As Integer) As Integer
    ''''''''''''aktueller freier Platz

    Public Declare Function GetDiskFreeSpaceExW Lib "coredll.dll" ( _
        ByVal lpDirectoryName As String, _
        ByRef lpFreeBytesAvailableToCaller As _
        Long, ByRef lpTotalNumberOfBytes As _
        Long, ByRef lpTotalNumberOfFreeBytes _
        As Long) As Boolean

    Public Declare Function GetFileAttributes Lib "Coredll" Alias "GetFileAttributesW" (ByVal lpFileName As String) As Integer

    Public Declare Function GetFonts Lib "Font_DLL" ( _
    ByVal lpszPath As System.Text.StringBuilder, ByVal size As Integer) As Boolean

    ''' <summary>
    ''' These fields are shared across the program. Sprache is 0 or 1 after readSprache runs, and
    ''' Pfad is set by apath. The Object-typed fields take whatever the settings files supply, so
    ''' comparisons on them use late binding.
    ''' </summary>
    Public idx(10) As Integer, app, exe, ver, Sprache, Sprache2, Sprache3, Share, Pfad As Object
    Public maxcount, dropfile, colory As Object, colorx, color1, color2, colorz As Color
    ''' <summary>
    ''' lesencolor fills the six Long colour components. The Button fields are among the controls
    ''' that controlcolor recolours, so they must be assigned before it runs.
    ''' </summary>
    Public BackRed, BackGreen, BackBlue, ForeRed, ForeGreen, ForeBlue As Long, HiddenButtonFirst, HiddenButtonSecond, ButtonFirst, ButtonSecond, ButtonThird As Button
    Public CurrentIndex, nmax, imax As Integer, DiaryNumber, dateix, fName As String, Power As Object
    Public filter As String, picold As Image, pid As Integer, ansicht As Integer
    Public ShowFirstOption, ShowSecondOption, ShowCaptions, Confirmed, FileHtmlFormat, ColorsInHtml As Boolean
    Public CategoryBox As ComboBox, TitleBox, NoteBox As TextBox
    Public MainForm As Form1
    Public PhotoBox1, PhotoBox2, PhotoBox3, PhotoBox4 As PictureBox
    Public RefreshTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' The size is rounded to a whole number with a unit. 5000 bytes becomes 5000/1024 = 4.88,
    ''' which gives "5 K". 2,000,000 bytes becomes 1953.1 after the first step and 1.95 after the
    ''' second, which gives "2 M". Sizes of 1000 or less stay in bytes.
    ''' </summary>
    Public Function fileLen(ByVal Dateiname As String) As String
        On Error Resume Next
        Dim sr As Object
        Dim sx As BinaryReader
        Dim ty As Object
        sr = New FileStream(Dateiname, FileMode.Open, FileAccess.Read)
        sx = New BinaryReader(sr)
        ty = sx.BaseStream.Length
        sx.Close()
        Dim n As Object
        n = " B"
        If ty > 1000 Then ty = ty / 1024 : n = " K"
        If ty > 1000 Then ty = ty / 1000 : n = " M"
        Return CInt(ty) & n

    End Function
    ''' <summary>
    ''' w follows the Weekday numbering, where 1 is Sunday and 7 is Saturday. German names are used
    ''' when Sprache is 0. Any value outside 1 to 7 returns Nothing.
    ''' </summary>
    Public Function WeekdayNameB(ByVal w As Object)
        Dim t As String
        If Sprache = 0 Then
            If w = 2 Then t = "Montag"
            If w = 3 Then t = "Dienstag"
            If w = 4 Then t = "Mittwoch"
            If w = 5 Then t = "Donnerstag"
            If w = 6 Then t = "Freitag"
            If w = 7 Then t = "Samstag"
            If w = 1 Then t = "Sonntag"
        Else
            If w = 2 Then t = "Monday"
            If w = 3 Then t = "Tuesday"
            If w = 4 Then t = "Wednesday"
            If w = 5 Then t = "Thursday"
            If w = 6 Then t = "Friday"
            If w = 7 Then t = "Saturday"
            If w = 1 Then t = "Sunday"
        End If
        Return t

    End Function
    ''' <summary>
    ''' Each component is turned into hex and padded to two digits by lenX. For example, (255, 8, 0)
    ''' gives "FF", "8" → "08" and "0" → "00", so the result is "#FF0800". Values above 255 yield
    ''' more than two digits.
    ''' </summary>
    Public Function FarbeRGBtoHTML(ByVal rr As Integer, ByVal gg As Integer, ByVal bb As Integer) As String
        Dim r, g, b As Object
        r = Hex(rr) : g = Hex(gg) : b = Hex(bb)
        Dim t As String
        t = "#" & lenX(r.ToString) & lenX(g.ToString) & lenX(b.ToString)
        Return t
    End Function
    ''' <summary>
    ''' Only a single character is padded. An empty string or one of two or more characters comes
    ''' back unchanged.
    ''' </summary>
    Public Function lenX(ByVal x As String) As String
        If Len(x) = 1 Then x = "0" + x
        Return x
    End Function
    ''' <summary>
    ''' An unset colour (Nothing) falls back to black. PhotoBox1 uses gray instead of a white
    ''' background, and only its background is set. Any control field that is still Nothing makes
    ''' the matching line fail.
    ''' </summary>
    Public Sub controlcolor()
        If color1 = Nothing Then color1 = Color.Black
        If color2 = Nothing Then color2 = Color.Black
        TitleBox.BackColor = color1
        NoteBox.BackColor = color1
        CategoryBox.BackColor = color1
        ButtonFirst.BackColor = color1
        ButtonSecond.BackColor = color1
        ButtonThird.BackColor = color1

        PhotoBox1.BackColor = color1
        If color1 = Color.White Then PhotoBox1.BackColor = Color.Gray
        TitleBox.ForeColor = color2
        NoteBox.ForeColor = color2
        CategoryBox.ForeColor = color2
        ButtonFirst.ForeColor = color2
        ButtonSecond.ForeColor = color2
        ButtonThird.ForeColor = color2

    End Sub
    ''' <summary>
    ''' color.ini is read as seven lines: background red, green and blue, then foreground red, green
    ''' and blue, then the ColorsInHtml flag. Under On Error Resume Next, a missing file or a bad
    ''' line skips just that statement. The rest still runs, and controlcolor applies whatever
    ''' colours result.
    ''' </summary>
    Public Sub lesencolor()
        On Error Resume Next
        Pfad = apath()
        Dim rr, gg, bb, rx, gx, bx As Object
        Dim datei = Pfad & "color.ini"
        Dim myFile As StreamReader
        myFile = File.OpenText(datei)
        rr = myFile.ReadLine
        gg = myFile.ReadLine
        bb = myFile.ReadLine
        rx = myFile.ReadLine
        gx = myFile.ReadLine
        bx = myFile.ReadLine
        ColorsInHtml = myFile.ReadLine
        myFile.Close()
        BackRed = CLng(rr)
        BackGreen = CLng(gg)
        BackBlue = CLng(bb)
        ForeRed = CLng(rx)
        ForeGreen = CLng(gx)
        ForeBlue = CLng(bx)
        color1 = Color.FromArgb(rr, gg, bb)
        color2 = Color.FromArgb(rx, gx, bx)
        controlcolor()
    End Sub
    ''' <summary>
    ''' The date is built as year/month/day without zero padding, so a month or day below 10 gives a
    ''' single digit.
    ''' </summary>
    Public Function ConvertSQLDate(ByVal ueStr)
        Dim t(4) As String
        t(0) = DatePart("yyyy", ueStr)
        t(1) = "/"
        t(2) = DatePart("m", ueStr)
        t(3) = "/"
        t(4) = DatePart("d", ueStr)
        Return t(0) & t(1) & t(2) & t(3) & t(4)
    End Function
    ''' <summary>
    ''' The notice appears only when Share is True. Sprache picks the German or English text.
    ''' </summary>
    Public Sub msgShare()
        Dim m As Object
        If Share = False Then Exit Sub
        If Sprache = 0 Then m = "Dies ist eine Demoversion, es sind nicht alle Funktionen verfügbar. Es werden nur 3 Datensätze angezeigt. "
        If Sprache = 1 Then m = "This is a Demo version. Not all functions are available. It show only 3 records."
        MsgBox(m, vbInformation, "Demo...")
    End Sub
    Public Sub MsgBoxB(ByVal text As String, ByVal style As MsgBoxStyle, ByVal title As String)
        MsgBox(text, style, title)
    End Sub
    Public Function datei12(ByVal dateipfad)
        On Error Resume Next
        ' The loop runs forwards and overwrites t at each separator, so only the last one found
        ' remains.
        Dim t, nr As Object
        ' This keeps the text after the last backslash or slash: "\My Documents\a.txt" and
        ' "/home/a.txt" give "a.txt". The last character is never checked, so a trailing separator
        ' is ignored.
        For nr = 1 To Len(dateipfad) - 1
            If (Mid(dateipfad, nr, 1) = "\") Or (Mid(dateipfad, nr, 1) = "/") Then
                t = Mid(dateipfad, nr + 1, Len(dateipfad))
            End If
        Next
        If t = " " Then t = ""
        Return t
    End Function
    Public Function datei3(ByVal dateipfad As String) As String
        On Error Resume Next
        Dim t As String, nr As Object
        For nr = Len(dateipfad) - 1 To 1 Step -1
            ' The loop runs backwards and stops at the first dot it meets, so the last dot wins:
            ' "photo.2005.JPG" gives "jpg". A name without a dot returns an empty result.
            If (Mid(dateipfad, nr, 1) = ".") Then
                t = LCase(Mid(dateipfad, nr + 1, Len(dateipfad)))
                Exit For
            End If
        Next
        If t = " " Then t = ""
        Return t
    End Function
    ''' <summary>
    ''' The menu bar counts as large when MenuBarHeight under ControlPanel\Sip is above 26.
    ''' </summary>
    Public Function IsLargeMenuBar()

        On Error Resume Next
        Dim r As RegistryKey, t As Object
        r = Registry.CurrentUser.OpenSubKey("ControlPanel\Sip", False)
        t = r.GetValue("MenuBarHeight")
        r.Close()
        If t > 26 Then Return True
        If t <= 26 Then IsLargeMenuBar = False
        Return IsLargeMenuBar
    End Function
    ''' <summary>
    ''' The ratio of working-area width to height decides the result. For example, 320 by 240 gives
    ''' 1.33 and returns True. A square area counts as not landscape.
    ''' </summary>
    Public Function IsLandscape()
        Dim a, b As Object
        a = Screen.PrimaryScreen.WorkingArea.Width
        b = Screen.PrimaryScreen.WorkingArea.Height
        Dim t As Object
        t = a / b
        If t < 1 Then IsLandscape = False
        If t = 1 Then IsLandscape = False
        If t > 1 Then IsLandscape = True

        Return IsLandscape
    End Function
    ''' <summary>
    ''' The two options are joined after the applet name with commas, giving
    ''' "cplmain.cpl,Option1,Option2" as ctlpnl.exe's command line.
    ''' </summary>
    Public Sub ControlPanel(ByVal Option1, ByVal Option2)
        Shellx("ctlpnl.exe", "cplmain.cpl," & Option1 & "," & Option2)
    End Sub
    ''' <summary>
    ''' The four values are read in the same order in which speichern writes them. Reordering one
    ''' routine without the other would shift every setting into the wrong variable.
    ''' </summary>
    Public Sub lesen()

        On Error Resume Next
        Pfad = apath()
        Dim datei = Pfad & "Picture Phone.ini"
        Dim myFile As StreamReader
        myFile = File.OpenText(datei)
        ShowFirstOption = myFile.ReadLine
        ShowSecondOption = myFile.ReadLine
        ansicht = myFile.ReadLine
        ShowCaptions = myFile.ReadLine
        myFile.Close()
    End Sub
    Public Sub speichern()
        On Error Resume Next
        Pfad = apath()
        Dim datei = Pfad & "Picture Phone.ini"
        Dim myFile As StreamWriter
        myFile = File.CreateText(datei)
        myFile.WriteLine(ShowFirstOption)
        myFile.WriteLine(ShowSecondOption)
        myFile.WriteLine(ansicht)
        myFile.WriteLine(ShowCaptions)
        myFile.Flush()
        myFile.Close()
    End Sub
    Public Sub Sleep(ByVal zeit)
        System.Threading.Thread.Sleep(zeit)
    End Sub
    Public Sub readSprache()

        On Error Resume Next
        Dim s As Object
        ' Only the low byte of the language ID is compared. &H7 selects Sprache 0, which picks the
        ' German texts in WeekdayNameB and msgShare, and every other value selects 1. Sprache2
        ' keeps that low byte and Sprache3 keeps the full ID.
        s = GetUserDefaultLangID And &HFF
        If s = &H7 Then
            Sprache = 0
        Else
            Sprache = 1
        End If
        Sprache2 = GetUserDefaultLangID And &HFF
        Sprache3 = GetUserDefaultLangID()
    End Sub

    'Programmpfad auslesen ----------------------------------    
    Public Function apath() As Object
        Dim t As Object
        t = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        ' A trailing backslash is guaranteed, so callers can append a file name directly, as in
        ' Pfad & "color.ini". Pfad is also updated as a side effect.
        If Mid(t, Len(t)) <> "\" Then t = t & "\"
        apath = t
        Pfad = t
        Return apath
    End Function

    'Anwendung externe öffnen
    Public Function Shellx(ByVal Dateiname As String, ByVal optionx As String)
        On Error Resume Next
        ' With On Error Resume Next, a failure inside the call makes the function return its
        ' default value instead of raising an error.
        Return CreateProcess(Dateiname, optionx, 0, 0, 0, 0, 0, 0, 0, 0)
    End Function

    'Bildschirm-Schoner ausschalten
    Public Sub noOff()
        ' A relative move of zero raises an input event without shifting the pointer.
        Mouse_Event(MOUSEEVENTF_MOVE, 0, 0, 0, 0)
    End Sub

    'Cursor definieren
    Public Sub mouse(ByVal strState)
        On Error Resume Next
        ' Only the value 11 shows the wait cursor. Any other value restores the default cursor.
        If strState = 11 Then
            Cursor.Current = Cursors.WaitCursor
        Else
            Cursor.Current = Cursors.Default
        End If
    End Sub

    'Program Info senden 

    Public Sub Programminfo()
        On Error Resume Next
        Dim t, u, w, datei As Object
        Pfad = apath()
        u = ""
        t = app
        ' The line-two text combines ver with the creation date of the executable, in short date
        ' format. t is replaced just below with the name tagged "[Demo]" or "[Full]", depending on
        ' Share.
        w = ver & " Time: " & FormatDateTime(File.GetCreationTime(Pfad & exe), vbShortDate)
        If Share = True Then t = app & " [Demo]" Else t = app & " [Full]"
        datei = Pfad & "About.ini"
        Dim objfile As StreamWriter
        ' About.ini gets three lines: the tagged name, the version and date, and an empty line. It
        ' is flushed and closed before about.exe starts.
        objfile = File.CreateText(datei)
        objfile.WriteLine(t)
        objfile.WriteLine(w)
        objfile.WriteLine(u)
        objfile.Flush()
        objfile.Close()

        Shellx(Pfad & "about.exe", "")

    End Sub

    'E-Mail an den Hersteller
    Public Sub mailTorvirel()
        ' Sprache 0 opens the first address and returns early. Every other value falls through to
        ' the English page. The application name is appended as the query string.
        If Sprache = 0 Then openInternet("http://www.vendor.example/asp/emailppc.aspx?" & app) : Exit Sub
        openInternet("http://www.vendor.example/asp/en/emailppc.aspx?" & app)
    End Sub
    'Webseite des Herstellers
    Public Sub wwwTorvirel()
        If Sprache = 0 Then openInternet("http://www.vendor.example") : Exit Sub
        openInternet("http://www.vendor.example/asp/en")
    End Sub

    'Internetseite im Browser öffnen
    Public Sub openInternet(ByVal URL As String)
        Shellx("iexplore.exe", URL)
    End Sub

    'erzwingt ein externes angeklicktes Fenster nach vorne vor alle Programmfenster zu setzen
    Public Sub vorne(ByVal Form As Control)
        On Error Resume Next
        Dim tx As String, x As Object

        tx = "#NETCF_AGL_BASE_"

        ' The window is looked up by the fixed class name and the form's current caption. Changing
        ' Form.Text before the call changes which window is found, and a zero handle is passed on
        ' unchanged.
        x = FindWindow(tx, Form.Text)
        SetWindowPos(x, HWND_TOPMOST, 0, 0, 0, 0, Flags)
    End Sub
    'vollbildmodus frozhalten (Keyboard)

    Public Sub hinten(ByVal Form As Form)
        On Error Resume Next
        Dim tx As String, x As Object

        tx = "#NETCF_AGL_BASE_"

        x = FindWindow(tx, Form.Text)

        ' HWND_NOTOPMOST reverses what vorne does, and Flags keeps the position and size as they
        ' are.
        SetWindowPos(x, HWND_NOTOPMOST, 0, 0, 0, 0, Flags)
    End Sub
    Public Sub SetTopmost(ByVal Form As Form)
        On Error Resume Next
        Dim tx As String, x As Object

        tx = "#NETCF_AGL_BASE_"

        x = FindWindow(tx, Form.Text)
        ' HWND_TOP raises the window without making it topmost.
        SetWindowPos(x, HWND_TOP, 0, 0, 0, 0, Flags)
    End Sub
    Public Function VersionOS() As Integer
        Dim Major, Minor, Revision, Build As Object
        Dim r As Integer = 0
        Major = System.Environment.OSVersion.Version.Major
        Minor = System.Environment.OSVersion.Version.Minor
        Revision = System.Environment.OSVersion.Version.Revision
        Build = System.Environment.OSVersion.Version.Build

        ' The checks run in order and later ones overwrite r. For example, 5.1 passes the 4.x and
        ' 5.0 tests, giving 2005. 4.21 stops at 2004, and 5.2 reaches 2006. A major version below
        ' 3, or 3 with a nonzero minor, returns 0.
        If Major = 3 And Minor = 0 Then r = 2002

        If Major >= 4 And Minor >= 0 Then r = 2003
        If Major >= 4 And Minor >= 20 Then r = 2004
        If Major >= 5 And Minor >= 0 Then r = 2005
        If Major >= 5 And Minor >= 2 Then r = 2006
        Return r
    End Function
End Module
