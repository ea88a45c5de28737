' Shared global state and helper routines for a Windows Mobile weather program: native API
' declarations, startup, settings persistence, screen and OS detection, Pocket Outlook alarm
' entries and process launching. main sets the program identity, installs the fonts and then
' blocks in Form4. The forms and these helpers communicate through the public module fields. apath
' fills Pfad, which the file helpers prepend to every file name. lesen and speichern must keep the
' same line order in Wetter.ini, and calendar entries are tagged with the category app so that
' kalenderdelete can find them again.
Imports Microsoft.WindowsMobile.PocketOutlook

Module ixsara
    ''' <summary>
    ''' Fields typed Object are late-bound, so each assignment, for example from lesen's text lines,
    ''' is converted only when the value is used.
    ''' </summary>
    Public app, exe, ver, Sprache, Sprache2, Sprache3, Pfad, cxx(0), Power, maxcount As Object
    Public dropfile, temp, gtemp, feuchte, sfile, bez, city, winddir2, nrx As String
    Public xDate As Date
    Public old, strx, stry, s1, s2 As Object
    Public pid, ansicht, c1, c2, nx, kmh, baro, oldx, oldy, winddir, mx, vx As Integer
    Public r1, r2, save, cx1, sx1, sx2, sx4, sx5, sx6, test As Boolean
    Public tx1 As Timer      ' Def Timer
    ''' <summary>
    ''' Every pointer argument is declared as Integer, and Shellx passes Nothing, which becomes
    ''' zero, for all of them.
    ''' </summary>
    Public Declare Function CreateProcess Lib "Coredll.dll" Alias "CreateProcessW" (ByVal lpApplicationName As String, ByVal lpCommandLine As System.String, ByVal lpProcessAttributes As Integer, ByVal lpThreadAttributes As Integer, ByVal bInheritHandles As Integer, ByVal dwCreationFlags As Integer, ByVal lpEnvironment As Integer, ByVal lpCurrentDirectory As Integer, ByVal lpStartupInfo As Integer, ByVal lpProcessInformation As Integer) As Integer
    Public Declare Sub Mouse_Event Lib "coredll.dll" Alias "mouse_event" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal dwData As Integer, ByVal dwExtraInfo As Integer)
    Public Declare Function shellY Lib "shelly.dll" (ByVal lptstr As String) As Integer
    Public Declare Function SetWindowPos Lib "Coredll" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Public Declare Function FindWindow Lib "Coredll" Alias "FindWindowW" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Public Declare Function SetWindowText Lib "Coredll" Alias "SetWindowTextW" (ByVal hwnd As Integer, ByVal lpString As String) As Integer
    Public Declare Function GetUserDefaultLangID Lib "Coredll" () As Integer
    Public Declare Function DTMFDial Lib "telvotra" (ByVal nummer As Integer) As Integer
    Public Declare Function TalnoTixAppAtEvent Lib "Coredll" (ByVal AppName As String, ByVal WhichEvent As Integer) As Integer
    Public Declare Function ProgrammTimeStart Lib "Telvotra_Net" (ByVal AppName As String, ByVal day As Integer, ByVal month As Integer, ByVal year As Integer, ByVal hours As Integer, ByVal minutes As Integer, ByVal second As Integer) As Integer
    Public Declare Function ProgrammTimeClear Lib "Telvotra_Net" (ByVal AppName As String) As Integer
    Public Declare Sub keybd_event Lib "Coredll.dll" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

Public Const MOUSEEVENTF_MOVE = 1
Public Const KEYEVENTF_KEYUP = 2
Public Const VK_OFF As Integer = 223
Public Const SWP_NOSIZE As Integer = 1
Public Const SWP_NOMOVE As Integer = 2
Public Const Flags As Integer = 3
Public Const HWND_TOPMOST As Integer = -1
Public Const HWND_MOST As Integer = 0
Public Const HWND_NOTOPMOST As Integer = -2

''' <summary>
''' app, ver and exe are set first because the calendar and About helpers read them. ShowDialog
''' blocks until Form4 closes, and then main returns.
''' </summary>
Sub main()
    app = "Wetterkugel"
    ver = "1.3"
    exe = "wetterkugel.exe"
    schrift()
    Dim f As New Form4
    f.ShowDialog()
End Sub

''' <summary>
''' Wetter.ttf alone decides whether to copy. If it exists, nothing is copied, even when the other
''' two fonts are absent. Each copy overwrites and is attempted even if the one before it failed.
''' </summary>
Sub schrift()
    On Error Resume Next
    Pfad = apath()
    Dim d, dx As Object
    ' The German-named fonts folder is tried before \Windows\fonts. If neither folder exists, the
    ' routine ends.
    dx = "\windows\schriftarten"
    If System.IO.Directory.Exists(dx) = False Then dx = "\Windows\fonts"
    If System.IO.Directory.Exists(dx) = False Then Exit Sub
    d = dx & "\" & "Wetter.ttf"
    If System.IO.File.Exists(d) = False Then
        System.IO.File.Copy(Pfad & "Digiface Regular.ttf", dx & "\Digiface Regular.ttf", True)
        System.IO.File.Copy(Pfad & "Wetter.ttf", dx & "\Wetter.ttf", True)
        System.IO.File.Copy(Pfad & "moon.ttf", dx & "\moon.ttf", True)
    End If
End Sub

Sub PowerOff()
    ' Key down, then key up for the same key.
    keybd_event(VK_OFF, 0, 0, 0)
    keybd_event(VK_OFF, 0, KEYEVENTF_KEYUP, 0)
End Sub

Sub kalenderset()
    On Error Resume Next
    ' Only OS rank 2005 or higher, as returned by VersionOS, writes the entry here. Older systems
    ' return without adding anything.
    If VersionOS() < 2005 Then Exit Sub
    Dim OL As New OutlookSession
    Dim myAppt As New Appointment
    Dim xtime As Date
    xtime = Now
    ' The date and hour text is converted to Date using the current culture's short-date format.
    ' s1 is the fifth line of Wetter.ini.
    Dim s As Date = FormatDateTime(Now, DateFormat.ShortDate) & " " & Mid(s1, 1, 2) & ":00:00"
    ' The alarm hour is the first two characters of s1. Once that hour's first minute is over,
    ' the entry moves to tomorrow. Example: s1 "07" at 09:00 gives tomorrow 07:00, and at 06:30
    ' gives today 07:00.
    If s.Hour < xtime.Hour Or (s.Hour = xtime.Hour And s.Minute < xtime.Minute) Then xtime = DateAdd(DateInterval.Day, 1, Now)
    myAppt.Subject = app
    ' The minute is always 0 because s ends in ":00:00". With s1 "07", Start is 07:00 and End is
    ' 07:01, on the day chosen above.
    myAppt.Start = DateSerial(xtime.Year, xtime.Month, xtime.Day) & " " & TimeSerial(s.Hour, s.Minute, s.Second)
    myAppt.End = DateSerial(xtime.Year, xtime.Month, xtime.Day) & " " & TimeSerial(s.Hour, s.Minute + 1, s.Second)
    myAppt.Categories = app
    myAppt.ReminderRepeat = False
    myAppt.Duration = TimeSpan.FromMinutes(1)
    myAppt.ReminderSet = True
    myAppt.ReminderMinutesBeforeStart = 0
    myAppt.ReminderLed = True
    ' The appointment is added to the collection and then Update stores its properties.
    OL.Appointments.Items.Add(myAppt)
    myAppt.Update()
End Sub
Sub kalenderdelete()
    On Error Resume Next
    ' On older systems the work is handed to kalenderset.exe in the program folder instead.
    If VersionOS() < 2005 Then Shellx(Pfad & "kalenderset.exe", "") : Exit Sub
    Dim Myses As New OutlookSession
    Dim All_Appts As AppointmentCollection
    Dim cxxx As Object
    ' Restrict prefilters on the category, and the loop checks Categories again before each
    ' deletion.
    All_Appts = Myses.Appointments.Items.Restrict("[Categories] = """ & app & """")
    Dim i As Object
    ' The loop counts downward so that deleting an item does not shift the indices still to be
    ' visited.
    For i = All_Appts.Count To 0 Step -1
        cxxx = All_Appts(i).Categories
        If cxxx = app Then All_Appts(i).Delete()
    Next
End Sub

Sub msgShare()
    ' The message appears only in demo mode. Sprache 0 gives German text and 1 gives English; any
    ' other value leaves str empty.
    If Share = False Then Exit Sub
    Dim str As Object
    If Sprache = 0 Then str = "Dies ist eine Demoversion, es sind nicht alle Funktionen verfügbar. Es werden nur 3 Datensätze angezeigt. "
    If Sprache = 1 Then str = "This is a Demo version. Not all functions are available. It show only 3 records."
    MsgBox(str, MsgBoxStyle.Information, "Demo...")
End Sub

''' <summary>
''' A menu bar taller than 26 is treated as VGA. A missing key or value falls back to the default 0
''' and gives False.
''' </summary>
Function vga() 'ist das eine vga Anzeige
    On Error Resume Next
    Dim v, x As Object
    Dim myReg As Microsoft.Win32.RegistryKey
    myReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("ControlPanel\Sip", False)
    x = myReg.GetValue("MenuBarHeight", 0)
    myReg.Close()
    If x > 26 Then Return True
    If x <= 26 Then v = False
    Return v
End Function
''' <summary>
''' Only an exact 320 by 320 screen matches.
''' </summary>
Function s320() 'ist das eine 320*320 Anzeige
    Dim v, x, xx As Object
    x = Screen.PrimaryScreen.Bounds.Width
    xx = Screen.PrimaryScreen.Bounds.Height
    v = False
    If x = 320 And xx = 320 Then v = True
    Return v
End Function
''' <summary>
''' Both sides must be at least 480, so 480 by 640 matches in either orientation.
''' </summary>
Function v480() 'ist das eine 640*480 Anzeige
    Dim v, x, xx As Object
    x = Screen.PrimaryScreen.Bounds.Width
    xx = Screen.PrimaryScreen.Bounds.Height
    v = False
    If x >= 480 And xx >= 480 Then v = True
    Return v
End Function
''' <summary>
''' Needs width at least 480 and height at least 800, so a rotated 800 by 480 screen does not match.
''' </summary>
Function v800() 'ist das eine 640*800 Anzeige
    Dim v, x, xx As Object
    x = Screen.PrimaryScreen.Bounds.Width
    xx = Screen.PrimaryScreen.Bounds.Height
    v = False
    If x >= 480 And xx >= 800 Then v = True
    Return v
End Function

''' <summary>
''' Uses the working area, not full bounds. For example, 320 / 240 is about 1.33 and gives True. A
''' square area gives False.
''' </summary>
Function quer() 'ist das eine quer Anzeige
    Dim v, x, xx, wert As Object
    x = Screen.PrimaryScreen.WorkingArea.Width
    xx = Screen.PrimaryScreen.WorkingArea.Height
    wert = x / xx
    If wert < 1 Then v = False
    If wert = 1 Then v = False
    If wert > 1 Then v = True
    Return v
End Function

''' <summary>
''' Runs ctlpnl.exe with cplmain.cpl followed by the two options, separated by commas.
''' </summary>
Sub ControlPanel(ByVal Option1, ByVal Option2)
    Shellx("ctlpnl.exe", "cplmain.cpl," & Option1 & "," & Option2)
End Sub

''' <summary>
''' Reads eleven lines in the same order speichern writes them. Each line is converted to the
''' field's type, and an unconvertible line leaves the old value. If the file cannot be opened, the
''' fields stay unchanged.
''' </summary>
Sub lesen() 'Liest die Datei aus (Datensätze)
    On Error Resume Next
    Pfad = apath()
    Dim myFile As System.IO.StreamReader
    Dim datei As Object
    datei = Pfad & "Wetter.ini"
    myFile = System.IO.File.OpenText(datei)
    dropfile = myFile.ReadLine()
    c1 = myFile.ReadLine()
    c2 = myFile.ReadLine()
    cx1 = myFile.ReadLine()
    s1 = myFile.ReadLine()
    s2 = myFile.ReadLine()
    sx1 = myFile.ReadLine()
    sx2 = myFile.ReadLine()
    sx4 = myFile.ReadLine()
    sx5 = myFile.ReadLine()
    sx6 = myFile.ReadLine()
    myFile.Close()
    ' An empty or unread first line falls back to the default RSS feed address.
    If dropfile = "" Then dropfile = "http://www.rssweather.com/wx/de/berlin-tegel/rss.php"
End Sub

''' <summary>
''' CreateText replaces the whole file. Any field added here must also be read at the same position
''' in lesen.
''' </summary>
Sub speichern() 'Sicherung der Datei (Datensätze)
    On Error Resume Next
    Pfad = apath()
    Dim myFile As System.IO.StreamWriter
    Dim datei As Object
    datei = Pfad & "Wetter.ini"
    myFile = System.IO.File.CreateText(datei)
    myFile.WriteLine(dropfile)
    myFile.WriteLine(c1)
    myFile.WriteLine(c2)
    myFile.WriteLine(cx1)
    myFile.WriteLine(s1)
    myFile.WriteLine(s2)
    myFile.WriteLine(sx1)
    myFile.WriteLine(sx2)
    myFile.WriteLine(sx4)
    myFile.WriteLine(sx5)
    myFile.WriteLine(sx6)
    myFile.Flush()
    myFile.Close()
End Sub

''' <summary>
''' zeit is passed to Thread.Sleep, which takes milliseconds.
''' </summary>
Sub Sleep(ByVal zeit)
    System.Threading.Thread.Sleep(zeit)
End Sub
Sub readSprache() 'setzt Variable auf 0 = Deutsch oder 1 = Englisch
    On Error Resume Next
    ' The low byte of a LANGID is the primary language, and 7 is German. Every other language
    ' selects English.
    Dim ss As Object = GetUserDefaultLangID() And 255
    If ss = 7 Then Sprache = 0 Else Sprache = 1
    ' Sprache2 keeps only the primary language, and Sprache3 keeps the full ID including the
    ' sublanguage.
    Sprache2 = GetUserDefaultLangID() And 255
    Sprache3 = GetUserDefaultLangID()
End Sub
''' <summary>
''' Derives the folder from the executing assembly's CodeBase. It also stores the result in Pfad as
''' a side effect.
''' </summary>
Function apath() 'beschafft den aktuellen Dateipfade
    Dim v, x As Object
    x = System.IO.Path.GetDirectoryName(New Uri(System.Reflection.Assembly.GetExecutingAssembly().GetName.CodeBase).LocalPath)
    ' Always ends with the platform's separator, so callers can append file names directly.
    If Mid(x, Len(x)) <> System.IO.Path.DirectorySeparatorChar Then v = x & System.IO.Path.DirectorySeparatorChar Else v = x
    Pfad = v
    Return v
End Function
''' <summary>
''' Returns CreateProcess's result, which is nonzero on success. optionx is passed as the command
''' line.
''' </summary>
Function Shellx(ByVal Dateiname As String, ByVal optionx As String)
    On Error Resume Next
    Return CreateProcess(Dateiname, optionx, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
End Function
''' <summary>
''' Injects a mouse move of zero distance, so the pointer does not move but an input event is
''' generated.
''' </summary>
Sub noOff()
    mouse_Event(MOUSEEVENTF_MOVE, 0, 0, 0, 0)

End Sub
''' <summary>
''' The value 11 selects the wait cursor. Any other value restores the default.
''' </summary>
Sub mouse(ByVal strState)
    On Error Resume Next
    If strState = 11 Then
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    Else
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End If
End Sub
''' <summary>
''' Writes three lines to About.ini: the name tagged Demo or Full, the version with the exe's
''' creation date, and an empty line. Then it starts about.exe from the program folder.
''' </summary>
Sub Programminfo() 'About
    On Error Resume Next
    Dim pfadx As Object = apath()
    Dim myFile As System.IO.StreamWriter
    Dim datei, t1, t2, t3 As Object
    t3 = ""
    t1 = app
    t2 = ver & " Time: " & FormatDateTime(System.IO.File.GetCreationTime(pfadx & exe), DateFormat.ShortDate)
    ' This replaces the plain name assigned to t1 above.
    If Share Then t1 = app & " [Demo]" Else t1 = app & " [Full]"
    datei = pfadx & "About.ini"
    myFile = System.IO.File.CreateText(datei)
    myFile.WriteLine(t1)
    myFile.WriteLine(t2)
    myFile.WriteLine(t3)
    myFile.Flush()
    myFile.Close()
    Shellx(pfadx & "about.exe", "")
End Sub

''' <summary>
''' The program name is appended as the query string. Sprache picks the German or English page.
''' </summary>
Sub mailTorvirel()
    If Sprache = 0 Then
        openInternet("http://www.vendor.example/asp/emailppc.aspx?" & app)
    Else
        openInternet("http://www.vendor.example/asp/en/emailppc.aspx?" & app)
    End If
End Sub
Sub wwwTorvirel()
    If Sprache = 0 Then openInternet("http://www.vendor.example") Else openInternet("http://www.vendor.example/asp/en")
End Sub
Sub openInternet(ByVal URL As String)
    Shellx("iexplore.exe", URL)
End Sub
''' <summary>
''' Finds the window by the .NET Compact Framework class and the form caption, so a duplicate
''' caption can match another window. Flags combines SWP_NOSIZE and SWP_NOMOVE, so only the z-order
''' changes.
''' </summary>
Sub vorne(ByVal Form As System.Windows.Forms.Control)
    On Error Resume Next
    Dim hwnd As Object
    hwnd = FindWindow("#NETCF_AGL_BASE_", Form.Text)
    SetWindowPos(hwnd, HWND_TOPMOST, 0, 0, 0, 0, Flags)
End Sub
Sub hinten(ByVal Form As Form)
    On Error Resume Next
    Dim hwnd As Object
    hwnd = FindWindow("#NETCF_AGL_BASE_", Form.Text)
    SetWindowPos(hwnd, HWND_NOTOPMOST, 0, 0, 0, 0, Flags)
End Sub
Sub most(ByVal Form As Form)
    On Error Resume Next
    Dim hwnd As Object
    hwnd = FindWindow("#NETCF_AGL_BASE_", Form.Text)
    SetWindowPos(hwnd, HWND_MOST, 0, 0, 0, 0, Flags)
End Sub
''' <summary>
''' Checks run in sequence and the last true one wins. For example, 5.2 gives 2006, 5.1 gives 2005
''' and 4.20 gives 2004, while 6.0 gives 2005 because minor 0 fails the later tests. A 3.x version
''' with nonzero minor, or anything below 3, gives 0.
''' </summary>
Function VersionOS() As Integer
    Dim v, x, xx, xxx As Object
    x = Environment.OSVersion.Version.Major
    xx = Environment.OSVersion.Version.Minor
    xxx = Environment.OSVersion.Version.Revision '3.0.9783 Build
    v = Environment.OSVersion.Version.Build '3.0.9783 Build
    VersionOS = 0
    If x = 3 And xx = 0 Then VersionOS = 2002 '"Windows CE 3.0"
    If x >= 4 And xx >= 0 Then VersionOS = 2003 '"Windows CE .NET 4.0" 
    If x >= 4 And xx >= 20 Then VersionOS = 2004 '"Windows CE .NET 4.2" 
    If x >= 5 And xx >= 0 Then VersionOS = 2005 '"Windows Mobile 5.0"
    If x >= 5 And xx >= 2 Then VersionOS = 2006 '"Windows Mobile 6.0"
    Return VersionOS
End Function
End Module
