Imports System.Reflection

''' <summary>What each drawing routine writes for the CAD in jww mode.</summary>
Public Class JwwOutputTests
    ''' <summary>Runs the chosen section's routine in jww mode, centred on (1000, 2000).</summary>
    Private Function Export(ByVal f As DrawingForm, ByVal centre As String) As String()
        Dim p As String = Path.Combine(Directory.GetCurrentDirectory(), "export.txt")
        SharedState.PickedX = 1000 : SharedState.PickedY = 2000
        SharedState.OffsetX = 0 : SharedState.OffsetY = 0
        SharedState.CenterLineMode = centre
        SharedState.ShapeLineType = "2" : SharedState.ColorCode = "3"
        SharedState.DrawMode = "jww図面" : SharedState.ExportCount = 0
        SharedState.FileNumber = FreeFile()
        FileOpen(SharedState.FileNumber, p, OpenMode.Output)
        Try
            GetType(DrawingForm).GetMethod("DispatchByCode", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
        Finally
            FileClose(SharedState.FileNumber)
            SharedState.DrawMode = "VB2010"
        End Try
        Return File.ReadAllLines(p, SJis)
    End Function

    ''' <summary>The extent of every line and arc written, and the number of arcs.</summary>
    Private Function Extent(ByVal lines As String(), ByRef arcs As Integer) As Double()
        Dim e As Double() = {Double.MaxValue, Double.MaxValue, Double.MinValue, Double.MinValue}
        arcs = 0
        For Each l As String In lines
            Dim v As String() = l.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If v(0) = "ci" Then
                arcs += 1
                Dim x As Double = Val(v(1)), y As Double = Val(v(2)), r As Double = Val(v(3))
                Dim a1 As Double = Val(v(4)), a2 As Double = Val(v(5))
                If a2 <= a1 Then a2 += 360
                ' The arc runs anticlockwise from a1 to a2 degrees.
                For a As Double = a1 To a2 + 0.5 Step 1
                    Dim t As Double = Math.Min(a, a2) * Math.PI / 180
                    e = {Math.Min(e(0), x + r * Math.Cos(t)), Math.Min(e(1), y + r * Math.Sin(t)),
                         Math.Max(e(2), x + r * Math.Cos(t)), Math.Max(e(3), y + r * Math.Sin(t))}
                Next
            ElseIf v.Length = 4 Then
                e = {Math.Min(e(0), Math.Min(Val(v(0)), Val(v(2)))), Math.Min(e(1), Math.Min(Val(v(1)), Val(v(3)))),
                     Math.Max(e(2), Math.Max(Val(v(0)), Val(v(2)))), Math.Max(e(3), Math.Max(Val(v(1)), Val(v(3))))}
            End If
        Next
        Return e
    End Function

    <Fact>
    Public Sub EachRoutineWritesItsSectionAroundThePoint()
        ' For each category: width and height of its first catalogue row, and the arcs drawn.
        Dim expected As Double(,) = {{100, 100, 4}, {200, 400, 4}, {100, 100, 8}, {300, 300, 8}, {50, 100, 8}, {50, 100, 4},
                                     {40, 75, 4}, {75, 100, 8}, {50, 50, 3}, {6, 50, 0}, {48.6, 48.6, 2}, {13, 13, 1}}
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Try
            For c As Integer = 0 To 11
                f.categoryList.SelectedIndex = c
                f.sectionList.SelectedIndex = 0
                Dim arcs As Integer
                Dim lines As String() = Export(f, "作図しない")
                Dim e As Double() = Extent(lines, arcs)
                Assert.Equal({"lt2", "lc3"}, {lines(0), lines(1)})
                Assert.Equal(CInt(expected(c, 2)), arcs)
                Assert.Equal(1000 - expected(c, 0) / 2, e(0), 2)
                Assert.Equal(2000 - expected(c, 1) / 2, e(1), 2)
                Assert.Equal(1000 + expected(c, 0) / 2, e(2), 2)
                Assert.Equal(2000 + expected(c, 1) / 2, e(3), 2)
            Next
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>
    ''' With センター 有 the two centre lines come first, 5 beyond the section, under the jww
    ''' centre-line type; the section's own lines then go back to the chosen type and colour.
    ''' </summary>
    <Fact>
    Public Sub CentreLinesAreWrittenOnlyWhenChecked()
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Try
            f.centerStyle2Radio.PerformClick()
            Dim arcs As Integer
            Dim lines As String() = Export(f, "作図する")
            Assert.Equal("lt6", lines(0))
            Assert.Equal("lc3", lines(1))
            Assert.Equal({"lt2", "lc3"}, {lines(4), lines(5)})
            Assert.Equal({945.0, 1945.0, 1055.0, 2055.0}, Extent(lines, arcs))
            Assert.Equal(Export(f, "作図しない").Length + 4, lines.Length)
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>
    ''' Each of the nine drawing points marks its place on the preview (scaled, plus half the
    ''' marker) and carries the unscaled offset that moves that place onto the picked point.
    ''' </summary>
    <Fact>
    Public Sub PointTableMarksAndOffsetsTheNinePoints()
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Try
            f.BuildPointTable(2, 50, 30, 15)
            For i As Integer = 0 To 8
                Dim p As SharedState.DrawingPoint = SharedState.DrawingPoints(i)
                Assert.Equal({30.0F, 0.0F, -30.0F}(i Mod 3), p.ExportX)
                Assert.Equal({-50.0F, 0.0F, 50.0F}(i \ 3), p.ExportY)
                Assert.Equal(-p.ExportX * 2 + 7.5F, p.PreviewX)
                Assert.Equal(-p.ExportY * 2 + 7.5F, p.PreviewY)
            Next
        Finally
            CloseForm(f)
        End Try
    End Sub
End Class
