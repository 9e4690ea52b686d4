''' <summary>The jobs of the first tab: preview, flip, drawing point, place and exit.</summary>
Public Class PlacementTests
    ''' <summary>
    ''' Each category draws its outline and both centre lines, with drawing point 0 marked on the
    ''' outline's top-left corner.
    ''' </summary>
    <Fact>
    Public Sub PreviewDrawsEveryRoutine()
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Try
            For c As Integer = 0 To f.categoryList.Items.Count - 1
                f.categoryList.SelectedIndex = c
                f.sectionList.SelectedIndex = 1
                Dim b As Bitmap = Preview(f)
                Dim name As String = CStr(f.categoryList.SelectedItem)
                Assert.True(Pixels(b, SharedState.NormalLineColor) > 100, name & " outline")
                Assert.True(Pixels(b, SharedState.CenterLineColor) > 50, name & " centre lines")
                Dim outline As Rectangle = Bounds(b, SharedState.NormalLineColor)
                Dim marker As Rectangle = Bounds(b, SharedState.PointColor)
                Assert.InRange(marker.Left + marker.Width \ 2 - outline.Left, -2, 2)
                Assert.InRange(marker.Top + marker.Height \ 2 - outline.Top, -2, 2)
            Next
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>
    ''' 上下 and 左右 反転 redraw the angle flipped; with 製品と同時に反転 the drawing point follows
    ''' (0, then 6 from 上下, then 8 from 左右); with 製品のみ反転 it stays.
    ''' </summary>
    <Fact>
    Public Sub FlipRedrawsAndMovesPointWithProduct()
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Try
            f.categoryList.SelectedIndex = 8
            Dim normal As Bitmap = Preview(f)
            f.upDownFlipRadio.PerformClick()
            Dim upDown As Bitmap = Preview(f)
            Assert.False(Same(normal, upDown))
            Assert.Equal(6, SharedState.PointIndex)
            f.leftRightFlipRadio.PerformClick()
            Assert.False(Same(upDown, Preview(f)))
            Assert.Equal(8, SharedState.PointIndex)
            f.flipProductOnlyRadio.PerformClick()
            f.upDownNormalRadio.PerformClick()
            f.leftRightNormalRadio.PerformClick()
            Assert.Equal(8, SharedState.PointIndex)
            Assert.Equal("通常", SharedState.UpDownMode)
            Assert.Equal("通常", SharedState.LeftRightMode)
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>→ steps along a row and ↓ down a column, wrapping as ﾎﾟｲﾝﾄの折り返し動作 says.</summary>
    <Fact>
    Public Sub ArrowsStepTheDrawingPointAndWrap()
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Try
            Dim before As Bitmap = Preview(f)
            f.wrapNextFaceRadio.PerformClick()
            f.moveRightButton.PerformClick()
            Assert.Equal(1, SharedState.PointIndex)
            Assert.False(Same(before, Preview(f)))
            f.moveRightButton.PerformClick()
            f.moveRightButton.PerformClick()
            Assert.Equal(3, SharedState.PointIndex)
            f.moveDownButton.PerformClick()
            f.moveDownButton.PerformClick()
            Assert.Equal(1, SharedState.PointIndex)
            f.wrapSameFaceRadio.PerformClick()
            f.moveDownButton.PerformClick()
            f.moveDownButton.PerformClick()
            f.moveDownButton.PerformClick()
            Assert.Equal(1, SharedState.PointIndex)
            f.moveRightButton.PerformClick()
            f.moveRightButton.PerformClick()
            Assert.Equal(0, SharedState.PointIndex)
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>
    ''' jwwに型鋼配置 writes the CAD's lines less hq, then the chosen H section with its top-left
    ''' corner on the picked point under the CAD's line settings, and the footer; it saves the
    ''' settings, which the next start restores, and ends.
    ''' </summary>
    <Fact>
    Public Sub PlaceWritesTheSectionForTheCadAndSavesSettings()
        Dim folder As String = NewDataFolder()
        SetCondition("諸条件2.DAT", "ﾌｫﾙﾀﾞ", folder)
        SetCondition("諸条件.DAT", "部材", "2")
        SetCondition("諸条件.DAT", "jww中心線の線種", "6")
        SetCondition("諸条件.DAT", "反転時のﾎﾟｲﾝﾄ動作", "製品のみ反転")
        SetCondition("諸条件.DAT", "ﾎﾟｲﾝﾄの折り返し動作", "同一面で折り返す")
        RunProgram(Sub() Click(245, 279))
        Dim lines As String() = ReadLines("JWC_TEMP.txt")
        Assert.Equal({"lt3", "lc4", "hp1   100 200", "lt6", "lc4"}, lines.Take(5).ToArray())
        Assert.Equal({"lt3", "lc4"}, {lines(7), lines(8)})
        Assert.Equal("cn0 20 30 0 2", lines(lines.Length - 3))
        Assert.StartsWith("h#---  jww形鋼配置", lines(lines.Length - 1))
        ' H 150x75: the outline spans 75 x 150 right of and below the picked point.
        Dim outline = lines.Skip(9).Where(Function(l) Char.IsDigit(l(0))).Select(Function(l) l.Split(" "c).Where(Function(v) v <> "").Select(Function(v) Val(v)).ToArray()).ToArray()
        Assert.Equal(100.0, outline.Min(Function(v) Math.Min(v(0), v(2))))
        Assert.Equal(175.0, outline.Max(Function(v) Math.Max(v(0), v(2))))
        Assert.Equal(50.0, outline.Min(Function(v) Math.Min(v(1), v(3))))
        Assert.Equal(200.0, outline.Max(Function(v) Math.Max(v(1), v(3))))
        Assert.Contains(lines, Function(l) l.StartsWith("ci "))
        Assert.StartsWith("外部変形の終了", File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "繰り返し確認.txt"), SJis)(0))
        Assert.Contains("""ﾌｫﾙﾀﾞ=" & folder & """", ReadLines("諸設定/諸条件2.DAT"))
        Assert.Equal("       H,         H.DAT,   2", ReadLines("諸設定/ｻﾌﾞﾏｽﾀｰ.DAT")(0))
        Assert.Equal("       ﾛ,      KAKU.DAT,   1", ReadLines("諸設定/ｻﾌﾞﾏｽﾀｰ.DAT")(2))
        Dim f As DrawingForm = StartForm()
        Try
            Assert.Equal(1, f.sectionList.SelectedIndex)
            Assert.True(f.centerStyle2Radio.Checked)
            Assert.True(f.flipProductOnlyRadio.Checked)
            Assert.True(f.wrapSameFaceRadio.Checked)
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>
    ''' With jwwの『線属性』で作図 unchecked the lines take the 線種 and 線色 combos, and with
    ''' センター unchecked no centre line is written.
    ''' </summary>
    <Fact>
    Public Sub PlaceUsesTheCombosAndLeavesOutCentreLines()
        Dim folder As String = NewDataFolder()
        SetCondition("諸条件2.DAT", "ﾌｫﾙﾀﾞ", folder)
        SetCondition("諸条件.DAT", "線属性", "型鋼条件")
        SetCondition("諸条件.DAT", "ｾﾝﾀｰ", "無し")
        RunProgram(Sub() Click(245, 279))
        Dim lines As String() = ReadLines("JWC_TEMP.txt")
        Assert.Equal({"lt3", "lc4", "hp1   100 200", "lt1", "lc6"}, lines.Take(5).ToArray())
        Assert.DoesNotContain(lines.Skip(5), Function(l) l.StartsWith("lt"))
        Assert.Equal(12, lines.Skip(5).Count(Function(l) Char.IsDigit(l(0))))
    End Sub

    ''' <summary>配置せずに終了 puts the CAD's file back as it was, logs the end and saves settings.</summary>
    <Fact>
    Public Sub ExitWithoutPlacingPutsTheCadFileBack()
        Dim folder As String = NewDataFolder()
        RunProgram(Sub() Click(359, 279))
        Assert.Equal(CadLines, File.ReadAllText(Path.Combine(folder, "JWC_TEMP.txt"), SJis))
        Assert.StartsWith("外部変形の終了", ReadLines("繰り返し確認.txt")(0))
        Assert.Contains("""ﾌｫﾙﾀﾞ=" & folder & """", ReadLines("諸設定/諸条件2.DAT"))
    End Sub

    ''' <summary>
    ''' Closing the window ends the same way, and saves the 線色 and 線種 shown, not the index that
    ''' the combo's selection leaves behind.
    ''' </summary>
    <Fact>
    Public Sub ClosingTheWindowEndsWithoutPlacingAndSavesTheShownLineSettings()
        Dim folder As String = NewDataFolder()
        SetCondition("諸条件2.DAT", "ﾌｫﾙﾀﾞ", folder)
        RunProgram(AddressOf CloseWindow)
        Assert.Equal(CadLines, File.ReadAllText(Path.Combine(folder, "JWC_TEMP.txt"), SJis))
        Assert.Contains("""線色=6""", ReadLines("諸設定/諸条件.DAT"))
        Assert.Contains("""線種=1""", ReadLines("諸設定/諸条件.DAT"))
    End Sub
End Class
