Imports System.Text
Imports System.Runtime.InteropServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh copy of the shipped data folder for each test, made the current directory as the CAD
''' does before it starts the program, with the CAD's JWC_TEMP_Copy.txt in it.
''' </summary>
Module TestData
    Public ReadOnly SJis As Encoding = Encoding.GetEncoding("Shift_JIS")
    Public Const CadLines As String = "hq" & vbCrLf & "lt3" & vbCrLf & "lc4" & vbCrLf & "hp1   100 200" & vbCrLf

    Public Function NewDataFolder(Optional ByVal cad As String = CadLines) As String
        Dim source As String = AppDomain.CurrentDomain.BaseDirectory
        Dim folder As String = Path.Combine(Path.GetTempPath(), "appdrawing-" & Guid.NewGuid().ToString("N"))
        For Each f As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            Dim rel As String = f.Substring(source.Length).TrimStart("/"c, "\"c)
            If rel.EndsWith(".DAT", StringComparison.OrdinalIgnoreCase) OrElse rel.EndsWith(".txt") Then
                Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(folder, rel)))
                File.Copy(f, Path.Combine(folder, rel))
            End If
        Next
        ' The program reads the CAD's copy from its own folder and writes the rest to the data folder.
        File.WriteAllText(Path.Combine(source, "JWC_TEMP_Copy.txt"), cad, SJis)
        File.WriteAllText(Path.Combine(folder, "JWC_TEMP_Copy.txt"), cad, SJis)
        Directory.SetCurrentDirectory(folder)
        Return folder
    End Function

    ''' <summary>Sets one key of a settings file, keeping its order and comments.</summary>
    Public Sub SetCondition(ByVal file As String, ByVal key As String, ByVal value As String)
        Dim p As String = Path.Combine(Directory.GetCurrentDirectory(), "諸設定", file)
        Dim lines As String() = IO.File.ReadAllLines(p, SJis)
        For i As Integer = 0 To lines.Length - 1
            If lines(i).StartsWith("""" & key & "=") Then lines(i) = """" & key & "=" & value & """"
        Next
        IO.File.WriteAllLines(p, lines, SJis)
    End Sub

    Public Function ReadLines(ByVal name As String) As String()
        Return File.ReadAllLines(Path.Combine(Directory.GetCurrentDirectory(), name), SJis)
    End Function

    ''' <summary>
    ''' Creates and shows the main window as the program does, so its Load runs, with the start-up
    ''' state a new process has.
    ''' </summary>
    Public Function StartForm() As DrawingForm
        SharedState.StartupStatus = "起動途中"
        Dim f As New DrawingForm()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Closes a window without the exit job, which would end the test run.</summary>
    Public Sub CloseForm(ByVal f As DrawingForm)
        SharedState.LastAction = ""
        f.Dispose()
    End Sub
End Module

''' <summary>Helpers that look at what the program draws and writes.</summary>
Module Observe
    Public Function Preview(ByVal f As DrawingForm, Optional ByVal p As PictureBox = Nothing) As Bitmap
        Application.DoEvents()
        If p Is Nothing Then p = f.previewPicture
        Dim b As New Bitmap(p.Width, p.Height)
        p.DrawToBitmap(b, New Rectangle(0, 0, p.Width, p.Height))
        Return b
    End Function

    Public Function Pixels(ByVal b As Bitmap, ByVal c As Color) As Integer
        Dim n As Integer = 0
        For x As Integer = 0 To b.Width - 1
            For y As Integer = 0 To b.Height - 1
                If b.GetPixel(x, y).ToArgb() = c.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>The smallest rectangle holding every pixel of the colour.</summary>
    Public Function Bounds(ByVal b As Bitmap, ByVal c As Color) As Rectangle
        Dim x0 As Integer = b.Width, y0 As Integer = b.Height, x1 As Integer = -1, y1 As Integer = -1
        For x As Integer = 0 To b.Width - 1
            For y As Integer = 0 To b.Height - 1
                If b.GetPixel(x, y).ToArgb() = c.ToArgb() Then
                    x0 = Math.Min(x0, x) : y0 = Math.Min(y0, y) : x1 = Math.Max(x1, x) : y1 = Math.Max(y1, y)
                End If
            Next
        Next
        Return Rectangle.FromLTRB(x0, y0, x1 + 1, y1 + 1)
    End Function

    Public Function Same(ByVal a As Bitmap, ByVal b As Bitmap) As Boolean
        For x As Integer = 0 To a.Width - 1
            For y As Integer = 0 To a.Height - 1
                If a.GetPixel(x, y) <> b.GetPixel(x, y) Then Return False
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Runs the built program as the CAD does, in the current data folder, and does what a user
    ''' does to its window (placed by 諸条件.DAT at 100, 100) until the program has ended.
    ''' </summary>
    Public Sub RunProgram(ByVal userAction As Action)
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppDrawing.exe")
        Dim app As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
        Try
            For i As Integer = 1 To 30
                If XDoTool("search --name 2013") <> "" OrElse app.WaitForExit(1000) Then Exit For
            Next
            Threading.Thread.Sleep(1000)
            For i As Integer = 1 To 30
                If app.HasExited OrElse app.WaitForExit(1000) Then Exit For
                userAction()
            Next
            Assert.True(app.HasExited, "the program did not end")
        Finally
            If Not app.HasExited Then app.Kill()
        End Try
    End Sub

    Public Sub Click(ByVal x As Integer, ByVal y As Integer)
        Process.Start("xdotool", String.Format("mousemove {0} {1} click 1", 100 + x, 100 + y)).WaitForExit()
    End Sub

    ''' <summary>Asks the main window to close, as its close box does.</summary>
    Public Sub CloseWindow()
        Dim ids As String() = XDoTool("search --name 2013").Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
        If ids.Length > 0 Then X11.SendDeleteWindow(New IntPtr(Long.Parse(ids(0))))
    End Sub
End Module

''' <summary>The X11 message that a window manager sends when a window's close box is clicked.</summary>
Module X11
    <StructLayout(LayoutKind.Sequential)>
    Private Structure XClientMessageEvent
        Public Type As Integer
        Public Serial As IntPtr
        Public SendEvent As Integer
        Public Display As IntPtr
        Public Window As IntPtr
        Public MessageType As IntPtr
        Public Format As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=17)> Public Data As IntPtr()
    End Structure

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11.so.6" (ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Integer) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (ByVal display As IntPtr, ByVal window As IntPtr, ByVal propagate As Integer, ByVal mask As IntPtr, ByRef e As XClientMessageEvent) As Integer
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer

    Public Sub SendDeleteWindow(ByVal window As IntPtr)
        Dim d As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim e As New XClientMessageEvent With {.Type = 33, .Window = window, .Format = 32, .Data = New IntPtr(16) {}}
        e.MessageType = XInternAtom(d, "WM_PROTOCOLS", 0)
        e.Data(0) = XInternAtom(d, "WM_DELETE_WINDOW", 0)
        XSendEvent(d, window, 0, IntPtr.Zero, e)
        XCloseDisplay(d)
    End Sub
End Module

''' <summary>Message boxes, answered as a user does.</summary>
Module Messages
    ''' <summary>
    ''' Runs the action, which shows a message box, and answers it with the keys; returns the
    ''' titles of the windows then shown.
    ''' </summary>
    Public Function Answer(ByVal keys As String, ByVal action As Action) As String
        Dim titles As String = ""
        Dim user As New Threading.Thread(
            Sub()
                Threading.Thread.Sleep(1500)
                For Each id As String In XDoTool("search --onlyvisible --name .").Split(ChrW(10))
                    If id <> "" Then titles &= XDoTool("getwindowname " & id)
                Next
                Process.Start("xdotool", "key " & keys).WaitForExit()
            End Sub)
        user.Start()
        action()
        user.Join()
        Return titles
    End Function

    Public Function XDoTool(ByVal args As String) As String
        Dim info As New ProcessStartInfo("xdotool", args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Encoding.UTF8}
        Return Process.Start(info).StandardOutput.ReadToEnd()
    End Function
End Module
