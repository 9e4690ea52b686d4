Partial Public Class DrawingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs a non-empty orderList; with none it beeps and switches to the first tab instead of
    ''' asking. On "Yes" the reordered records replace Categories one for one, and the file is
    ''' rewritten and reloaded; "No" leaves everything as it was.
    ''' </summary>
    Private Sub OnReorderClicked(sender As Object, e As EventArgs) Handles saveOrderButton.Click
        Dim str1 As String = "部材ﾘｽﾄの順番を入替えます、よろしいですか？"
        Dim str2 As String
        If orderList.Items.Count = 0 Then
            System.Media.SystemSounds.Hand.Play()
            tabControl.SelectedIndex = 0
            Exit Sub
        End If
        str2 = MessageBox.Show(str1, "保存確認",
            MessageBoxButtons.YesNo,
            MessageBoxIcon.Exclamation)
        Select Case str2
            Case vbYes '「はい」が選択された時
                '新順番を旧順番スペースに保管
                Dim i As Integer
                ' Records are numbered from 1, so Categories and OrderedCategories each need at
                ' least CategoryCount + 1 elements.
                For i = 1 To CategoryCount
                    Categories(i) = OrderedCategories(i)
                Next
                ' Runs only after every record has been copied, so the file that is written holds
                ' the new order.
                SaveAndReload()
            Case vbNo '「いいえ」が選択された時
        End Select
    End Sub
    ''' <summary>
    ''' Writes the file before clearing and reloading categoryList. Setting SelectedIndex to 0
    ''' afterwards needs at least one loaded item, and ResetItemList runs last.
    ''' </summary>
    Private Sub SaveAndReload()
        WriteSubMasterFile()
        categoryList.Items.Clear()
        LoadCategories()
        categoryList.SelectedIndex = 0
        ResetItemList()
    End Sub

    ''' <summary>
    ''' Overwrites the file with one line per record, "Name,DataFileName,SavedRow". Each field is
    ''' first right-aligned to 8, 14 and 4 Shift-JIS bytes.
    ''' </summary>
    Private Sub WriteSubMasterFile()
        Dim filename As String
        Dim note_print As String = ""
        Dim s2 As String = "" : Dim s3 As String = "" : Dim lstr As Short = 0
        ' OpenMode.Output creates the file or empties an existing one, so all records from 1 to
        ' CategoryCount are written each time; with CategoryCount 0 the file ends up empty.
        filename = SettingsFolder + "\" + "ｻﾌﾞﾏｽﾀｰ.DAT"
        Dim outfl As Integer
        ' FreeFile returns an unused file number, which is closed after the loop.
        outfl = FreeFile()
        FileOpen(
            outfl, filename, OpenMode.Output,
            OpenAccess.Default, OpenShare.Default)
        Dim i As Integer
        For i = 1 To CategoryCount
            ' Because the same field is passed ByRef, the padded text replaces the value in
            ' Categories. PadField trims before padding, so padding an already padded value gives
            ' the same result.
            Call PadField(Categories(i).Name, Categories(i).Name, 8)
            Call PadField(Categories(i).DataFileName, Categories(i).DataFileName, 14)
            Call PadField(Categories(i).SavedRow, Categories(i).SavedRow, 4)
            ' With Name "AB", DataFileName "D1.DAT" and SavedRow "12", the line is six spaces,
            ' "AB", a comma, eight spaces, "D1.DAT", a comma, two spaces and "12".
            note_print = ""
            note_print = note_print + Categories(i).Name + ","
            note_print = note_print + Categories(i).DataFileName + ","
            note_print = note_print + Categories(i).SavedRow
            PrintLine(outfl, note_print)
        Next i
        FileClose(outfl)
    End Sub

    ''' <summary>
    ''' Right-aligns x into y by Shift-JIS byte width, not by character count. A full-width
    ''' character counts as 2 bytes, so a three-character full-width name (6 bytes) with pos 8 gets
    ''' 2 spaces. A value wider than pos is returned as given, untrimmed and not cut, so the field
    ''' is then wider than pos.
    ''' </summary>
    Private Sub PadField(ByVal x As Object, ByRef y As Object, ByVal pos As Object)
        Dim xlen As Short
        xlen = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount _
            (Trim(x))
        If xlen > pos Then
            y = x
        Else
            ' Space takes a character count, which matches the byte shortfall because a space is
            ' one byte in Shift-JIS.
            y = Space(((pos) - xlen)) + Trim(x)
        End If
        Dim ylen As Short
        ylen = Len(y)

        PaintFlag = PaintFlag
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button is checked and when it is cleared, and the handler
    ''' writes InvertMode either way without reading Checked.
    ''' </summary>
    Private Sub OnInvertWithProductClicked(sender As Object, e As EventArgs) Handles flipWithProductRadio.CheckedChanged
        InvertMode = "製品と同時に反転"
    End Sub

    Private Sub OnInvertProductOnlyClicked(sender As Object, e As EventArgs) Handles flipProductOnlyRadio.CheckedChanged
        InvertMode = "製品のみ反転"
    End Sub


    ''' <summary>
    ''' Same pattern as the invert radios, applied to ReturnMode.
    ''' </summary>
    Private Sub OnReturnSameFaceClicked(sender As Object, e As EventArgs) Handles wrapSameFaceRadio.CheckedChanged
        ReturnMode = "同一面で折り返す"
    End Sub

    Private Sub OnReturnNextFaceClicked(sender As Object, e As EventArgs) Handles wrapNextFaceRadio.CheckedChanged
        ReturnMode = "次の面へ移動する"
    End Sub

    ''' <summary>
    ''' Draws a fixed sample in the three configured colours: two dash-dot centre lines through the
    ''' origin, a rectangle inset 15 pixels from the picture's edges, and a full circle of diameter
    ''' 15 at the origin. The lines are drawn with PaintGraphics directly, not through
    ''' RenderCurrentEntity.
    ''' </summary>
    Private Sub OnPaintSettingsPicture(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles settingsPicture.Paint
        'EventArgs から Graphics オブジェクトを取得
        Dim m_txb99 As New System.Drawing.Drawing2D.Matrix()
        PaintGraphics = e.Graphics
        'Pen オブジェクトの作成 (Black, 太さ 1 ピクセル)
        CurrentPen = New System.Drawing.Pen(System.Drawing.Color.Black, 1)

        'グラフィック原点（0,0）をピクチャーボックスの中央に変更
        Dim px_txb99 As Long = (settingsPicture.Width) / 2
        Dim py_txb99 As Long = (settingsPicture.Height) / 2
        ' Scale is prepended to the translation, so a point is flipped in y first and then moved:
        ' (x, y) maps to (x + px, py - y). This puts the origin at the centre with y pointing up.
        ' px and py come from Double division rounded to even, so a width of 301 gives 150.
        m_txb99.Translate(px_txb99, py_txb99)
        m_txb99.Scale(1.0F, -1.0F)
        PaintGraphics.Transform = m_txb99
        Dim c12_x_cent As Single
        Dim c12_y_cent As Single
        Dim t12_tw As Single
        Dim t12_t As Single
        Dim txb99_rad As Single
        Dim txb99_angle As Single
        Dim c12_x_max As Single
        Dim w_txb1box As Single
        Dim h_txb1box As Single
        w_txb1box = settingsPicture.Width
        h_txb1box = settingsPicture.Height
        ' For a 200 by 150 picture, c12_x_max is 85 and c12_y_cent is 60. The rectangle then spans
        ' x -85..85 and y -60..60, and the centre lines overshoot it by t12_tw (8): the vertical
        ' line runs y -68..68 and the horizontal line x -93..93.
        c12_x_max = (w_txb1box) / 2 - 15
        c12_y_cent = (h_txb1box) / 2 - 15
        OriginX = 0 : OriginY = 0 : LineLabel = "中心線の1本目"
        t12_tw = 8
        CurrentPen = New System.Drawing.Pen(CenterLineColor, 1)
        EntityKind = "直線"
        CurrentPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        StartX = OriginX : EndX = StartX : StartY = OriginY - c12_y_cent - t12_tw : EndY = StartY * -1
        PaintGraphics.DrawLine(CurrentPen, StartX, StartY, EndX, EndY)
        LineLabel = "中心線の2本目"
        StartX = OriginX - c12_x_max - t12_tw : EndX = StartX * -1 : StartY = OriginY : EndY = StartY
        PaintGraphics.DrawLine(CurrentPen, StartX, StartY, EndX, EndY)
        LineLabel = "普通の線"
        CurrentPen = New System.Drawing.Pen(NormalLineColor, 1)
        EntityKind = "直線"
        StartX = OriginX - c12_x_max : EndX = StartX : StartY = OriginY - c12_y_cent : EndY = StartY * -1
        PaintGraphics.DrawLine(CurrentPen, StartX, StartY, EndX, EndY)
        StartX = OriginX + c12_x_max : EndX = StartX : StartY = OriginY - c12_y_cent : EndY = StartY * -1
        PaintGraphics.DrawLine(CurrentPen, StartX, StartY, EndX, EndY)
        StartX = OriginX - c12_x_max : EndX = StartX * -1 : StartY = OriginY - c12_y_cent : EndY = StartY
        PaintGraphics.DrawLine(CurrentPen, StartX, StartY, EndX, EndY)
        StartX = OriginX - c12_x_max : EndX = StartX * -1 : StartY = OriginY + c12_y_cent : EndY = StartY
        PaintGraphics.DrawLine(CurrentPen, StartX, StartY, EndX, EndY)
        EntityKind = "円弧"
        t12_t = 15
        ' DrawArc takes the bounding box's corner and size, so a corner at -7.5,-7.5 with size 15
        ' centres the circle on the origin; a start of 0 with a sweep of 360 closes it.
        c12_x_cent = OriginX - t12_t / 2
        c12_y_cent = OriginY - t12_t / 2
        txb99_rad = 0
        txb99_angle = 360
        CurrentPen = New System.Drawing.Pen(PointColor, 1)
        PaintGraphics.DrawArc(CurrentPen, c12_x_cent, c12_y_cent, t12_t, t12_t, txb99_rad, txb99_angle)
    End Sub

    Private Sub OnPaintPreview(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles previewPicture.Paint
        Dim m_txb2 As New System.Drawing.Drawing2D.Matrix()
        ' e.Graphics is valid only during this Paint event, so Canvas can be drawn on only while
        ' this handler runs.
        Canvas = e.Graphics
        CurrentPen = New System.Drawing.Pen(System.Drawing.Color.Black, 1)

        'グラフィック原点（0,0）をピクチャーボックスの中央に変更
        Dim px_txb2 As Long = (previewPicture.Width) / 2
        Dim py_txb2 As Long = (previewPicture.Height) / 2
        m_txb2.Translate(px_txb2, py_txb2)
        m_txb2.Scale(1.0F, -1.0F)
        ' Applies the same centre-origin, y-up transform as the settings picture.
        Canvas.Transform = m_txb2
        ' DrawMode must be "VB2010" before the calls so that RenderCurrentEntity draws on Canvas
        ' instead of writing export lines.
        DrawMode = "VB2010"
        Call DispatchByCode()
        Call DrawSelectedPoint()
    End Sub

    Private Sub OnCopyrightClicked(sender As Object, e As EventArgs) Handles copyrightButton.Click
        Call ShowCopyright()
    End Sub

    Private Sub ShowCopyright()
        Dim outfl As Integer
        Dim filename As String
        outfl = FreeFile()
        filename = DataFolder + "\著作権など.dat"
        ' The whole file is read with the system default code page. On failure the message is
        ' shown and historyBox keeps its old text.
        Try
            ' ファイル全体を読み込む
            historyBox.Text = My.Computer.FileSystem.ReadAllText(filename, System.Text.Encoding.[Default])
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Return
        End Try
    End Sub

    Private Sub OnChangelogClicked(sender As Object, e As EventArgs) Handles historyButton.Click
        Call ShowChangelog()
    End Sub

    ''' <summary>
    ''' historyBox is shared with ShowCopyright, so it shows whichever file was loaded last; reading
    ''' and failure handling work the same way.
    ''' </summary>
    Private Sub ShowChangelog()
        Dim outfl As Integer
        Dim filename As String
        outfl = FreeFile()
        filename = DataFolder + "\改善・不具合修正.txt"
        Try
            ' ファイル全体を読み込む
            historyBox.Text = My.Computer.FileSystem.ReadAllText(filename, System.Text.Encoding.[Default])
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー")
            Return
        End Try
    End Sub

    ''' <summary>
    ''' LinkVisited is set only when Process.Start succeeds; on failure the exception text is shown
    ''' instead.
    ''' </summary>
    Private Sub OnMailLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles authorLink.LinkClicked
        Const sMailTo As String = "support@mail.example"
        Try
            Process.Start("mailto:" & sMailTo)
            authorLink.LinkVisited = True
        Catch ex As Exception
            MessageBox.Show("ﾒｰﾙｿﾌﾄが起動出来ませんでした。" & vbCrLf &
                            "ｴﾗｰの内容：" & ex.Message)
        End Try
    End Sub

    Private Sub OnPreviewClicked(sender As Object, e As EventArgs) Handles previewPicture.Click

    End Sub
End Class
