''' <summary>The ＢHの管理, 順序変更, 各種試験 and last tabs.</summary>
Public Class CatalogueTests
    ''' <summary>
    ''' Converts each item to its ToString text so Assert.Equal can compare the list with a plain
    ''' string array, in display order.
    ''' </summary>
    Private Function Items(ByVal list As ListBox) As String()
        Return list.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()
    End Function

    ''' <summary>
    ''' Sets the five section boxes in parameter order. The list name is built as web height x
    ''' flange width x web thickness x flange thickness, so Fill("450", "9", "200", "14", "6.5")
    ''' appears as "450x200x9x14", and the radius 6.5 is stored in the saved row only.
    ''' </summary>
    Private Sub Fill(ByVal f As DrawingForm, ByVal webHeight As String, ByVal webThickness As String,
                     ByVal flangeWidth As String, ByVal flangeThickness As String, ByVal cornerRadius As String)
        f.webHeightBox.Text = webHeight : f.webThicknessBox.Text = webThickness : f.flangeWidthBox.Text = flangeWidth
        f.flangeThicknessBox.Text = flangeThickness : f.cornerRadiusBox.Text = cornerRadius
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
            f.tabControl.SelectedIndex = 1
            ' The test expects the load button to turn bhList LightGreen on the first click and
            ' White again on the second.
            f.loadDataButton.PerformClick()
            Assert.Equal(Color.LightGreen, f.bhList.BackColor)
            f.loadDataButton.PerformClick()
            Assert.Equal(Color.White, f.bhList.BackColor)
            ' Row 1 of the starting BH.DAT is 500x200x9x16 with radius 6, so choosing it fills the
            ' boxes in Fill's order.
            f.bhList.SelectedIndex = 1
            Assert.Equal({"500", "9", "200", "16", "6"}, {f.webHeightBox.Text, f.webThicknessBox.Text, f.flangeWidthBox.Text, f.flangeThicknessBox.Text, f.cornerRadiusBox.Text})
            Fill(f, "450", "9", "200", "14", "6.5")
            f.addButton.PerformClick()
            ' The new 450 section is placed between 400 and 500 rather than appended, and the file
            ' row at index 1 is the one asserted next.
            Assert.Equal({"400x200x9x12", "450x200x9x14", "500x200x9x16", "600x250x12x22"}, Items(f.bhList))
            Assert.Equal("""ビルトH"",""BH"",""450x200x9x14"",""0"",""0450002000009001400065"",""kg/m"",""6.5"",""0"",""0""", ReadLines("Mstdr/BH.DAT")(1))
            ' Index 3 is 600x250x12x22; lowering its web height to 350 moves it to the top after
            ' the reload.
            f.bhList.SelectedIndex = 3
            f.webHeightBox.Text = "350"
            f.changeButton.PerformClick()
            Assert.Equal({"350x250x12x22", "400x200x9x12", "450x200x9x14", "500x200x9x16"}, Items(f.bhList))
            f.bhList.SelectedIndex = 2
            ' Index 2 is the 450 section added above, so the file is left with three rows.
            f.deleteButton.PerformClick()
            Assert.Equal({"350x250x12x22", "400x200x9x12", "500x200x9x16"}, Items(f.bhList))
            Assert.Equal(3, ReadLines("Mstdr/BH.DAT").Length)
            f.clearButton.PerformClick()
            Assert.Equal("", f.webHeightBox.Text & f.webThicknessBox.Text & f.flangeWidthBox.Text & f.flangeThicknessBox.Text & f.cornerRadiusBox.Text)
            f.tabControl.SelectedIndex = 0
            ' Category 1 on the first tab is BH, whose sections are listed with a "BH " prefix and
            ' in the same order as BH.DAT.
            f.categoryList.SelectedIndex = 1
            Assert.Equal({"BH 350x250x12x22", "BH 400x200x9x12", "BH 500x200x9x16"}, Items(f.sectionList))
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
            f.tabControl.SelectedIndex = 1
            f.bhList.SelectedIndex = 0
            ' With one box empty, 追加 is refused, and the returned message must contain ﾃﾞｰﾀが無い.
            f.flangeThicknessBox.Text = ""
            Assert.Contains("ﾃﾞｰﾀが無い", Answer("Return", AddressOf f.addButton.PerformClick))
            f.tabControl.SelectedIndex = 0
            ' Choosing BH on the first tab, then returning to the BH tab, makes 削除 refused with
            ' the 4152 message. The list count and file contents are unchanged.
            f.categoryList.SelectedIndex = 1
            f.tabControl.SelectedIndex = 1
            f.bhList.SelectedIndex = 1
            Assert.Contains("4152_BH選択中は操作不可能", Answer("Return", AddressOf f.deleteButton.PerformClick))
            Assert.Equal(3, f.bhList.Items.Count)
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
            f.tabControl.SelectedIndex = 1
            Fill(f, "450", "9", "200", "14", "6.5")
            ' No bhList row is chosen here, so both clicks must leave the file and the list as
            ' they were, although the boxes are filled.
            f.changeButton.PerformClick()
            f.deleteButton.PerformClick()
            Assert.Equal(saved, ReadLines("Mstdr/BH.DAT"))
            Assert.Equal(3, f.bhList.Items.Count)
            f.bhList.SelectedIndex = 0
            ' Clearing the choice leaves the boxes with what row 0 put there; it does not blank
            ' them.
            f.bhList.SelectedIndex = -1
            Assert.Equal("400", f.webHeightBox.Text)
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
        Dim categories As String() = Items(f.categoryList)
        Dim saved As String() = ReadLines("諸設定/ｻﾌﾞﾏｽﾀｰ.DAT")
        Try
            f.tabControl.SelectedIndex = 2
            Assert.Equal(categories, Items(f.orderList))
            Assert.Equal("12 種類", f.orderCountLabel.Text)
            ' Moving the first row up and the last (index 11 of 12) down are both no-ops, so the
            ' order still matches the category list.
            f.orderList.SelectedIndex = 0
            f.moveUpOrderButton.PerformClick()
            f.orderList.SelectedIndex = 11
            f.moveDownOrderButton.PerformClick()
            Assert.Equal(categories, Items(f.orderList))
            f.orderList.SelectedIndex = 3
            ' The chosen row moves from index 3 to 2, and the selection follows it.
            f.moveUpOrderButton.PerformClick()
            Assert.Equal({"H", "BH", "ﾛ_J_BCP", "ﾛ"}, Items(f.orderList).Take(4).ToArray())
            Assert.Equal(2, f.orderList.SelectedIndex)
            ' The answer given by Tab then Return must save nothing: both the first tab and
            ' ｻﾌﾞﾏｽﾀｰ.DAT keep the old order.
            Answer("Tab Return", AddressOf f.saveOrderButton.PerformClick)
            Assert.Equal(categories, Items(f.categoryList))
            Assert.Equal(saved, ReadLines("諸設定/ｻﾌﾞﾏｽﾀｰ.DAT"))
            ' The selection is still at index 2, so two moves down carry ﾛ_J_BCP to index 4.
            f.moveDownOrderButton.PerformClick()
            f.moveDownOrderButton.PerformClick()
            Assert.Equal({"H", "BH", "ﾛ", "C", "ﾛ_J_BCP"}, Items(f.orderList).Take(5).ToArray())
            Assert.Contains("保存確認", Answer("Return", AddressOf f.saveOrderButton.PerformClick))
            Assert.Equal({"H", "BH", "ﾛ", "C", "ﾛ_J_BCP"}, Items(f.categoryList).Take(5).ToArray())
            Assert.Equal(0, f.tabControl.SelectedIndex)
            Dim lines As String() = ReadLines("諸設定/ｻﾌﾞﾏｽﾀｰ.DAT")
            ' Fields are padded by Shift_JIS byte count, not character count: " ﾛ_J_BCP" is 8
            ' bytes (one per half-width character), then ",", 14 bytes for "       BCP.DAT", ",",
            ' and "   1", making 28.
            Assert.Equal(" ﾛ_J_BCP,       BCP.DAT,   1", lines(4))
            Assert.Equal(8 + 1 + 14 + 1 + 4, SJis.GetByteCount(lines(4)))
            f.tabControl.SelectedIndex = 2
            f.orderList.SelectedIndex = 1
            f.moveDownOrderButton.PerformClick()
            ' 編集中止 returns to tab 0 and empties orderList, and the file keeps the order saved
            ' above.
            f.cancelEditButton.PerformClick()
            Assert.Equal(0, f.tabControl.SelectedIndex)
            Assert.Equal(0, f.orderList.Items.Count)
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
            ' TrimEnd drops any trailing padding, so only the text of each line is compared.
            Assert.Equal({"hq", "lt3", "lc4", "hp1   100 200"}, Items(f.testList).Select(Function(s) s.TrimEnd()).ToArray())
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
            f.tabControl.SelectedIndex = 5
            f.historyButton.PerformClick()
            Assert.StartsWith("改変履歴", f.historyBox.Text)
            f.copyrightButton.PerformClick()
            Assert.StartsWith("jww型鋼配置", f.historyBox.Text)
            File.Delete(Path.Combine(folder, "改善・不具合修正.txt"))
            Assert.Contains("エラー", Answer("Return", AddressOf f.historyButton.PerformClick))
            Assert.StartsWith("jww型鋼配置", f.historyBox.Text)
        Finally
            CloseForm(f)
        End Try
    End Sub
End Class
