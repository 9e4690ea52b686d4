Imports System.Text

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh copy of the shipped data folder for each test, made the current directory as the CAD
''' does before it starts the program, with the CAD's JWC_TEMP_Copy.txt in it.
''' </summary>
Module TestData
    Public ReadOnly SJis As Encoding = Encoding.GetEncoding("Shift_JIS")
    Public Const CadLines As String = "hq" & vbCrLf & "lt3" & vbCrLf & "lc4" & vbCrLf & "hp1   100 200" & vbCrLf

    Public Function NewDataFolder() As String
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
        File.WriteAllText(Path.Combine(source, "JWC_TEMP_Copy.txt"), CadLines, SJis)
        File.WriteAllText(Path.Combine(folder, "JWC_TEMP_Copy.txt"), CadLines, SJis)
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

    ''' <summary>Creates and shows the main window as the program does, so its Load runs.</summary>
    Public Function StartForm() As DrawingForm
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
