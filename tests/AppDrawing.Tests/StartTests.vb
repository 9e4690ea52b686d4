Public Class StartTests
    <Fact>
    Public Sub StartShowsSavedCategoryAndAppliesSettings()
        Dim folder As String = NewDataFolder()
        SetCondition("諸条件2.DAT", "ﾌｫﾙﾀﾞ", folder)
        SetCondition("諸条件.DAT", "背景色", "255")
        SetCondition("諸条件.DAT", "部材の種類", "9")
        SetCondition("諸条件.DAT", "部材", "2")
        SetCondition("諸条件.DAT", "線属性", "型鋼条件")
        Dim f As DrawingForm = StartForm()
        Try
            Assert.Equal("12 種類", f.LabelTwo.Text)
            Assert.Equal("L", f.SecondaryListBox.SelectedItem)
            Assert.Equal(1, f.PrimaryListBox.SelectedIndex)
            Assert.Equal("65x65x6", SharedState.HeaderText)
            Assert.Equal(Color.Red.ToArgb(), f.PreviewPictureBox.BackColor.ToArgb())
            Assert.False(f.CheckBoxOne.Checked)
            Assert.Equal(New String() {"lt3", "lc4", "hp1   100 200"}, ReadLines("JWC_TEMP.txt"))
            Assert.Equal(100.0, SharedState.CenterX)
            Assert.Equal(200.0, SharedState.CenterY)
        Finally
            CloseForm(f)
        End Try
    End Sub

    <Fact>
    Public Sub StartInAnotherFolderResetsSettingsToDefaults()
        NewDataFolder()
        SetCondition("諸条件.DAT", "背景色", "255")
        SetCondition("諸条件.DAT", "線色", "3")
        Dim f As DrawingForm = StartForm()
        Try
            Assert.Equal(ColorTranslator.FromWin32(4322629).ToArgb(), f.PreviewPictureBox.BackColor.ToArgb())
            Assert.Equal("6", f.ComboBox1.Text)
            Assert.True(f.CheckBoxOne.Checked)
        Finally
            CloseForm(f)
        End Try
    End Sub
End Class
