''' <summary>The ＢHの管理, 順序変更, 各種試験 and last tabs.</summary>
Public Class CatalogueTests
    Private Function Items(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()
    End Function

    Private Sub Fill(ByVal f As DrawingForm, ByVal webHeight As String, ByVal webThickness As String,
                     ByVal flangeWidth As String, ByVal flangeThickness As String, ByVal cornerRadius As String)
        f.TextBoxFive.Text = webHeight : f.TextBoxFour.Text = webThickness : f.TextBoxThree.Text = flangeWidth
        f.TextBoxTwo.Text = flangeThickness : f.TextBoxOne.Text = cornerRadius
    End Sub

    ''' <summary>
    ''' 追加, 変更 and 削除 keep BH.DAT sorted by the section key and reload the list; the first tab
    ''' then offers the BH sections as saved.
    ''' </summary>
    <Fact>
    Public Sub BhSectionsAreAddedChangedAndDeletedInKeyOrder()
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Try
            f.MainTabControl.SelectedIndex = 1
            f.ButtonNine.PerformClick()
            Assert.Equal(Color.LightGreen, f.ThirdListBox.BackColor)
            f.ButtonNine.PerformClick()
            Assert.Equal(Color.White, f.ThirdListBox.BackColor)
            f.ThirdListBox.SelectedIndex = 1
            Assert.Equal({"500", "9", "200", "16", "6"}, {f.TextBoxFive.Text, f.TextBoxFour.Text, f.TextBoxThree.Text, f.TextBoxTwo.Text, f.TextBoxOne.Text})
            Fill(f, "450", "9", "200", "14", "6.5")
            f.ButtonSix.PerformClick()
            Assert.Equal({"400x200x9x12", "450x200x9x14", "500x200x9x16", "600x250x12x22"}, Items(f.ThirdListBox))
            Assert.Equal("""ビルトH"",""BH"",""450x200x9x14"",""0"",""0450002000009001400065"",""kg/m"",""6.5"",""0"",""0""", ReadLines("Mstdr/BH.DAT")(1))
            f.ThirdListBox.SelectedIndex = 3
            f.TextBoxFive.Text = "350"
            f.ButtonSeven.PerformClick()
            Assert.Equal({"350x250x12x22", "400x200x9x12", "450x200x9x14", "500x200x9x16"}, Items(f.ThirdListBox))
            f.ThirdListBox.SelectedIndex = 2
            f.ButtonFive.PerformClick()
            Assert.Equal({"350x250x12x22", "400x200x9x12", "500x200x9x16"}, Items(f.ThirdListBox))
            Assert.Equal(3, ReadLines("Mstdr/BH.DAT").Length)
            f.ButtonEight.PerformClick()
            Assert.Equal("", f.TextBoxFive.Text & f.TextBoxFour.Text & f.TextBoxThree.Text & f.TextBoxTwo.Text & f.TextBoxOne.Text)
            f.MainTabControl.SelectedIndex = 0
            f.SecondaryListBox.SelectedIndex = 1
            Assert.Equal({"BH 350x250x12x22", "BH 400x200x9x12", "BH 500x200x9x16"}, Items(f.PrimaryListBox))
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>An empty box, or BH chosen on the first tab, is refused with its message.</summary>
    <Fact>
    Public Sub BhEditsAreRefusedWithAnEmptyBoxOrWhileBhIsChosen()
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Dim saved As String() = ReadLines("Mstdr/BH.DAT")
        Try
            f.MainTabControl.SelectedIndex = 1
            f.ThirdListBox.SelectedIndex = 0
            f.TextBoxTwo.Text = ""
            Assert.Contains("ﾃﾞｰﾀが無い", Answer("Return", AddressOf f.ButtonSix.PerformClick))
            f.MainTabControl.SelectedIndex = 0
            f.SecondaryListBox.SelectedIndex = 1
            f.MainTabControl.SelectedIndex = 1
            f.ThirdListBox.SelectedIndex = 1
            Assert.Contains("4152_BH選択中は操作不可能", Answer("Return", AddressOf f.ButtonFive.PerformClick))
            Assert.Equal(3, f.ThirdListBox.Items.Count)
            Assert.Equal(saved, ReadLines("Mstdr/BH.DAT"))
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>With no row chosen, 変更 and 削除 change nothing; losing the choice fills no box.</summary>
    <Fact>
    Public Sub BhChangeAndDeleteWithNoRowChosenChangeNothing()
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Dim saved As String() = ReadLines("Mstdr/BH.DAT")
        Try
            f.MainTabControl.SelectedIndex = 1
            Fill(f, "450", "9", "200", "14", "6.5")
            f.ButtonSeven.PerformClick()
            f.ButtonFive.PerformClick()
            Assert.Equal(saved, ReadLines("Mstdr/BH.DAT"))
            Assert.Equal(3, f.ThirdListBox.Items.Count)
            f.ThirdListBox.SelectedIndex = 0
            f.ThirdListBox.SelectedIndex = -1
            Assert.Equal("400", f.TextBoxFive.Text)
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>
    ''' 上へ and 下へ move the chosen category, not past either end; 決定・保存 saves the new order on
    ''' はい, padded in Shift_JIS bytes, and reloads the first tab; いいえ and 編集中止 keep it.
    ''' </summary>
    <Fact>
    Public Sub CategoryOrderIsMovedAndSavedOnYes()
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Dim categories As String() = Items(f.SecondaryListBox)
        Dim saved As String() = ReadLines("諸設定/ｻﾌﾞﾏｽﾀｰ.DAT")
        Try
            f.MainTabControl.SelectedIndex = 2
            Assert.Equal(categories, Items(f.FifthListBox))
            Assert.Equal("12 種類", f.LabelEleven.Text)
            f.FifthListBox.SelectedIndex = 0
            f.ButtonThirteen.PerformClick()
            f.FifthListBox.SelectedIndex = 11
            f.ButtonTwelve.PerformClick()
            Assert.Equal(categories, Items(f.FifthListBox))
            f.FifthListBox.SelectedIndex = 3
            f.ButtonThirteen.PerformClick()
            Assert.Equal({"H", "BH", "ﾛ_J_BCP", "ﾛ"}, Items(f.FifthListBox).Take(4).ToArray())
            Assert.Equal(2, f.FifthListBox.SelectedIndex)
            Answer("Tab Return", AddressOf f.ButtonTwentyTwo.PerformClick)
            Assert.Equal(categories, Items(f.SecondaryListBox))
            Assert.Equal(saved, ReadLines("諸設定/ｻﾌﾞﾏｽﾀｰ.DAT"))
            f.ButtonTwelve.PerformClick()
            f.ButtonTwelve.PerformClick()
            Assert.Equal({"H", "BH", "ﾛ", "C", "ﾛ_J_BCP"}, Items(f.FifthListBox).Take(5).ToArray())
            Assert.Contains("保存確認", Answer("Return", AddressOf f.ButtonTwentyTwo.PerformClick))
            Assert.Equal({"H", "BH", "ﾛ", "C", "ﾛ_J_BCP"}, Items(f.SecondaryListBox).Take(5).ToArray())
            Assert.Equal(0, f.MainTabControl.SelectedIndex)
            Dim lines As String() = ReadLines("諸設定/ｻﾌﾞﾏｽﾀｰ.DAT")
            Assert.Equal(" ﾛ_J_BCP,       BCP.DAT,   1", lines(4))
            Assert.Equal(8 + 1 + 14 + 1 + 4, SJis.GetByteCount(lines(4)))
            f.MainTabControl.SelectedIndex = 2
            f.FifthListBox.SelectedIndex = 1
            f.ButtonTwelve.PerformClick()
            f.ButtonEleven.PerformClick()
            Assert.Equal(0, f.MainTabControl.SelectedIndex)
            Assert.Equal(0, f.FifthListBox.Items.Count)
            Assert.Equal(lines, ReadLines("諸設定/ｻﾌﾞﾏｽﾀｰ.DAT"))
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>各種試験 lists what JWC_TEMP_Copy.txt held at start-up.</summary>
    <Fact>
    Public Sub TestTabListsTheCadFile()
        NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Try
            Assert.Equal({"hq", "lt3", "lc4", "hp1   100 200"}, Items(f.FourthListBox).Select(Function(s) s.TrimEnd()).ToArray())
        Finally
            CloseForm(f)
        End Try
    End Sub

    ''' <summary>The last tab shows the copyright text and the history; a missing file shows its error.</summary>
    <Fact>
    Public Sub LastTabShowsCopyrightAndHistory()
        Dim folder As String = NewDataFolder()
        Dim f As DrawingForm = StartForm()
        Try
            f.MainTabControl.SelectedIndex = 5
            f.ButtonSixteen.PerformClick()
            Assert.StartsWith("改変履歴", f.TextBox6.Text)
            f.ButtonSeventeen.PerformClick()
            Assert.StartsWith("jww型鋼配置", f.TextBox6.Text)
            File.Delete(Path.Combine(folder, "改善・不具合修正.txt"))
            Assert.Contains("エラー", Answer("Return", AddressOf f.ButtonSixteen.PerformClick))
            Assert.StartsWith("jww型鋼配置", f.TextBox6.Text)
        Finally
            CloseForm(f)
        End Try
    End Sub
End Class
