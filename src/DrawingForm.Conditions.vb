' Saves and restores the form's settings through two files of quoted "key=value" lines in
' SettingsFolder, and handles the flip radio buttons and the finishing steps. ExportConditions and
' ExportConditionsTwo read a whole file into memory and then rewrite it. They keep comment lines
' and each key, and they replace each value by its position among the non-comment lines.
' LoadConditions and LoadConditionsTwoAndReset read the values back by the same positions, so the
' order of cases in each export/load pair must stay matched. The four flip handlers take turns
' through string labels in SharedState and may mirror PointIndex before redrawing.
Partial Public Class DrawingForm
    Inherits Form

    '**********************************************************************************
    '                       終了処理を行う
    '**********************************************************************************
    Private Sub ExportConditionsTwo()
        Dim i As Object
        Dim j As Integer
        Dim strBuf As String
        Dim TEMP As Object
        Dim ichi As Object
        Dim K1 As Object
        Dim mojiretu As String = ""

        Dim mozi As Object

        Dim ss As String
        Dim str1 As String
        Dim str2 As String = ""
        Dim str3 As String = ""
        ' Holds at most 51 lines (indexes 0 to 50); a longer file makes the read loop throw before
        ' anything is rewritten.
        Dim tempr(50) As String

        Dim TEMP_READ As Object
        TEMP_READ = FreeFile()
        Dim FILEN As String

        FILEN = SharedState.SettingsFolder + "\諸条件2.DAT"
        FileOpen(TEMP_READ, FILEN, OpenMode.Input)
        i = 0

        ' Each line passes through TrimQuotes, so every line, blank ones included, must be at
        ' least two characters long.
        Do While Not EOF(TEMP_READ)
            strBuf = LineInput(TEMP_READ)

            Call TrimQuotes(strBuf, str2)
            tempr(i) = str2  '処理する１行
            i += 1
        Loop
        ' The loop leaves i one past the last stored line, so it is stepped back to the last
        ' index; for an empty file it becomes -1, the write loop does not run, and the file is
        ' left empty.
        i -= 1
        FileClose(TEMP_READ)

        '***************************************************
        'すべての処理が終わった後の処理
        '***************************************************

        K1 = FreeFile()
        FILEN = SharedState.SettingsFolder + "\諸条件2.DAT"

        ' Output mode truncates the file, which is why the whole file is read and closed first.
        FileOpen(K1, FILEN, OpenMode.Output)

        j = 0
        For TEMP = 0 To i
            ss = tempr(TEMP)
            mojiretu = Mid(ss, 1, 1)
            ' Comment lines start with ";" and are written back unchanged.
            If mojiretu = ";" Then
                PrintLine(K1, Chr(&H22) + ss + Chr(&H22))
            Else
                mozi = Len(ss)
                ichi = InStr(ss, "=", CompareMethod.Binary)
                ' Keeps the key up to and including "=". For example, "Folder=C:\x" gives ichi 7
                ' and str1 "Folder=". A line with no "=" gives ichi 0 and an empty str1, so only
                ' the value is written.
                str1 = Mid(ss, 1, ichi)
                j = j + 1
                ' Only the first setting line picks a value. str3 is not reset, so any later
                ' setting line is written with the same DataFolder value.
                Select Case j
                    Case 1
                        str3 = SharedState.DataFolder
                End Select
                ' Chr(&H22) is the double quote, which restores the wrapping that TrimQuotes
                ' removed on reading.
                PrintLine(K1, Chr(&H22) + str1 + str3 + Chr(&H22))
            End If
        Next TEMP
        FileClose(K1)
    End Sub

    Private Sub ExportConditions()
        '**********************************************************************************
        '                       終了処理を行う
        '**********************************************************************************
        Dim TEMP As Object
        Dim j As Integer
        Dim strBuf As String
        Dim Jjjj As Object
        Dim ichi As Object
        Dim Y1 As Object
        Dim mojiretu As String = ""

        Dim mozi As Object

        Dim ss As String
        Dim str1 As String
        Dim str2 As String = ""
        Dim str3 As String = ""
        Dim tempr(50) As String

        Dim TEMP_READ As Object

        Dim bcol As Single
        Dim icol As Single
        Dim ccol As Single
        Dim scol As Single
        ' Colors are stored as Win32 color numbers, and LoadConditions turns them back with
        ' FromWin32. For example, pure red gives 255 because red sits in the lowest byte.
        bcol = ColorTranslator.ToWin32(SharedState.BackColor) '背景色
        icol = ColorTranslator.ToWin32(SharedState.CenterLineColor)
        ccol = ColorTranslator.ToWin32(SharedState.NormalLineColor)
        scol = ColorTranslator.ToWin32(SharedState.PointColor)

        TEMP_READ = FreeFile()
        Dim FILEN As String

        FILEN = SharedState.SettingsFolder + "\諸条件.DAT"

        FileOpen(TEMP_READ, FILEN, OpenMode.Input)
        TEMP = 0

        Do While Not EOF(TEMP_READ)
            strBuf = LineInput(TEMP_READ)

            Call TrimQuotes(strBuf, str2)
            tempr(TEMP) = str2  '処理する１行
            TEMP += 1
        Loop
        ' Same back-step as in ExportConditionsTwo; TEMP ends at the last stored index, or -1 for
        ' an empty file.
        TEMP -= 1
        FileClose(TEMP_READ)

        '***************************************************
        'すべての処理が終わった後の処理
        '***************************************************

        Y1 = FreeFile()
        FILEN = SharedState.SettingsFolder + "\諸条件.DAT"

        ' The file is truncated here, so all of its lines must already be held in tempr.
        FileOpen(Y1, FILEN, OpenMode.Output)

        j = 0
        For Jjjj = 0 To TEMP
            ss = tempr(Jjjj)
            mojiretu = Mid(ss, 1, 1)
            If mojiretu = ";" Then
                PrintLine(Y1, Chr(&H22) + ss + Chr(&H22))
            Else
                mozi = Len(ss)
                ichi = InStr(ss, "=", CompareMethod.Binary)
                str1 = Mid(ss, 1, ichi)
                j = j + 1
                ' j counts only non-comment lines, so cases 1 to 17 must stay in the same order as
                ' the cases in LoadConditions. An 18th setting line would repeat the 17th value
                ' because str3 is not reset.
                Select Case j
                    Case 1
                        ' Str puts a leading space before a non-negative number, and Trim removes
                        ' it. Top is written first and Left second, matching ue and hidari in
                        ' LoadConditions.
                        str3 = Trim(Str(Me.Top))
                    Case 2
                        str3 = Trim(Str(Me.Left))
                    Case 3
                        str3 = CStr(bcol)
                    Case 4
                        str3 = CStr(icol)
                    Case 5
                        str3 = CStr(ccol)
                    Case 6
                        str3 = CStr(scol)
                    Case 7
                        str3 = Trim(Str(tabControl.SelectedIndex))
                    Case 8
                        str3 = SharedState.CenterLinePresence
                    Case 9
                        str3 = SharedState.ChosenLineType
                    Case 10
                        str3 = SharedState.ChosenLineColor
                    Case 11
                        str3 = SharedState.LineAttributeSource
                    Case 12
                        str3 = SharedState.CenterLineType
                    Case 13
                        str3 = Trim(Str(SharedState.CategoryNumber))
                    Case 14
                        str3 = Trim(Str(SharedState.SectionNumber))
                    Case 15
                        str3 = Trim(Str(SharedState.PointIndex))
                    Case 16
                        str3 = SharedState.InvertMode
                    Case 17
                        str3 = SharedState.ReturnMode
                End Select
                PrintLine(Y1, Chr(&H22) + str1 + str3 + Chr(&H22))
            End If
        Next Jjjj
        FileClose(Y1)
    End Sub

    '**********************************************************************************
    '                       終了処理を行う
    '**********************************************************************************
    Private Sub FinalizeTempFiles()
        Dim A1 As Integer
        A1 = FreeFile()
        Dim FILENAME As String
        ' The copy's lines overwrite JWC_TEMP.txt. If the source file is missing, FileOpen throws
        ' before the destination is opened or truncated.
        FILENAME = SharedState.DataFolder + "\JWC_TEMP_Copy.txt"
        FileOpen(A1, FILENAME, OpenMode.Input)

        Dim A2 As Integer
        A2 = FreeFile()
        Dim FILENAME2 As String
        FILENAME2 = SharedState.DataFolder + "\JWC_TEMP.txt"
        FileOpen(A2, FILENAME2, OpenMode.Output)

        Dim str As String = ""
        ' PrintLine adds a line end to every line, so the destination ends with a newline even if
        ' the source did not.
        While EOF(A1) = False
            str = LineInput(A1)
            PrintLine(A2, str)
            SharedState.PaintFlag = SharedState.PaintFlag
        End While
        FileClose(A1)
        FileClose(A2)
        Dim Dt As String = ""
        Dim pn3 As String
        ' Writes a new 繰り返し確認.txt with three lines: an end message carrying the current date and
        ' time, a blank line, and a fixed text line.
        pn3 = SharedState.DataFolder + "\繰り返し確認.txt"
        Dim fn3 As Integer
        fn3 = FreeFile()
        FileOpen(fn3, pn3, OpenMode.Output)
        Dt = "外部変形の終了　----→　" + Date.Now.ToString
        PrintLine(fn3, Dt)
        Dt = ""
        PrintLine(fn3, Dt)
        Dt = "著作権者　→　cynodor　2013.1.15"
        PrintLine(fn3, Dt)
        FileClose(fn3)
    End Sub

    Private Sub OnCenterCheckedChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles centerCheck.CheckedChanged
        If centerCheck.Checked = True Then
            SharedState.CenterLinePresence = "有り"
        Else
            SharedState.CenterLinePresence = "無し"
        End If
    End Sub

    Private Sub OnUpDownNormalChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upDownNormalRadio.CheckedChanged
        ' UpDownState is the only guard for this radio pair; Checked is not read, so the
        ' label must be switched below for the pair to alternate.
        If SharedState.UpDownState = "下動作中" Then
            SharedState.UpDownMode = "通常"

            ' UpDownMode was just set, so that part always holds; before startup completes,
            ' the label is left unchanged and nothing is redrawn.
            If SharedState.StartupStatus = "起動完了" And SharedState.UpDownMode = "通常" Then
                ' Only in "製品と同時に反転" mode is the point index mirrored along with the shape. In any
                ' other mode PointIndex stays as it is. For example, index 2 becomes 8.
                Select Case SharedState.InvertMode
                    Case "製品と同時に反転"
                        Call SwapPointRows()
                End Select
                ' The redraw comes after the swap, so the canvas shows the mirrored index.
                RefreshCanvas()
                ' Changing the label arms OnUpDownFlipChecked and disarms this handler until flip
                ' runs.
                SharedState.UpDownState = "上動作中"
            End If
        End If
    End Sub

    Private Sub OnUpDownFlipChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upDownFlipRadio.CheckedChanged
        ' Mirror image of OnUpDownNormalChecked. It acts only while the label is "上動作中" and hands
        ' control back by setting "下動作中".
        If SharedState.UpDownState = "上動作中" Then
            SharedState.UpDownMode = "反転"

            If SharedState.StartupStatus = "起動完了" And SharedState.UpDownMode = "反転" Then
                Select Case SharedState.InvertMode
                    Case "製品と同時に反転"
                        Call SwapPointRows()
                End Select
                RefreshCanvas()
                SharedState.UpDownState = "下動作中"
            End If
        End If
    End Sub

    Private Sub OnLeftRightNormalChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leftRightNormalRadio.CheckedChanged
        ' Same pattern as the up/down pair, guarded by LeftRightState instead of UpDownState.
        If SharedState.LeftRightState = "下動作中" Then
            SharedState.LeftRightMode = "通常"

            If SharedState.StartupStatus = "起動完了" And SharedState.LeftRightMode = "通常" Then
                Select Case SharedState.InvertMode
                    Case "製品と同時に反転"
                        ' Mirrors across columns. For example, PointIndex 0 becomes 2.
                        Call SwapPointColumns()

                End Select
                RefreshCanvas()
                SharedState.LeftRightState = "上動作中"
            End If
        End If
    End Sub

    Private Sub OnLeftRightFlipChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leftRightFlipRadio.CheckedChanged
        ' Counterpart of OnLeftRightNormalChecked. It acts only while LeftRightState is "上動作中" and
        ' sets it back to "下動作中" after the redraw.
        If SharedState.LeftRightState = "上動作中" Then
            SharedState.LeftRightMode = "反転"

            If SharedState.StartupStatus = "起動完了" And SharedState.LeftRightMode = "反転" Then
                Select Case SharedState.InvertMode
                    Case "製品と同時に反転"
                        Call SwapPointColumns()
                End Select
                RefreshCanvas()
                SharedState.LeftRightState = "下動作中"
            End If
        End If
    End Sub
    ''' <summary>
    ''' With PointIndex read as row*3+column on a 3x3 grid, this swaps row 0 and row 2 (for
    ''' example 1 becomes 7); 3, 4 and 5 stay put, and two calls restore the value.
    ''' </summary>
    Private Sub SwapPointRows()
        Select Case SharedState.PointIndex
            Case 0
                SharedState.PointIndex = 6
            Case 6
                SharedState.PointIndex = 0
            Case 1
                SharedState.PointIndex = 7
            Case 7
                SharedState.PointIndex = 1
            Case 2
                SharedState.PointIndex = 8
            Case 8
                SharedState.PointIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' With PointIndex read as row*3+column on a 3x3 grid, this swaps column 0 and column 2: 0↔2,
    ''' 3↔5 and 6↔8. Indexes 1, 4 and 7 stay put, and two calls restore the value.
    ''' </summary>
    Private Sub SwapPointColumns()
        Select Case SharedState.PointIndex
            Case 0
                SharedState.PointIndex = 2
            Case 2
                SharedState.PointIndex = 0
            Case 3
                SharedState.PointIndex = 5
            Case 5
                SharedState.PointIndex = 3
            Case 6
                SharedState.PointIndex = 8
            Case 8
                SharedState.PointIndex = 6
        End Select
    End Sub
    '************************************************************************************************************
    '一行読み込み
    '************************************************************************************************************
    Private Sub LoadConditionsTwoAndReset()
        Dim TEMP As Object
        Dim ss As String
        Dim J1 As Object
        Dim ichi As Object
        Dim A1 As Object
        Dim AL As String
        Dim bunn As String = ""
        Dim str As String = ""
        J1 = FreeFile()
        Dim FILEN As String
        FILEN = SharedState.SettingsFolder + "\諸条件2.DAT"
        FileOpen(J1, FILEN, OpenMode.Input)
        TEMP = 0

        Do While Not EOF(J1)
            ss = LineInput(J1)
            Call TrimQuotes(ss, str)
            bunn = Mid(str, 1, 1)
            ' Comment lines are skipped without advancing TEMP, so positions count only setting
            ' lines.
            If bunn = ";" Then GoTo SALOOP

            A1 = Len(str)
            ichi = InStr(str, "=", CompareMethod.Binary)
            ' Takes everything after "=". The length asked for runs one character past the end,
            ' and Mid returns only what exists. For example, "X=C:\d" has length 6 and ichi 2, so
            ' Mid(str, 3, 5) gives "C:\d". With no "=", ichi is 0 and the whole line is taken.
            AL = Mid(str, ichi + 1, A1 - ichi + 1)
            TEMP = TEMP + 1

            ' Only the first setting line is used; later setting lines are read but ignored.
            Select Case TEMP
                Case 1
                    SharedState.InstallFolder = AL
            End Select
SALOOP:
        Loop

        FileClose(J1)
        ' ExportConditionsTwo writes DataFolder into this slot, so defaults are kept when the
        ' folder is unchanged. When the folder differs, the default-button handlers are called
        ' directly, each with its own button as sender.
        If SharedState.InstallFolder = SharedState.DataFolder Then GoTo SALOOP1 '同一なら処理のぞく
        Call ApplyDefaultBackColor(backColorDefaultButton, New System.EventArgs())
        Call ApplyDefaultCenterLineColor(centerLineDefaultButton, New System.EventArgs())
        Call ApplyDefaultShapeColor(changeButton, New System.EventArgs())
        Call ApplyDefaultPointColor(drawPointDefaultButton, New System.EventArgs())
        ' Setting Checked raises OnCenterCheckedChanged, which sets CenterLinePresence to "有り".
        centerCheck.Checked = True
        useJwwLineAttrCheck.Checked = True 'JWCADの表示条件を優先にする
        centerStyle1Radio.Checked = True
        flipWithProductRadio.Checked = True
        wrapNextFaceRadio.Checked = True '反転後の折り返し条件
        ' Each line style value is set in SharedState first and then shown in its combo, so the
        ' two agree.
        SharedState.ChosenLineColor = "6"
        lineColorCombo.Text = SharedState.ChosenLineColor
        SharedState.ChosenLineType = "1"
        lineTypeCombo.Text = SharedState.ChosenLineType
        SharedState.PaintFlag = SharedState.PaintFlag
SALOOP1:
    End Sub

    '************************************************************************************************************
    '諸条件読み込み
    '************************************************************************************************************
    Private Sub LoadConditions()
        Dim TEMP As Object
        Dim hidari As Integer
        Dim ue As Integer
        Dim bunn As String = ""
        Dim ichi As Object
        Dim A1 As Object
        Dim J1 As Object
        Dim AL As String
        Dim bcol As Single
        Dim icol As Single
        Dim ccol As Single
        Dim scol As Single
        Dim ss As String
        Dim str As String = ""
        J1 = FreeFile()
        Dim FILEN As String
        FILEN = SharedState.SettingsFolder + "\諸条件.DAT"
        FileOpen(J1, FILEN, OpenMode.Input)
        TEMP = 0

        Do While Not EOF(J1)
            ss = LineInput(J1)
            Call TrimQuotes(ss, str)
            bunn = Mid(str, 1, 1)
            If bunn = ";" Then GoTo SALOOP

            A1 = Len(str)
            ichi = InStr(str, "=", CompareMethod.Binary)
            AL = Mid(str, ichi + 1, A1 - ichi + 1)
            TEMP = TEMP + 1

            ' Positions 1 to 17 must match the order that ExportConditions writes.
            Select Case TEMP
                Case 1
                    ' Val reads only a leading number and gives 0 for text that does not start
                    ' with one, and CInt rounds the result. Any position missing from the file
                    ' leaves its local at 0.
                    ue = CInt(Val(AL))
                Case 2
                    hidari = CInt(Val(AL))
                Case 3
                    bcol = CSng(Val(AL))
                Case 4
                    icol = CSng(Val(AL))
                Case 5
                    ccol = CSng(Val(AL))
                Case 6
                    scol = CSng(Val(AL))
                Case 7
                    ' An index outside the tab range makes SelectedIndex throw.
                    tabControl.SelectedIndex = CInt(Val(AL))
                Case 8
                    SharedState.CenterLinePresence = AL
                Case 9
                    SharedState.ChosenLineType = AL
                Case 10
                    SharedState.ChosenLineColor = AL
                Case 11
                    SharedState.LineAttributeSource = AL
                Case 12
                    SharedState.CenterLineType = AL
                Case 13
                    SharedState.CategoryNumber = CInt(Val(AL))
                Case 14
                    SharedState.SectionNumber = CInt(Val(AL))
                Case 15
                    SharedState.PointIndex = CInt(Val(AL))
                Case 16
                    SharedState.InvertMode = AL
                Case 17
                    SharedState.ReturnMode = AL
            End Select
SALOOP:
        Loop

        FileClose(J1)
        ' Point takes x first, so the left value stored second comes first here.
        Me.Location = New Point(hidari, ue)
        SharedState.PaintFlag = SharedState.PaintFlag
        SharedState.BackColor = ColorTranslator.FromWin32(CInt(bcol))
        SharedState.CenterLineColor = ColorTranslator.FromWin32(CInt(icol))
        SharedState.NormalLineColor = ColorTranslator.FromWin32(CInt(ccol))
        SharedState.PointColor = ColorTranslator.FromWin32(CInt(scol))
        ' Both picture boxes take the restored background color right away.
        previewPicture.BackColor = SharedState.BackColor
        settingsPicture.BackColor = SharedState.BackColor
        ' Any stored text other than the listed ones reaches Stop, which breaks into an attached
        ' debugger; the same holds for each Select below.
        Select Case SharedState.CenterLinePresence
            Case "有り"
                ' Setting Checked raises OnCenterCheckedChanged, which writes the same label back
                ' into CenterLinePresence.
                centerCheck.Checked = True
            Case "無し"
                centerCheck.Checked = False
            Case Else
                Stop
        End Select
        lineColorCombo.Text = SharedState.ChosenLineColor
        lineTypeCombo.Text = SharedState.ChosenLineType
        SharedState.PaintFlag = SharedState.PaintFlag
        Select Case SharedState.LineAttributeSource
            Case "jww条件"
                useJwwLineAttrCheck.Checked = True
            Case "型鋼条件"
                useJwwLineAttrCheck.Checked = False
            Case Else
                Stop
        End Select
        ' Center line type "5" selects the first style radio and "6" the second.
        Select Case SharedState.CenterLineType
            Case "5"
                centerStyle1Radio.Checked = True
            Case "6"
                centerStyle2Radio.Checked = True
            Case Else
                Stop
        End Select
        ' Checking a radio here sets the visible choice from the loaded InvertMode; the wrap mode
        ' below is handled the same way.
        Select Case SharedState.InvertMode
            Case "製品と同時に反転"
                flipWithProductRadio.Checked = True
            Case "製品のみ反転"
                flipProductOnlyRadio.Checked = True
            Case Else
                Stop
        End Select
        Select Case SharedState.ReturnMode
            Case "同一面で折り返す"
                wrapSameFaceRadio.Checked = True
            Case "次の面へ移動する"
                wrapNextFaceRadio.Checked = True
            Case Else
                Stop
        End Select
    End Sub

    '************************************************************************************************************
    '一行読み込み
    '************************************************************************************************************
    Private Sub TrimQuotes(ByRef buf As Object, ByRef buf2 As Object)
        ' Drops the first and last character, which assumes each line is wrapped in double quotes.
        ' For example, a quoted a=1 of length 5 gives Mid(buf, 2, 3), which is "a=1". A line
        ' shorter than two characters makes the length negative, and Mid throws.
        Dim bfl As Integer
        bfl = Len(buf)
        buf2 = Mid(buf, 2, bfl - 2)
    End Sub

    Private Sub OnPlaceClicked(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles placeJwwButton.Click
        ' Export runs before ExitApplication, so the script is written while the form's state is
        ' still available.
        Call SaveTextsAndExport()
        Call ExitApplication()
    End Sub

    Private Sub SaveTextsAndExport()
        ' Copies the combo texts into SharedState before ExportJwwScript is called, so SharedState
        ' holds what the combos show at that point.
        SharedState.ChosenLineType = lineTypeCombo.Text
        SharedState.ChosenLineColor = lineColorCombo.Text
        Call ExportJwwScript()
    End Sub
End Class
