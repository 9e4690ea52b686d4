' Stand-in for the Visual Basic run-time's numbered-file members that the program calls
' (FileOpen, FileClose, FreeFile, EOF, LineInput, PrintLine, WriteLine), compiled into the
' non-Windows build only. On Windows these files are text in the system code page (Shift_JIS
' on the Japanese systems the program is for); the run-time under Mono always uses UTF-8, so
' this module keeps them in Encoding.Default, as the Windows run-time does.
Imports System.IO
Imports System.Text

Module VbFileSystem
    Private ReadOnly openFiles As New Dictionary(Of Integer, Object)

    Public Function FreeFile() As Integer
        Dim n As Integer = 1
        While openFiles.ContainsKey(n)
            n += 1
        End While
        Return n
    End Function

    Public Sub FileOpen(ByVal FileNumber As Integer, ByVal FileName As String, ByVal Mode As OpenMode, _
                        Optional ByVal Access As OpenAccess = OpenAccess.Default, _
                        Optional ByVal Share As OpenShare = OpenShare.Default)
        Select Case Mode
            Case OpenMode.Input
                openFiles.Add(FileNumber, New StreamReader(FileName, Encoding.Default))
            Case OpenMode.Output
                openFiles.Add(FileNumber, New StreamWriter(FileName, False, Encoding.Default))
            Case OpenMode.Append
                openFiles.Add(FileNumber, New StreamWriter(FileName, True, Encoding.Default))
            Case Else
                Throw New NotSupportedException(Mode.ToString)
        End Select
    End Sub

    Public Sub FileClose(ByVal ParamArray FileNumbers() As Integer)
        For Each n As Integer In FileNumbers
            If openFiles.ContainsKey(n) Then
                CType(openFiles(n), IDisposable).Dispose()
                openFiles.Remove(n)
            End If
        Next
    End Sub

    Public Function EOF(ByVal FileNumber As Integer) As Boolean
        Return CType(openFiles(FileNumber), StreamReader).Peek() = -1
    End Function

    Public Function LineInput(ByVal FileNumber As Integer) As String
        Dim line As String = CType(openFiles(FileNumber), StreamReader).ReadLine()
        If line Is Nothing Then Throw New EndOfStreamException()
        Return line
    End Function

    Public Sub PrintLine(ByVal FileNumber As Integer, ByVal Output As String)
        CType(openFiles(FileNumber), StreamWriter).Write(Output & vbCrLf)
    End Sub

    ''' <summary>Writes each value comma-separated, strings in double quotes.</summary>
    Public Sub WriteLine(ByVal FileNumber As Integer, ByVal ParamArray Output() As Object)
        Dim fields As New List(Of String)
        For Each o As Object In Output
            If TypeOf o Is String Then
                fields.Add("""" & CStr(o) & """")
            Else
                fields.Add(Convert.ToString(o, Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        PrintLine(FileNumber, String.Join(",", fields))
    End Sub
End Module
