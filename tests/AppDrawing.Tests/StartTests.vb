''' <summary>
''' Starts the main window on fresh data folders and checks what its Load restores from the 諸設定
''' files. The saved category, section, background and line attributes apply when ﾌｫﾙﾀﾞ names the
''' current folder, and the defaults return when it does not. Load also copies the CAD's file to
''' JWC_TEMP.txt without its hq line and takes the last hp point as the picked point. It fills the
''' category and BH lists, including from the long files built in the last test.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsSavedCategoryAndAppliesSettings()
        Dim folder As String = NewDataFolder()
        SetCondition("諸条件2.DAT", "ﾌｫﾙﾀﾞ", folder)
        SetCondition("諸条件.DAT", "背景色", "255")
        SetCondition("諸条件.DAT", "部材の種類", "9")
        ' 部材 "2" comes back as SelectedIndex 1, so the saved section number counts from one.
        SetCondition("諸条件.DAT", "部材", "2")
        SetCondition("諸条件.DAT", "線属性", "型鋼条件")
        Dim f As DrawingForm = StartForm()
        Try
            Assert.Equal("12 種類", f.categoryCountLabel.Text)
            Assert.Equal("L", f.categoryList.SelectedItem)
            Assert.Equal(1, f.sectionList.SelectedIndex)
            Assert.Equal("65x65x6", SharedState.SizeText)
            Assert.Equal(Color.Red.ToArgb(), f.previewPicture.BackColor.ToArgb())
            Assert.False(f.useJwwLineAttrCheck.Checked)
            ' CadLines has four lines, and all but the first hq line are written back.
            Assert.Equal(New String() {"lt3", "lc4", "hp1   100 200"}, ReadLines("JWC_TEMP.txt"))
            Assert.Equal(100.0, SharedState.PickedX)
            Assert.Equal(200.0, SharedState.PickedY)
        Finally
            CloseForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub StartInAnotherFolderResetsSettingsToDefaults()
        NewDataFolder()
        ' ﾌｫﾙﾀﾞ is left as shipped, so these saved values must give way to the defaults checked
        ' below.
        SetCondition("諸条件.DAT", "背景色", "255")
        SetCondition("諸条件.DAT", "線色", "3")
        Dim f As DrawingForm = StartForm()
        Try
            Assert.Equal(ColorTranslator.FromWin32(4322629).ToArgb(), f.previewPicture.BackColor.ToArgb())
            Assert.Equal("6", f.lineColorCombo.Text)
            Assert.True(f.useJwwLineAttrCheck.Checked)
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>
    ''' A CAD file of over 300 lines with a second picked point, 52 categories and a BH catalogue
    ''' of over 501 rows ending in a comma all load; the last picked point is the one taken.
    ''' </summary>
    <Fact>
    Public Sub StartLoadsLongFiles()
        Dim entities As String = String.Concat(Enumerable.Range(1, 300).Select(Function(i) i & " 0 " & i & " 10" & vbCrLf))
        NewDataFolder(CadLines & entities & "hp1   300 400" & vbCrLf)
        File.AppendAllText("諸設定/ｻﾌﾞﾏｽﾀｰ.DAT", String.Concat(Enumerable.Repeat("      FB,        FB.DAT,   1" & vbCrLf, 40)), SJis)
        Dim row As String = """ビルトH"",""BH"",""700x300x13x24"",""0"",""0700003000013002400130"",""kg/m"",""13"",""0"",""0"","
        File.AppendAllText("Mstdr/BH.DAT", String.Concat(Enumerable.Repeat(row & vbCrLf, 510)), SJis)
        Dim f As DrawingForm = StartForm()
        Try
            ' 304 is the 3 kept CadLines, the 300 entities and the second hp line.
            Assert.Equal(304, ReadLines("JWC_TEMP.txt").Length)
            Assert.Equal(300.0, SharedState.PickedX)
            Assert.Equal(400.0, SharedState.PickedY)
            Assert.Equal("52 種類", f.categoryCountLabel.Text)
            ' The shipped BH catalogue gives 3 rows before the 510 appended ones; the last row is
            ' listed by its second and third fields.
            Assert.Equal(513, f.bhList.Items.Count)
            f.categoryList.SelectedIndex = 1
            Assert.Equal(513, f.sectionList.Items.Count)
            Assert.Equal("BH 700x300x13x24", f.sectionList.Items(512))
        Finally
            CloseForm(f)
        End Try
    End Sub
End Class
