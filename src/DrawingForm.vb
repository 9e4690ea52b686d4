Partial Public Class DrawingForm
    Inherits System.Windows.Forms.Form

#Region "終了処理"

    ''' <summary>
    ''' Cleanup runs only while LastAction still holds the value set at load, so anything that
    ''' changes LastAction beforehand makes closing skip CleanupAndExit. Closing takes the combo
    ''' box texts first, as 配置せずに終了 does, so the 線色 and 線種 shown are what is saved.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SharedState.LastAction = "終了No" Then

            Call SaveTextsAndExit(sender, e)

        End If
    End Sub

#End Region

#Region "初期処理"
    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set first so a close right after loading still runs cleanup.
        SharedState.LastAction = "終了No"
        ' Based on the working directory, not the executable's folder, so the data files are found
        ' only when the tool is started from its data folder.
        SharedState.DataFolder = System.IO.Directory.GetCurrentDirectory
        SharedState.SettingsFolder = SharedState.DataFolder & "\諸設定"
        SharedState.CatalogueFolder = SharedState.DataFolder & "\Mstdr"

        SharedState.VersionText = "2013年0117版"
        ' The folders must be set before these loads. categoryList must be filled here before
        ' SelectStoredIndexes picks an index in it.
        Call LoadCategories()
        Call ExportFilteredTempFile()

        ' PerformClick raises each button's Click handler, so these run the same setup as a user
        ' click.
        upDownNormalRadio.PerformClick()
        leftRightNormalRadio.PerformClick()

        For i As Integer = 1 To 9
            lineColorCombo.Items.Add(i)
        Next
        For i As Integer = 1 To 9
            lineTypeCombo.Items.Add(i)
        Next
        centerCheck.Checked = True
        Call LoadConditions()
        Call LoadConditionsTwoAndReset()
        Call SelectStoredIndexes()
        Call LoadRecordFile()

        bhList.BackColor = Color.White
        Dim intColor As Single
        intColor = System.Drawing.ColorTranslator.ToWin32(Color.Blue)  '青色
        orderCountLabel.Text = ""
        SharedState.StartupStatus = "起動完了"        '起動完了
        SharedState.LeftRightState = "上動作中"        '上動作中
        SharedState.UpDownState = "上動作中"        '上動作中

        SharedState.LeftRightMode = "通常"
        SharedState.UpDownMode = "通常"
        Call ShowCopyright()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
    End Sub
    Private Sub SelectStoredIndexes()
        ' A CategoryNumber of 0 gives -1, which clears the selection. A CategoryNumber larger than
        ' the list throws.
        categoryList.SelectedIndex = SharedState.CategoryNumber - 1
        Dim n As Integer = sectionList.Items.Count
        ' A stored column beyond the list falls back to the first item.
        If SharedState.SectionNumber <= n Then
            sectionList.SelectedIndex = SharedState.SectionNumber - 1
        Else
            sectionList.SelectedIndex = 0
        End If

    End Sub
    ''' <summary>BH.DAT ⇒ BhEntries()</summary>
    ''' <remarks></remarks>
    Private Sub LoadRecordFile()

        ' Reads one record per line into BhEntries, 0-based, in file order, so bhList
        ' index k matches BhEntries(k).
        Dim ss As String() = New String(10) {}
        Dim s As String
        Dim i, j As Integer
        Dim myLen As Integer
        Dim ti As String
        Dim sr As System.IO.StreamReader

        SharedState.DataFilePath = SharedState.CatalogueFolder & "\BH.DAT"
        sr = New System.IO.StreamReader(SharedState.DataFilePath, System.Text.Encoding.GetEncoding("Shift_JIS"))
        ' Room for 501 records (0 to 500), grown by one for each record past them.
        SharedState.BhLastIndex = 500
        ReDim Preserve SharedState.BhEntries(SharedState.BhLastIndex)
        i = 0
        Do Until sr.EndOfStream = True
            If i > UBound(SharedState.BhEntries) Then ReDim Preserve SharedState.BhEntries(i)
            s = sr.ReadLine()
            ss = Split(s, ",")
            j = UBound(ss)
            For k As Integer = 0 To j
                ti = ss(k)
                myLen = Len(ti)
                ' Drops the first and last character of each field, e.g. "ABC" in quotes becomes
                ' ABC. A field shorter than two characters becomes empty.
                ti = Mid(ti, 2, Math.Max(myLen - 2, 0))

                ' Fields past the ninth are ignored. Missing fields keep their defaults.
                Select Case k
                    Case 0
                        SharedState.BhEntries(i).KindName = ti
                    Case 1
                        SharedState.BhEntries(i).Mark = ti
                    Case 2
                        SharedState.BhEntries(i).Size = ti
                    Case 3
                        ' CSng follows the current culture and throws on text that is not a
                        ' number.
                        SharedState.BhEntries(i).Weight = CSng(ti)
                    Case 4
                        SharedState.BhEntries(i).SortKey = ti
                    Case 5
                        SharedState.BhEntries(i).WeightUnit = ti
                    Case 6
                        SharedState.BhEntries(i).FilletRadius = CSng(ti)
                    Case 7
                        SharedState.BhEntries(i).EdgeRadius = CSng(ti)
                    Case 8
                        SharedState.BhEntries(i).FlangeThickness = CSng(ti)

                End Select

            Next k
            i = i + 1
        Loop
        sr.Close()

        ' Trims to the lines read. An empty file leaves BhLastIndex at -1 and an empty array.
        SharedState.BhLastIndex = i - 1
        ReDim Preserve SharedState.BhEntries(SharedState.BhLastIndex)       '数を整理

        For k As Integer = 0 To SharedState.BhLastIndex
            s = SharedState.BhEntries(k).Size
            bhList.Items.Add(s)
        Next k

    End Sub
    ''' <summary>ｻﾌﾞﾏｽﾀｰ.DAT ⇒ Categories()
    '''添え字は１から
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadCategories()
        Dim ss As String() = New String(10) {}
        Dim s As String
        Dim i, j As Integer
        Dim ti As String
        Dim sr As System.IO.StreamReader

        Const baseFile As String = "ｻﾌﾞﾏｽﾀｰ.DAT"
        SharedState.DataFilePath = SharedState.SettingsFolder & "\" & baseFile
        sr = New System.IO.StreamReader(SharedState.DataFilePath, System.Text.Encoding.GetEncoding("Shift_JIS"))
        ' Room for 50 categories, grown by one for each past them. Index 0 stays unused because
        ' entries start at 1.
        SharedState.CategoryCount = 50
        ReDim SharedState.Categories(SharedState.CategoryCount)        '項目を格納
        SharedState.CategoryCount = 0
        Do Until sr.EndOfStream = True
            ' Blank lines are counted too and give an entry with an empty name.
            SharedState.CategoryCount = SharedState.CategoryCount + 1
            If SharedState.CategoryCount > UBound(SharedState.Categories) Then ReDim Preserve SharedState.Categories(SharedState.CategoryCount)
            s = sr.ReadLine()
            ss = Split(s, ",")
            j = UBound(ss)
            For k As Integer = 0 To j
                ti = ss(k)
                ti = Trim(ti)

                Select Case k
                    Case 0
                        SharedState.Categories(SharedState.CategoryCount).Name = ti
                    Case 1
                        SharedState.Categories(SharedState.CategoryCount).DataFileName = ti
                    Case 2
                        SharedState.Categories(SharedState.CategoryCount).SavedRow = ti

                End Select

            Next k
            ti = ss(0)
        Loop
        sr.Close()
        ' Cuts the array to CategoryCount, keeping the unused index 0.
        ReDim Preserve SharedState.Categories(SharedState.CategoryCount)      '項目を格納
        For i = 1 To SharedState.CategoryCount
            ti = SharedState.Categories(i).Name

            categoryList.Items.Add(ti)
        Next i
        categoryCountLabel.Text = SharedState.CategoryCount.ToString & " 種類"

    End Sub

#End Region

    Private Sub DispatchByCode()
        Dim m As String
        m = SharedState.HeadMark
        ' Exact, case-sensitive match. The half-width ﾛ codes must match as written. Any other
        ' code draws nothing.
        Select Case m
            Case "C"
                Call DrawLipChannel()
            Case "K["
                Call DrawLightChannel()
            Case "H", "SH", "HB", "BH"
                Call DrawHSection()
            Case "ﾛ", "ﾛ_JFE", "ﾛ_J_BCR", "ﾛ_J_BCP"
                Call DrawSquareTube()
            Case "FB"
                Call DrawFlatBar()
            Case "SGP", "STK"
                Call DrawPipe()
            Case "RB"
                Call DrawRoundBar()
            Case "L"
                Call DrawAngle()
            Case "I"
                Call DrawISection()
            Case "["
                Call DrawChannel()

        End Select

    End Sub

    Private Sub UpdateStatusText()
        Dim j, pp, pj As String
        ' Str puts a leading space before non-negative numbers, so Trim is needed. Example: index
        ' 2 and EntryCount 9 give "3/10". No selection shows "0".
        j = Trim(Str(SharedState.EntryCount + 1))
        pp = Trim(Str(sectionList.SelectedIndex + 1))
        pj = pp & "/" & j
        sectionNumberLabel.Text = pj
    End Sub
    ''' <summary>
    ''' Ｗa, Ｗb の長方形の四点の設定
    ''' </summary>
    ''' <param name="w"></param>
    ''' <param name="theta"> Ｗa と Ｗb のｘ軸からの角度</param>
    ''' <param name="r">ラベル交点</param>
    ''' <param name="h"></param>
    ''' <remarks></remarks>
    Public Sub BuildPointTable(ByVal w As Object, ByVal theta As Object, ByVal r As Object, ByVal h As Object)
        Dim i As Integer
        ' The Object arguments are evaluated late-bound at run time, so non-numeric values fail
        ' only when this runs.
        Dim h2 As Single = h / 2
        '前方上部点
        i = 0
        SharedState.DrawingPoints(i).PreviewX = -r * w + h2
        SharedState.DrawingPoints(i).PreviewY = theta * w + h2
        SharedState.DrawingPoints(i).ExportX = r
        SharedState.DrawingPoints(i).ExportY = -theta

        i = 1

        SharedState.DrawingPoints(i).PreviewX = h2
        SharedState.DrawingPoints(i).PreviewY = theta * w + h2
        SharedState.DrawingPoints(i).ExportX = 0.0
        SharedState.DrawingPoints(i).ExportY = -theta

        i = 2      '後上部点

        SharedState.DrawingPoints(i).PreviewX = r * w + h2
        SharedState.DrawingPoints(i).PreviewY = theta * w + h2
        SharedState.DrawingPoints(i).ExportX = -r
        SharedState.DrawingPoints(i).ExportY = -theta

        i = 3      '前下部点

        SharedState.DrawingPoints(i).PreviewX = -r * w + h2
        SharedState.DrawingPoints(i).PreviewY = h2
        SharedState.DrawingPoints(i).ExportX = r
        SharedState.DrawingPoints(i).ExportY = 0

        i = 4      '後下部点

        SharedState.DrawingPoints(i).PreviewX = h2
        SharedState.DrawingPoints(i).PreviewY = h2
        SharedState.DrawingPoints(i).ExportX = 0.0
        SharedState.DrawingPoints(i).ExportY = 0

        i = 5      '後最上部点

        SharedState.DrawingPoints(i).PreviewX = r * w + h2
        SharedState.DrawingPoints(i).PreviewY = h2
        SharedState.DrawingPoints(i).ExportX = -r
        SharedState.DrawingPoints(i).ExportY = 0

        i = 6      '前左上部点

        SharedState.DrawingPoints(i).PreviewX = -r * w + h2
        SharedState.DrawingPoints(i).PreviewY = -theta * w + h2
        SharedState.DrawingPoints(i).ExportX = r
        SharedState.DrawingPoints(i).ExportY = theta

        i = 7      '後左上部点

        SharedState.DrawingPoints(i).PreviewX = h2
        SharedState.DrawingPoints(i).PreviewY = -theta * w + h2
        SharedState.DrawingPoints(i).ExportX = 0.0
        SharedState.DrawingPoints(i).ExportY = theta

        i = 8      '後左最上部点

        SharedState.DrawingPoints(i).PreviewX = r * w + h2
        SharedState.DrawingPoints(i).PreviewY = -theta * w + h2
        SharedState.DrawingPoints(i).ExportX = -r
        SharedState.DrawingPoints(i).ExportY = theta

    End Sub
End Class
