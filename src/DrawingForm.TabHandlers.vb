' Handles the form's tab controls: it exports a jww drawing script and then exits, moves the
' chosen point on a 3x3 grid, edits the BH section catalogue, picks display colours and reorders
' section categories. All data lives in SharedState, which these handlers read and write directly.
' Add and change run ValidateInputs, update BhEntries, build a key with BuildSectionKey, call
' SortSections, write BH.DAT with SaveSectionData, then clear bhList and call LoadRecordFile.
' Delete follows the same order without the key step. Category reordering works on
' OrderedCategories, which RebuildItemList fills and ResetItemList empties, so a rebuild must come
' before any move.
Partial Public Class DrawingForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button5 As System.Windows.Forms.Button

#Region "Subs"
    ''' <summary>
    ''' Copies the command lines TempLines(1..TempLineCount) into JWC_TEMP.txt in the current
    ''' directory. It also appends line type and colour settings and a footer, writes a finish log,
    ''' and then ends the application.
    ''' </summary>
    Private Sub ExportJwwScript()
        'jwwファイルを作成する
        Dim i As Object
        Dim bf As String = ""
        ' These are the defaults when the script has no lt or lc line: line type "1" and colour 2.
        ' Each later lt or lc line overrides the earlier one.
        Dim unit1 As String = 1
        SharedState.JwwLineColor = 2
        Dim ys As String, xs As String, ys1 As String, ls As String
        Dim lz As Object
        Dim sk As Object, ts As String, sl As Integer
        Dim fn As String = "JWC_TEMP.txt"
        '--------------------------------------
        '一時jwfileに下記のコマンドを書き込む
        '--------------------------------------
        SharedState.FileNumber = FreeFile()
        ' OpenMode.Output truncates any earlier JWC_TEMP.txt, so each export starts from an empty
        ' file.
        FileOpen(SharedState.FileNumber, fn, OpenMode.Output)
        ' TempLines is read from index 1. Every line except those starting "hq" is copied
        ' unchanged, and the checks below only pick settings out of the lines.
        For i = 1 To SharedState.TempLineCount
            ys = SharedState.TempLines(i)
            If Mid(ys, 1, 2) <> "hq" Then PrintLine(SharedState.FileNumber, ys) 'reset では無い時書き込み
            If Mid(ys, 1, 3) = "hp1" Then
                ' An hp1 line must hold at least five space-separated fields. Fields 3 and 4
                ' become the picked point, and Val turns a non-numeric field into 0. Two spaces in
                ' a row yield an empty field and shift the rest.
                sk = Split(ys, " ") ' 座標分離
                xs = sk(0) : ys1 = sk(1) : ls = sk(2)
                SharedState.PickedX = Val(sk(3)) : SharedState.PickedY = Val(sk(4))
                lz = UBound(sk)
            End If
            If Mid(ys, 1, 2) = "lt" Then
                ts = Trim(ys)
                sl = Len(ts)
                ' This takes everything after the two-letter prefix. For example, "lt5  " trims to
                ' "lt5", length 3, so Mid(ts, 3, 1) gives "5". A bare "lt" gives an empty string.
                unit1 = Mid(ts, 3, sl - 2)
            End If
            If Mid(ys, 1, 2) = "lc" Then
                ts = Trim(ys)
                sl = Len(ts)
                ' This is the same extraction as for lt: "lc7" sets JwwLineColor from "7".
                SharedState.JwwLineColor = Mid(ts, 3, sl - 2)
            End If
        Next

        '外部作図用の初期値を代入
        SharedState.OffsetX = SharedState.DrawingPoints(SharedState.PointIndex).ExportX
        SharedState.OffsetY = SharedState.DrawingPoints(SharedState.PointIndex).ExportY
        If centerCheck.Checked = False Then
            SharedState.CenterLineMode = "作図しない"
        Else
            SharedState.CenterLineMode = "作図する"
        End If
        ' The checkbox is read directly here. LineAttributeSource, set by OnUseJwwLineAttrChanged,
        ' is not consulted.
        If useJwwLineAttrCheck.Checked = True Then
            SharedState.ShapeLineType = unit1
            SharedState.ColorCode = SharedState.JwwLineColor
        Else
            SharedState.ShapeLineType = SharedState.ChosenLineType
            SharedState.ColorCode = SharedState.ChosenLineColor
        End If
        SharedState.DrawMode = "jww図面"
        ' DrawMode and the zeroed ExportCount are set before DispatchByCode. It runs while
        ' FileNumber is still open, and the footer below is written only after it returns.
        SharedState.ExportCount = 0

        Dim ck As String
        DispatchByCode()

        '---------------------------------------------------
        '一時jwfileに下記のコマンドを書き込む
        '---------------------------------------------------
        ck = "cn0 20 30 0 2" : PrintLine(SharedState.FileNumber, ck)
        ck = "cn " & """" & "$<ＭＳ ゴシック>  " : PrintLine(SharedState.FileNumber, ck)
        ck = "h#---  jww形鋼配置 " & SharedState.VersionText & " " & " by T.Yamada ---" : PrintLine(SharedState.FileNumber, ck) '文字列
        FileClose(SharedState.FileNumber)

        '****************************************
        '実行日時を'繰り返し確認.txt'に書く
        '****************************************
        Dim dtb As String = My.Application.Info.DirectoryPath & "\繰り返し確認.txt"
        Dim fntm = FreeFile()
        Dim stm As String
        FileOpen(fntm, dtb, OpenMode.Output) 'ファイルオープン
        ' DateString and TimeString give the system date and time at the moment of writing.
        stm = "外部変形の終了　----→　" & DateString & "   " & TimeString
        PrintLine(fntm, stm)

        stm = "" : PrintLine(fntm, stm)
        stm = "著作権者　→　山田太郎　2013.01"
        PrintLine(fntm, stm)
        FileClose(fntm)
        ' ExitApplication runs last, after both files are closed, so every export ends the
        ' program.
        ExitApplication()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button becomes checked and when it becomes unchecked, and
    ''' this handler writes "5" in either case.
    ''' </summary>
    Private Sub OnCenterStyle1Checked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles centerStyle1Radio.CheckedChanged
        SharedState.CenterLineType = "5"
    End Sub
    ''' <summary>
    ''' Like the handler above, this writes "6" on checking and on unchecking alike.
    ''' </summary>
    Private Sub OnCenterStyle2Checked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles centerStyle2Radio.CheckedChanged
        SharedState.CenterLineType = "6"
    End Sub
    ''' <summary>
    ''' PointIndex 0..8 is treated as a 3x3 grid, and this moves one step along a row. At the end of
    ''' a row, "同一面で折り返す" returns to the row start, and "次の面へ移動する" goes to the next row. The last
    ''' row goes back to 0. Example: 2 becomes 0 in the first mode and 3 in the second.
    ''' </summary>
    Private Sub MovePointRight(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moveRightButton.Click 'ＢＨ部材位置選択ボタン
        ' If ReturnMode matches neither string, the incremented value is kept. Any PointIndex
        ' outside 0..8 is left unchanged, but the canvas is still refreshed.
        Select Case SharedState.PointIndex
            Case 0, 1, 2
                SharedState.PointIndex = SharedState.PointIndex + 1
                If SharedState.PointIndex = 3 Then
                    Select Case SharedState.ReturnMode
                        Case "同一面で折り返す"
                            SharedState.PointIndex = 0
                        Case "次の面へ移動する"
                            SharedState.PointIndex = 3
                    End Select
                End If
            Case 3, 4, 5
                SharedState.PointIndex = SharedState.PointIndex + 1
                If SharedState.PointIndex = 6 Then
                    Select Case SharedState.ReturnMode
                        Case "同一面で折り返す"
                            SharedState.PointIndex = 3
                        Case "次の面へ移動する"
                            SharedState.PointIndex = 6
                    End Select
                End If
            Case 6, 7, 8
                SharedState.PointIndex = SharedState.PointIndex + 1
                ' For example, 8 becomes 6 in 同一面で折り返す mode, or 0 in 次の面へ移動する mode.
                If SharedState.PointIndex = 9 Then
                    Select Case SharedState.ReturnMode
                        Case "同一面で折り返す"
                            SharedState.PointIndex = 6
                        Case "次の面へ移動する"
                            SharedState.PointIndex = 0
                    End Select
                End If
        End Select
        RefreshCanvas()

    End Sub
    ''' <summary>
    ''' Moves one step down a column of the 3x3 grid (index + 3). Past the bottom, 同一面で折り返す returns
    ''' to the top of the same column, and 次の面へ移動する goes to the top of the next column, with column
    ''' 2 going on to column 0. For example, 6 becomes 0 or 1, and 8 becomes 2 or 0.
    ''' </summary>
    Private Sub MovePointDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moveDownButton.Click
        Select Case SharedState.PointIndex
            Case 0, 3, 6
                SharedState.PointIndex = SharedState.PointIndex + 3
                If SharedState.PointIndex = 9 Then
                    Select Case SharedState.ReturnMode
                        Case "同一面で折り返す"
                            SharedState.PointIndex = 0
                        Case "次の面へ移動する"
                            SharedState.PointIndex = 1
                    End Select
                End If
            Case 1, 4, 7
                SharedState.PointIndex = SharedState.PointIndex + 3
                If SharedState.PointIndex = 10 Then
                    Select Case SharedState.ReturnMode
                        Case "同一面で折り返す"
                            SharedState.PointIndex = 1
                        Case "次の面へ移動する"
                            SharedState.PointIndex = 2
                    End Select
                End If

            Case 2, 5, 8
                SharedState.PointIndex = SharedState.PointIndex + 3
                If SharedState.PointIndex = 11 Then
                    Select Case SharedState.ReturnMode
                        Case "同一面で折り返す"
                            SharedState.PointIndex = 2
                        Case "次の面へ移動する"
                            SharedState.PointIndex = 0
                    End Select
                End If
        End Select
        ' The canvas is redrawn even when PointIndex matched no case.
        RefreshCanvas()
    End Sub
    ''' <summary>
    ''' Tab 0 refreshes the part selection and clears the type list. Tab 2 rebuilds the type list
    ''' from Categories.
    ''' </summary>
    Private Sub OnTabChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControl.SelectedIndexChanged

        ' Tab 0 also empties OrderedCategories through OnResetClick, so the order tab must run
        ' RebuildItemList again before its buttons can use it. Any other tab, including 3, does
        ' nothing.
        Select Case tabControl.SelectedIndex
            Case 0
                OnPartItemChanged(sectionList, New System.EventArgs)
                OnResetClick(cancelEditButton, New System.EventArgs)
            Case 2
                RebuildItemList() '項目設定
            Case 3
        End Select
    End Sub
    ''' <summary>
    ''' This only records a label in LineAttributeSource. ExportJwwScript reads the checkbox itself.
    ''' </summary>
    Private Sub OnUseJwwLineAttrChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles useJwwLineAttrCheck.CheckedChanged
        If useJwwLineAttrCheck.Checked = True Then
            SharedState.LineAttributeSource = "jww条件"
        Else
            SharedState.LineAttributeSource = "型鋼条件"
        End If
    End Sub
    Private Sub OnLineColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineColorCombo.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected. It is used as the line colour when
        ' useJwwLineAttrCheck is unchecked.
        SharedState.ChosenLineColor = lineColorCombo.SelectedIndex
    End Sub
    Private Sub OnLineTypeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineTypeCombo.SelectedIndexChanged
        ' The zero-based SelectedIndex, -1 when nothing is selected, is what ExportJwwScript
        ' copies into ShapeLineType when useJwwLineAttrCheck is off.
        SharedState.ChosenLineType = lineTypeCombo.SelectedIndex
    End Sub
    Private Sub OnSectionSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bhList.SelectedIndexChanged
        '形鋼データの設定
        Dim su As Integer, sr As String, sk(10) As String
        ' The list position is used directly as the BhEntries index; no row fills no box.
        If bhList.SelectedIndex < 0 Then Exit Sub
        SharedState.BhIndex = bhList.SelectedIndex
        sr = Trim(SharedState.BhEntries(SharedState.BhIndex).Size)
        ' Size must split on "x" into at least four parts. They go back to the boxes in the
        ' same order AddSection joins them.
        sk = Split(sr, "x")
        su = UBound(sk)
        ' For example, "400x200x8x13" fills height 400, flange width 200, web thickness 8 and
        ' flange thickness 13.
        webHeightBox.Text = sk(0)
        webThicknessBox.Text = sk(2) : flangeWidthBox.Text = sk(1)
        flangeThicknessBox.Text = sk(3)
        ' FilletRadius is kept as its own field rather than inside Size.
        cornerRadiusBox.Text = SharedState.BhEntries(SharedState.BhIndex).FilletRadius
    End Sub
    ''' <summary>
    ''' Only the five boxes are cleared. BhEntries, BH.DAT and the list selection are untouched.
    ''' </summary>
    Private Sub ClearInputFields(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clearButton.Click
        webHeightBox.Text = ""
        webThicknessBox.Text = "" : flangeWidthBox.Text = ""
        flangeThicknessBox.Text = "" : cornerRadiusBox.Text = ""
    End Sub

    ''' <summary>
    ''' Adds a section as a new last entry. KindName, Mark, Weight, WeightUnit, EdgeRadius and
    ''' FlangeThickness are copied from the previous last entry, so at least one entry must already
    ''' exist.
    ''' </summary>
    Private Sub AddSection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addButton.Click
        '追加ボタン
        Dim sa As String, as1 As String
        Dim sr As String = "埋まっている"
        ' ValidateInputs turns sr into "空白" when any box is empty or HeadMark is "BH". sr must
        ' start as some other value for this test to mean anything.
        Call ValidateInputs(sr)
        If sr = "空白" Then Exit Sub
        ' ReDim Preserve grows the array by one slot and keeps every existing entry.
        SharedState.BhLastIndex = SharedState.BhLastIndex + 1
        ReDim Preserve SharedState.BhEntries(SharedState.BhLastIndex)
        ' Size is stored as height x flange width x web thickness x flange thickness, the order
        ' OnSectionSelected splits back into the boxes.
        sa = Trim(webHeightBox.Text) & "x" & Trim(flangeWidthBox.Text) & "x" & Trim(webThicknessBox.Text)
        sa = sa & "x" & Trim(flangeThicknessBox.Text)
        SharedState.BhEntries(SharedState.BhLastIndex).KindName = SharedState.BhEntries(SharedState.BhLastIndex - 1).KindName
        SharedState.BhEntries(SharedState.BhLastIndex).Mark = SharedState.BhEntries(SharedState.BhLastIndex - 1).Mark
        SharedState.BhEntries(SharedState.BhLastIndex).Size = sa
        SharedState.BhEntries(SharedState.BhLastIndex).Weight = SharedState.BhEntries(SharedState.BhLastIndex - 1).Weight
        SharedState.BhEntries(SharedState.BhLastIndex).WeightUnit = SharedState.BhEntries(SharedState.BhLastIndex - 1).WeightUnit
        SharedState.BhEntries(SharedState.BhLastIndex).FilletRadius = Trim(cornerRadiusBox.Text)
        SharedState.BhEntries(SharedState.BhLastIndex).EdgeRadius = SharedState.BhEntries(SharedState.BhLastIndex - 1).EdgeRadius
        SharedState.BhEntries(SharedState.BhLastIndex).FlangeThickness = SharedState.BhEntries(SharedState.BhLastIndex - 1).FlangeThickness
        as1 = ""
        ' The key is built from the box contents, the same values just stored in Size and
        ' FilletRadius, so the key and the entry agree.
        Call BuildSectionKey(as1)
        SharedState.BhEntries(SharedState.BhLastIndex).SortKey = as1
        ' Sorting can move the new entry anywhere. The file is saved and the list reloaded only
        ' after the sort, so list positions line up with BhEntries indexes again.
        SortSections()
        SaveSectionData()
        bhList.Items.Clear() '一覧入力欄の書き表示
        LoadRecordFile()

    End Sub

    Private Sub UpdateSection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changeButton.Click
        '変更ボタン
        Dim sj As Integer, sa As String, as1 As String
        Dim sr As String = "埋まっている"
        Call ValidateInputs(sr)
        If sr = "空白" Then Exit Sub
        ' Relies on the list position matching the BhEntries index. No row chosen changes
        ' nothing.
        sj = bhList.SelectedIndex
        If sj < 0 Then Exit Sub
        ' The bound stays at BhLastIndex, so the array keeps its size and contents.
        ReDim Preserve SharedState.BhEntries(SharedState.BhLastIndex)
        sa = Trim(webHeightBox.Text) & "x" & Trim(flangeWidthBox.Text) & "x" & Trim(webThicknessBox.Text)
        sa = sa & "x" & Trim(flangeThicknessBox.Text)
        ' Only Size, FilletRadius and SortKey are replaced. Kind, mark, weight and the other
        ' fields of the entry stay as they were.
        SharedState.BhEntries(sj).Size = sa
        SharedState.BhEntries(sj).FilletRadius = Trim(cornerRadiusBox.Text)
        as1 = ""
        Call BuildSectionKey(as1)
        SharedState.BhEntries(sj).SortKey = as1
        ' A new key can move the entry, so after the reload the selected row may no longer point
        ' at it.
        SortSections()
        SaveSectionData()
        bhList.Items.Clear() '一覧入力欄の書き表示
        LoadRecordFile()
    End Sub

    Private Sub DeleteSection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deleteButton.Click
        '削除ボタン
        Dim sm As Integer, st As Integer
        Dim sr As String = "埋まっている"
        ' Deleting also goes through ValidateInputs. All five boxes must be filled and HeadMark
        ' must not be "BH", even though the box values are not used.
        Call ValidateInputs(sr)
        If sr = "空白" Then Exit Sub
        sm = bhList.SelectedIndex
        If sm < 0 Then Exit Sub
        ' With BhLastIndex 4, deleting row 1 copies entries 2..4 down to 1..3, and BhLastIndex
        ' becomes 3. Deleting row 4 only lowers BhLastIndex.
        Select Case sm
            Case SharedState.BhLastIndex
                SharedState.BhLastIndex = SharedState.BhLastIndex - 1
            Case Else
                For st = sm To SharedState.BhLastIndex - 1
                    SharedState.BhEntries(st) = SharedState.BhEntries(st + 1)
                Next st
                SharedState.BhLastIndex = SharedState.BhLastIndex - 1
        End Select
        ' This drops the now-duplicated last slot. Deleting the only entry leaves BhLastIndex at
        ' -1 and an empty array. After saving, BH.DAT is empty too.
        ReDim Preserve SharedState.BhEntries(SharedState.BhLastIndex)
        SortSections() '昇順に並べる
        SaveSectionData() 'ベンディングマシン用データを作成する
        bhList.Items.Clear() '一覧入力欄の書き表示
        LoadRecordFile() '一覧入力欄の書き表示

    End Sub
    Private Sub OnLoadDataClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadDataButton.Click
        '一覧入力欄の書き表示

        bhList.Items.Clear() '一覧入力欄の書き表示
        LoadRecordFile() '一覧入力欄の書き表示
        Dim xu As System.Drawing.Color = bhList.BackColor
        ' Each click flips the list background between White and LightGreen. Any other colour is
        ' left as it is.
        Select Case xu
            Case System.Drawing.Color.White
                bhList.BackColor = Color.LightGreen
            Case System.Drawing.Color.LightGreen
                bhList.BackColor = Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Builds the sort key from the five boxes. Each value is multiplied by 10, rounded by adding
    ''' 0.5 and flooring, and left-padded with zeros to 5, 5, 4, 4 and 4 digits. Fixed widths make
    ''' string order follow numeric order, height first. For example, 400, 200, 8, 13 and 13 give
    ''' "04000"+"02000"+"0080"+"0130"+"0130" = "0400002000008001300130".
    ''' </summary>
    Private Sub BuildSectionKey(ByRef as1 As Object)
        Dim as2 As Integer, as3 As String
        ' Str puts a leading space before a non-negative number, which Trim removes. Val reads
        ' non-numeric text as 0.
        as3 = Trim(Str(Int(Val(webHeightBox.Text) * 10 + 0.5)))
        as2 = Len(as3)
        ' A value wider than its field is kept whole and lengthens the key, so the later fields no
        ' longer line up by position with other keys.
        If as2 <= 5 Then as3 = New String("0", 5 - as2) & as3
        as1 = as3
        as3 = Trim(Str(Int(Val(flangeWidthBox.Text) * 10 + 0.5)))
        as2 = Len(as3)
        If as2 <= 5 Then as3 = New String("0", 5 - as2) & as3
        as1 = as1 & as3
        as3 = Trim(Str(Int(Val(webThicknessBox.Text) * 10 + 0.5)))
        as2 = Len(as3)
        If as2 <= 4 Then as3 = New String("0", 4 - as2) & as3
        as1 = as1 & as3
        as3 = Trim(Str(Int(Val(flangeThicknessBox.Text) * 10 + 0.5)))
        as2 = Len(as3)
        If as2 <= 4 Then as3 = New String("0", 4 - as2) & as3
        as1 = as1 & as3
        as3 = Trim(Str(Int(Val(cornerRadiusBox.Text) * 10 + 0.5)))
        as2 = Len(as3)
        If as2 <= 4 Then as3 = New String("0", 4 - as2) & as3
        as1 = as1 & as3

    End Sub


    ''' <summary>
    ''' Rewrites BH.DAT with one line per entry 0..BhLastIndex. WriteLine writes the nine fields
    ''' comma-separated and quoted, in the fixed order shown.
    ''' </summary>
    Private Sub SaveSectionData()
        Dim as2(10) As String, as3(12) As String
        Dim as5 As Integer, as6 As Integer
        Dim sq As String, sr As String, ss As String, st As String, su As String, sv As String
        Dim sw As String, sx As String, sy As String
        ' The file sits in CatalogueFolder, and OpenMode.Output rewrites it completely from
        ' BhEntries.
        Dim fpu As String = SharedState.CatalogueFolder + "\BH.DAT"
        as5 = FreeFile()
        FileOpen(as5, fpu, OpenMode.Output)
        ' Every slot from 0 to BhLastIndex is written in the order the array holds, so the array
        ' must have at least that many entries.
        For as6 = 0 To SharedState.BhLastIndex
            sq = SharedState.BhEntries(as6).KindName : sr = SharedState.BhEntries(as6).Mark : ss = SharedState.BhEntries(as6).Size : st = SharedState.BhEntries(as6).Weight : su = SharedState.BhEntries(as6).SortKey : sv = SharedState.BhEntries(as6).WeightUnit
            sw = SharedState.BhEntries(as6).FilletRadius : sx = SharedState.BhEntries(as6).EdgeRadius : sy = SharedState.BhEntries(as6).FlangeThickness
            WriteLine(as5, sq, sr, ss, st, su, sv, sw, sx, sy)
        Next as6
        FileClose(as5)
    End Sub

    ''' <summary>
    ''' as1 is only ever set to "空白" and never cleared, so the caller's starting value survives when
    ''' all checks pass. One message covers all empty boxes. The HeadMark check runs afterwards and
    ''' can show a second message.
    ''' </summary>
    Private Sub ValidateInputs(ByRef as1 As Object)
        If webHeightBox.Text = "" Then as1 = "空白"
        If webThicknessBox.Text = "" Then as1 = "空白"
        If flangeWidthBox.Text = "" Then as1 = "空白"
        If flangeThicknessBox.Text = "" Then as1 = "空白"
        If cornerRadiusBox.Text = "" Then as1 = "空白"
        If as1 = "空白" Then MessageBox.Show("いくつかのデータが空白です、全てのデータを記入して下さい。", _
                               "ﾃﾞｰﾀが無い", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' While the selected member is BH, every add, change and delete is refused, even with all
        ' boxes filled.
        If SharedState.HeadMark = "BH" Then 'BHを選択中の時変更は不可能
            Dim st As String = ""
            st = st & "     今選択している部材は『BH』です。   " & vbCrLf
            st = st & "『BH』選択中はBH部材の編集は不可能です。" & vbCrLf
            st = st & "      他の部材を選択し編集終了後に      " & vbCrLf
            st = st & "     選択部材を『BH』に戻して下さい。"
            MessageBox.Show(st, "4152_BH選択中は操作不可能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            as1 = "空白"
        End If
    End Sub
    Private Sub ApplyDefaultBackColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backColorDefaultButton.Click
        Dim an As Single

        ' FromWin32 reads the number as a Win32 colour value with red in the low byte. The Single
        ' is converted to Integer on the call.
        an = Val("4322629")
        SharedState.BackColor = System.Drawing.ColorTranslator.FromWin32(an)
        ' The background goes straight to both picture boxes. The other defaults below only
        ' refresh settingsPicture.
        previewPicture.BackColor = SharedState.BackColor
        settingsPicture.BackColor = SharedState.BackColor
    End Sub
    Private Sub ApplyDefaultShapeColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shapeDefaultButton.Click
        Dim an As Single
        an = Val("255")
        ' previewPicture is not refreshed here. Only settingsPicture is repainted.
        SharedState.NormalLineColor = System.Drawing.ColorTranslator.FromWin32(an)
        settingsPicture.Refresh()
    End Sub
    Private Sub ApplyDefaultCenterLineColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles centerLineDefaultButton.Click
        Dim an As Single
        an = Val("0") '黒色
        SharedState.CenterLineColor = System.Drawing.ColorTranslator.FromWin32(an)
        settingsPicture.Refresh()
    End Sub
    Private Sub ApplyDefaultPointColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drawPointDefaultButton.Click
        Dim an As Single
        an = Val("1.671168E+07")
        SharedState.PointColor = System.Drawing.ColorTranslator.FromWin32(an)
        settingsPicture.Refresh()
    End Sub

    Private Sub PickBackColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backColorChangeButton.Click
        ' The dialog opens on the current colour with the custom-colour panel expanded. Cancel
        ' changes nothing.
        colorDialog.Color = SharedState.BackColor
        colorDialog.FullOpen = True
        If colorDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            settingsPicture.BackColor = colorDialog.Color
            SharedState.BackColor = colorDialog.Color
            previewPicture.BackColor = SharedState.BackColor
            settingsPicture.BackColor = SharedState.BackColor
        End If
    End Sub
    Private Sub PickShapeColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shapeChangeButton.Click
        ' The shape line colour follows the same pattern: only an OK result stores the pick and
        ' repaints settingsPicture.
        colorDialog.Color = SharedState.NormalLineColor
        colorDialog.FullOpen = True
        If colorDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SharedState.NormalLineColor = colorDialog.Color '新しく設定された色
            settingsPicture.Refresh()
        End If
    End Sub

    Private Sub PickCenterLineColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles centerLineChangeButton.Click
        ' This is the same as PickShapeColor, but for CenterLineColor.
        colorDialog.Color = SharedState.CenterLineColor
        colorDialog.FullOpen = True
        If colorDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SharedState.CenterLineColor = colorDialog.Color '新しく設定された色
            settingsPicture.Refresh()
        End If
    End Sub
    Private Sub PickPointColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles drawPointChangeButton.Click
        ' This is the same as PickShapeColor, but for PointColor.
        colorDialog.Color = SharedState.PointColor
        colorDialog.FullOpen = True
        If colorDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SharedState.PointColor = colorDialog.Color '新しく設定された色
            settingsPicture.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Sorts BhEntries(0..BhLastIndex) ascending by SortKey using a gap that starts at half of
    ''' the entry count and halves each round. Each gap repeats passes until a pass records no swap.
    ''' </summary>
    Private Sub SortSections()
        '形鋼LISTの昇順に並び変え
        Dim bo As Integer, as1, as2, as3, as5, as6 As Integer
        ' as4(1) is only a holding slot for the swap.
        Dim as4(1) As SharedState.DrawingEntry
        as1 = 0
        ' BhLastIndex 4 means five entries, so the gap is 5 \ 2 = 2, then 1, and 0 ends the sort.
        ' With BhLastIndex 0 or -1, the gap starts at 0 and nothing is sorted.
        as2 = SharedState.BhLastIndex
        as3 = as2
        as5 = (as3 + 1) \ 2
        Do While as5 > 0
            ' bo is the last index that still has a partner at as1 + gap.
            bo = as3 - as5
            Do
                as6 = 0
                For as1 = 0 To bo
                    ' This is a plain string comparison. The zero-padded keys from BuildSectionKey
                    ' make it follow numeric order.
                    If SharedState.BhEntries(as1).SortKey > SharedState.BhEntries(as1 + as5).SortKey Then
                        as4(1) = SharedState.BhEntries(as1)
                        SharedState.BhEntries(as1) = SharedState.BhEntries(as1 + as5)
                        SharedState.BhEntries(as1 + as5) = as4(1)
                        ' as6 keeps the index of the last swap. The next pass stops at as6 - gap,
                        ' and passes for this gap end when as6 is 0, which is also the case when
                        ' the last swap was at index 0.
                        as6 = as1
                    End If
                Next as1
                bo = as6 - as5
            Loop While (as6 <> 0)
            as5 = as5 \ 2
        Loop
    End Sub
    Private Sub OnRebuildClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadListButton.Click
        RebuildItemList()
    End Sub
    ''' <summary>
    ''' Copies Categories(1..CategoryCount) into OrderedCategories. Both are 1-based, so list index
    ''' i shows OrderedCategories(i + 1).
    ''' </summary>
    Private Sub RebuildItemList()
        '型鋼入力 

        Dim as2 As String, as3 As Integer, as4 As Integer
        ' OrderedCategories gets CategoryCount + 1 slots, and slot 0 is left unused.
        SharedState.OrderedCategoryCount = SharedState.CategoryCount
        ReDim SharedState.OrderedCategories(SharedState.OrderedCategoryCount)
        For as4 = 1 To SharedState.OrderedCategoryCount
            SharedState.OrderedCategories(as4) = SharedState.Categories(as4)
        Next as4

        orderList.Items.Clear()
        For as3 = 1 To SharedState.OrderedCategoryCount
            ' Names are read from Categories, which at this point equal OrderedCategories slot for
            ' slot.
            as2 = SharedState.Categories(as3).Name
            orderList.Items.Add(as2)
        Next as3
        ' Setting the index after Clear raises SelectedIndexChanged, so OnItemIndexChanged sets
        ' OrderIndex to 0.
        orderList.SelectedIndex = 0
        orderCountLabel.Text = SharedState.OrderedCategoryCount & " 種類"
        ' OrderEditState goes back to "未実施" here and becomes "変更" after any successful move.
        SharedState.OrderEditState = "未実施"

    End Sub
    Private Sub OnItemIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orderList.SelectedIndexChanged
        '型鋼種類の選択
        SharedState.OrderIndex = orderList.SelectedIndex
    End Sub
    Private Sub OnResetClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelEditButton.Click
        ResetItemList()
    End Sub
    Private Sub ResetItemList()
        orderList.Items.Clear()

        SharedState.OrderedCategoryCount = 0
        ' OrderedCategories is left as Nothing until RebuildItemList runs again.
        SharedState.OrderedCategories = Nothing
        ' Called from the cancel button on another tab, this switches to tab 0, and that tab's
        ' handler runs ResetItemList once more.
        tabControl.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' OrderIndex has already moved up, so as2 is the 1-based slot above the item, and as2 + 1 is
    ''' the item's own slot. Example: list index 2 swaps OrderedCategories(2) and
    ''' OrderedCategories(3).
    ''' </summary>
    Private Sub MoveItemUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moveUpOrderButton.Click
        Dim as1 As String, as2 As Short, as3 As Integer
        ' CategorySwap(1) is only a temporary slot for the swap and is cut back to a single element
        ' afterwards.
        ReDim SharedState.CategorySwap(1)
        ' The index is moved first and then checked, so the top row shows up as -1. In that case
        ' the index is restored, the row reselected and a beep played, with no swap.
        SharedState.OrderIndex -= 1
        If SharedState.OrderIndex = -1 Then
            SharedState.OrderIndex += 1
            orderList.SelectedIndex = SharedState.OrderIndex
            System.Media.SystemSounds.Hand.Play()
        Else
            as2 = SharedState.OrderIndex + 1
            SharedState.CategorySwap(1) = SharedState.OrderedCategories(as2)
            SharedState.OrderedCategories(as2) = SharedState.OrderedCategories(as2 + 1)
            SharedState.OrderedCategories(as2 + 1) = SharedState.CategorySwap(1)
            ' The list is rebuilt from OrderedCategories so its rows show the new order.
            orderList.Items.Clear()
            For as3 = 1 To SharedState.OrderedCategoryCount
                as1 = SharedState.OrderedCategories(as3).Name
                orderList.Items.Add(as1)
            Next as3
            orderList.SelectedIndex = SharedState.OrderIndex
            SharedState.OrderEditState = "変更"
        End If
        ' CategorySwap is cut back to one slot whether or not a swap took place.
        ReDim SharedState.CategorySwap(0)
    End Sub
    ''' <summary>
    ''' Mirrors MoveItemUp. Example: list index 2 becomes 3, so OrderedCategories(4) and
    ''' OrderedCategories(3) are swapped.
    ''' </summary>
    Private Sub MoveItemDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moveDownOrderButton.Click
        Dim as1 As String, as2 As Short, as3 As Integer
        ReDim SharedState.CategorySwap(1)
        SharedState.OrderIndex += 1
        ' The bound is the list's row count, which equals OrderedCategoryCount after a rebuild.
        If SharedState.OrderIndex >= orderList.Items.Count Then
            SharedState.OrderIndex -= 1
            orderList.SelectedIndex = SharedState.OrderIndex
            System.Media.SystemSounds.Hand.Play()
        Else
            ' as2 is the item's new 1-based slot, and as2 - 1 is its old one.
            as2 = SharedState.OrderIndex + 1
            SharedState.CategorySwap(1) = SharedState.OrderedCategories(as2)
            SharedState.OrderedCategories(as2) = SharedState.OrderedCategories(as2 - 1)
            SharedState.OrderedCategories(as2 - 1) = SharedState.CategorySwap(1)
            orderList.Items.Clear()
            For as3 = 1 To SharedState.OrderedCategoryCount
                as1 = SharedState.OrderedCategories(as3).Name
                orderList.Items.Add(as1)
            Next as3
            orderList.SelectedIndex = SharedState.OrderIndex
            SharedState.OrderEditState = "変更"
        End If
        ReDim SharedState.CategorySwap(0)
    End Sub

#End Region
End Class
