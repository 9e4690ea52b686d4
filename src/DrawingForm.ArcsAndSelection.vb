' Draws the flange corner arcs of a section preview, loads the part catalogue for the chosen
' category, turns a temporary point file into its output form, and shuts the program down. Callers
' put an arc's center, radius and angles into SharedState, then call DrawTaperedCornerArc or
' DrawCornerArc. These change those same fields in place according to DrawMode and the start
' angle, then pass them to EntityRenderer.RenderCurrentEntity, so every field must be set again
' before each call. OnCategorySelected reloads SharedState.Entries through LoadPartFile and
' restores the row that OnPartItemChanged saved in Categories.
Imports System.IO
Imports System.Text
Partial Public Class DrawingForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the four flange corner arcs. Every coordinate is scaled by DrawingScale. The
    ''' arguments are late-bound Objects, so they must convert to numbers.
    ''' </summary>
    Private Sub DrawFlangeArcs(ByVal webThickness As Object, ByVal halfHeight As Object, ByVal halfWidth As Object, ByVal filletRadius As Object, ByVal edgeRadius As Object, ByVal flangeThickness As Object, ByVal innerStep As Object, ByVal outerStep As Object, ByVal outerDepth As Object, ByVal innerDepth As Object)

        '線1
        SharedState.EntityKind = "円弧"

        ' This point is a corner, not the arc center. DrawTaperedCornerArc moves it by the
        ' radius in a direction set by the start angle.
        SharedState.ArcCenterX = (SharedState.OriginX - halfWidth + webThickness) * SharedState.DrawingScale
        ' Both Y terms are offsets from the lower edge, OriginY - halfHeight, and the X offset
        ' runs from the left edge inward by webThickness.
        SharedState.ArcCenterY = (SharedState.OriginY - halfHeight + flangeThickness + outerDepth + outerStep - filletRadius) * SharedState.DrawingScale

        ' The radius is doubled on purpose, because DrawTaperedCornerArc halves it again in jww
        ' mode.
        SharedState.ArcRadius = filletRadius * 2 * SharedState.DrawingScale
        ' Start angle 180 falls in DrawTaperedCornerArc's 155–205 band. In jww mode that moves the
        ' point +r in X and Y and sets the end angle to 180 + (90 - LineWidth), which replaces the
        ' value on the next line. In VB2010 mode that band moves nothing, and the end angle set
        ' here is kept.
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90 - SharedState.LineWidth

        ' EntityKind is not set again before the next arc, so it keeps the value set above.
        DrawTaperedCornerArc()
        '線2
        SharedState.ArcCenterX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        ' Start angle 0 falls in the 0–25 band. For example, edgeRadius 5 with DrawingScale 1
        ' gives 10 on the next line, then 5 in jww mode, so the point moves 5 left and 5 down and
        ' the end angle stays 90 - LineWidth.
        SharedState.ArcCenterY = (SharedState.OriginY - halfHeight + flangeThickness - innerDepth - innerStep + edgeRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 90 - SharedState.LineWidth

        DrawTaperedCornerArc()
        '線3
        SharedState.EntityKind = "円弧"

        SharedState.ArcCenterX = (SharedState.OriginX - halfWidth + webThickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - flangeThickness - outerDepth - outerStep + filletRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = filletRadius * 2 * SharedState.DrawingScale
        ' While LineWidth stays within ±25, this start angle is in the 65–115 band. jww mode then
        ' replaces the 82 with 180 and moves the point +r in X and -r in Y. VB2010 mode moves only
        ' Y, down by the doubled radius, and keeps the 82.
        SharedState.ArcStartAngle = 90 + SharedState.LineWidth
        SharedState.ArcEndAngle = 82

        DrawTaperedCornerArc()

        '線4
        SharedState.ArcCenterX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - flangeThickness + innerDepth + innerStep - edgeRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        ' While LineWidth stays within ±25, this start angle is in the 245–295 band. jww mode sets
        ' the end angle to 0 and moves the point -r in X and +r in Y. VB2010 mode moves only X,
        ' left by the doubled radius.
        SharedState.ArcStartAngle = 270 + SharedState.LineWidth
        SharedState.ArcEndAngle = 82

        DrawTaperedCornerArc()

    End Sub

    ''' <summary>
    ''' Takes the same arguments as DrawFlangeArcs. Each arc gets the start angle whose band moves
    ''' the point the opposite way in X. For example, the first arc here uses 270 + LineWidth, which
    ''' in jww mode moves -r in X and +r in Y, while the first arc of DrawFlangeArcs uses 180, which
    ''' moves +r in both.
    ''' </summary>
    Private Sub DrawFlippedFlangeArcs(ByVal webThickness As Object, ByVal halfHeight As Object, ByVal halfWidth As Object, ByVal filletRadius As Object, ByVal edgeRadius As Object, ByVal flangeThickness As Object, ByVal innerStep As Object, ByVal outerStep As Object, ByVal outerDepth As Object, ByVal innerDepth As Object)

        '線1
        SharedState.EntityKind = "円弧"

        ' This mirrors DrawFlangeArcs about OriginX: halfWidth and webThickness change sign, and the
        ' start angles swap sides to match.
        SharedState.ArcCenterX = (SharedState.OriginX + halfWidth - webThickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - halfHeight + flangeThickness + outerDepth + outerStep - filletRadius) * SharedState.DrawingScale

        SharedState.ArcRadius = filletRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 270 + SharedState.LineWidth
        SharedState.ArcEndAngle = 82
        DrawTaperedCornerArc()
        '線2
        SharedState.ArcCenterX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - halfHeight + flangeThickness - innerDepth - innerStep + edgeRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90 + SharedState.LineWidth
        SharedState.ArcEndAngle = 82

        DrawTaperedCornerArc()
        '線3
        SharedState.EntityKind = "円弧"

        SharedState.ArcCenterX = (SharedState.OriginX + halfWidth - webThickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - flangeThickness - outerDepth - outerStep + filletRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = filletRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 90 - SharedState.LineWidth

        DrawTaperedCornerArc()

        '線4
        SharedState.ArcCenterX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - flangeThickness + innerDepth + innerStep - edgeRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90 - SharedState.LineWidth

        DrawTaperedCornerArc()

    End Sub

    ''' <summary>
    ''' Renders the entity already set up in SharedState. Only head marks "C", "K[" and "[" can be
    ''' mirrored. The listed marks render unchanged, and any other mark reaches Stop before
    ''' rendering.
    ''' </summary>
    Private Sub ApplyHeadMirror()

        Select Case SharedState.HeadMark
            Case "C", "K[", "["
                If SharedState.LeftRightMode = "反転" Then
                    ' Negating mirrors the line about X = 0, not about OriginX.
                    SharedState.StartX = SharedState.StartX * -1
                    SharedState.EndX = SharedState.EndX * -1
                End If
            Case "H", "SH", "HB", "ﾛ", "ﾛ_JFE", "ﾛ_J_BCR", "ﾛ_J_BCP", "FB", "SGP", "STK", "RB", "I", "BH", "L"

            Case Else
                Stop
        End Select
        EntityRenderer.RenderCurrentEntity()

    End Sub


    ''' <summary>
    ''' Uses the same dispatch as DrawTaperedCornerArc, with bands of ±10 degrees. A start angle
    ''' between bands, such as 45, leaves the point and end angle unchanged. Any DrawMode other than
    ''' the two listed reaches Stop.
    ''' </summary>
    Private Sub DrawCornerArc()
        Select Case SharedState.DrawMode
            Case "jww図面"
                SharedState.ArcRadius = SharedState.ArcRadius / 2
                ' These bands are only 10 degrees either side, narrower than in
                ' DrawTaperedCornerArc. When one matches in jww mode, the end angle becomes the
                ' next quarter.
                Select Case SharedState.ArcStartAngle
                    ' For example, start angle 5 with ArcRadius 16 becomes radius 8. The point
                    ' moves 8 left and 8 down, and the end angle becomes 90 even if the caller set
                    ' 360.
                    Case 0 To 10, 350 To 360


                        SharedState.ArcCenterX = SharedState.ArcCenterX - SharedState.ArcRadius
                        SharedState.ArcCenterY = SharedState.ArcCenterY - SharedState.ArcRadius
                        SharedState.ArcEndAngle = 90
                    Case 80 To 100
                        SharedState.ArcCenterX = SharedState.ArcCenterX + SharedState.ArcRadius
                        SharedState.ArcCenterY = SharedState.ArcCenterY - SharedState.ArcRadius
                        SharedState.ArcEndAngle = 180
                    Case 170 To 190
                        SharedState.ArcCenterX = SharedState.ArcCenterX + SharedState.ArcRadius
                        SharedState.ArcCenterY = SharedState.ArcCenterY + SharedState.ArcRadius
                        SharedState.ArcEndAngle = 270
                    Case 260 To 280
                        SharedState.ArcCenterX = SharedState.ArcCenterX - SharedState.ArcRadius
                        SharedState.ArcCenterY = SharedState.ArcCenterY + SharedState.ArcRadius
                        SharedState.ArcEndAngle = 0


                End Select
            ' VB2010 mode keeps the full radius and never changes the end angle. Only the shift
            ' differs by band: both axes for 0, Y only for 90, none for 180, and X only for 270.
            Case "VB2010"
                Select Case SharedState.ArcStartAngle
                    Case 0 To 10, 350 To 360
                        SharedState.ArcCenterX = SharedState.ArcCenterX - SharedState.ArcRadius
                        SharedState.ArcCenterY = SharedState.ArcCenterY - SharedState.ArcRadius


                    Case 80 To 100
                        SharedState.ArcCenterY = SharedState.ArcCenterY - SharedState.ArcRadius

                    Case 170 To 190


                    Case 260 To 280
                        SharedState.ArcCenterX = SharedState.ArcCenterX - SharedState.ArcRadius

                End Select

            Case Else
                Stop
        End Select
        EntityRenderer.RenderCurrentEntity()



    End Sub
    ''' <summary>
    ''' Reads DrawMode, ArcStartAngle, ArcRadius, ArcCenterX/Y and LineWidth, rewrites them in
    ''' place, then renders. Its bands are ±25 degrees around each quarter, so a start angle such as
    ''' 30–64 leaves the point and end angle as the caller set them.
    ''' </summary>
    Private Sub DrawTaperedCornerArc()
        Select Case SharedState.DrawMode
            Case "jww図面"
                ' Callers pass the radius doubled, so jww mode halves it back while VB2010 mode
                ' keeps the doubled value. For example, filletRadius 8 with DrawingScale 1 gives
                ' 16, then 8 here, and a start angle of 0 moves the point 8 left and 8 down.
                SharedState.ArcRadius = SharedState.ArcRadius / 2
                Dim ながさ As Integer

                Select Case SharedState.ArcStartAngle
                    ' Unlike DrawCornerArc, this band leaves the end angle as the caller set it.
                    Case 0 To 25, 335 To 360
                        SharedState.ArcCenterX = SharedState.ArcCenterX - SharedState.ArcRadius
                        SharedState.ArcCenterY = SharedState.ArcCenterY - SharedState.ArcRadius
                    Case 65 To 115
                        SharedState.ArcCenterX = SharedState.ArcCenterX + SharedState.ArcRadius
                        SharedState.ArcCenterY = SharedState.ArcCenterY - SharedState.ArcRadius

                        SharedState.ArcEndAngle = 180
                    Case 155 To 205
                        SharedState.ArcCenterX = SharedState.ArcCenterX + SharedState.ArcRadius
                        SharedState.ArcCenterY = SharedState.ArcCenterY + SharedState.ArcRadius
                        ' For example, start angle 180 with LineWidth 2 gives an end angle of 268.
                        SharedState.ArcEndAngle = SharedState.ArcStartAngle + (90 - SharedState.LineWidth)
                        ながさ = ながさ

                    Case 245 To 295
                        SharedState.ArcCenterX = SharedState.ArcCenterX - SharedState.ArcRadius
                        SharedState.ArcCenterY = SharedState.ArcCenterY + SharedState.ArcRadius
                        SharedState.ArcEndAngle = 0


                End Select
            ' Shifts here use the doubled radius the callers pass, because this mode does not
            ' halve it.
            Case "VB2010"
                Select Case SharedState.ArcStartAngle
                    Case 0 To 25, 335 To 360
                        SharedState.ArcCenterX = SharedState.ArcCenterX - SharedState.ArcRadius
                        SharedState.ArcCenterY = SharedState.ArcCenterY - SharedState.ArcRadius
                    Case 65 To 115
                        SharedState.ArcCenterY = SharedState.ArcCenterY - SharedState.ArcRadius

                    Case 155 To 205


                    Case 245 To 295
                        SharedState.ArcCenterX = SharedState.ArcCenterX - SharedState.ArcRadius

                End Select

            Case Else
                Stop
        End Select
        EntityRenderer.RenderCurrentEntity()


    End Sub

    ''' <summary>
    ''' Reads every line of JWC_TEMP_Copy.txt into TempLines and testList. It then writes them to
    ''' JWC_TEMP.txt, leaving out lines that begin with "hq", and takes PickedX/PickedY from lines
    ''' that begin with "hp1". With several hp1 lines, the last one wins.
    ''' </summary>
    Private Sub ExportFilteredTempFile()

        Dim lineText As String
        Dim xText As String
        Dim yText As String
        Dim headText As String
        Dim inFile As Object
        Dim jn As Integer
        Dim moc As Object
        Dim wxh As String
        Dim c1 As Integer
        Dim s1 As String
        Dim rowText As String
        Dim joined As String
        Dim i As Object
        Dim hm As Integer = 300
        ' TempLines is read from index 1 and has room for 300 lines, grown by one for each line past
        ' them.
        ReDim SharedState.TempLines(hm)
        Dim a1 As String
        Dim a2 As String
        Dim c2 As Object
        wxh = My.Application.Info.DirectoryPath & "\JWC_TEMP_Copy.txt"
        inFile = FreeFile()

        FileOpen(inFile, wxh, OpenMode.Input)
        SharedState.TempLineCount = 0
        While Not EOF(inFile) ' loop until end of file.
            s1 = LineInput(inFile)
            lineText = s1 & vbCrLf
            testList.Items.Add(lineText)
            SharedState.TempLineCount = SharedState.TempLineCount + 1
            If SharedState.TempLineCount > UBound(SharedState.TempLines) Then ReDim Preserve SharedState.TempLines(SharedState.TempLineCount)
            SharedState.TempLines(SharedState.TempLineCount) = s1

        End While
        FileClose(inFile)

        ' Resizes TempLines to exactly TempLineCount, shrinking it when there were fewer than 300
        ' lines, so UBound matches the count and index 0 stays unused.
        ReDim Preserve SharedState.TempLines(SharedState.TempLineCount)
        c1 = 0 'jwc用テキストオープン
        wxh = "JWC_TEMP.txt"
        SharedState.FileNumber = FreeFile()
        FileOpen(SharedState.FileNumber, wxh, OpenMode.Output)


        rowText = ""
        a2 = ""
        joined = ""
        For i = 1 To SharedState.TempLineCount
            rowText = SharedState.TempLines(i)
            ' Mid on a line shorter than two characters returns a shorter string, so empty and
            ' one-character lines are still written. hp1 lines are written too.
            If Mid(rowText, 1, 2) <> "hq" Then
                PrintLine(SharedState.FileNumber, rowText)
            End If

            If Mid(rowText, 1, 3) = "hp1" Then
                jn = Len(rowText)
                joined = ""

                ' Runs of spaces collapse to one so that Split yields head, X and Y. For example,
                ' "hp1   12.5  -3" becomes "hp1 12.5 -3", giving PickedX 12.5 and PickedY -3.
                For k2 = 1 To jn
                    a1 = Mid(rowText, k2, 1)
                    Select Case a1
                        Case " "

                            If a2 = " " Then
                            Else
                                joined = joined & a1
                            End If
                            a2 = a1
                        Case Else
                            joined = joined & a1
                            a2 = a1


                    End Select

                Next k2


                ' An hp1 line needs at least a head and two more fields; fewer would make moc(1)
                ' or moc(2) throw.
                moc = Split(joined, " ")
                headText = moc(0)
                xText = moc(1)
                yText = moc(2)


                ' Val reads only the leading numeric part of the text, and gives 0 when there is
                ' none.
                SharedState.PickedX = Val(xText)
                SharedState.PickedY = Val(yText)
                c2 = UBound(moc)

            End If


        Next i
        FileClose(SharedState.FileNumber)


        SharedState.FileNumber = FreeFile()

        FileOpen(SharedState.FileNumber, wxh, OpenMode.Append)
        FileClose(SharedState.FileNumber)


    End Sub

    ''' <summary>
    ''' itemIndex starts at 0, and LoadPartFile sets it through ByRef to the category's saved row.
    ''' While StartupStatus is "起動途中", the handler only loads. Once it is "起動完了", setting
    ''' sectionList.SelectedIndex raises OnPartItemChanged, which redraws.
    ''' </summary>
    Private Sub OnCategorySelected(sender As System.Object, e As System.EventArgs) Handles categoryList.SelectedIndexChanged

        Dim itemIndex As Short
        LoadPartFile(itemIndex)

        Select Case SharedState.StartupStatus

            Case "起動途中"

            Case "起動完了"

                ' For example, a saved row of "3" gives itemIndex 3 and selects list index 2, the
                ' third entry. A saved row of 0 selects the first entry.
                If itemIndex < 1 Then
                    sectionList.SelectedIndex = 0
                Else
                    sectionList.SelectedIndex = itemIndex - 1
                End If
                SharedState.PaintFlag = SharedState.PaintFlag

        End Select

    End Sub


    ''' <summary>
    ''' Reads the selected category's data file as Shift_JIS, one comma-separated row per entry.
    ''' Fields 0–8 fill an Entries row, and any later fields are ignored. A row with fewer fields
    ''' leaves the remaining members at their defaults. The file then fills sectionList, and the
    ''' category's SavedRow is returned through sss.
    ''' </summary>
    Private Sub LoadPartFile(ByRef sss As Object)
        Dim path As String
        Dim field As String
        Dim moc2(10) As String
        Dim j1 As Integer
        Dim index As Integer
        Dim fieldLength As Integer
        Dim l1 As Short
        Dim s2 As String

        Dim sr As StreamReader

        ' Categories and Entries are 1-based, and index 0 is not filled.
        l1 = categoryList.SelectedIndex + 1
        ' With no selection, SelectedIndex is -1, so l1 is 0 and points at the unfilled slot.
        SharedState.CategoryNumber = l1
        SharedState.HeadMark = SharedState.Categories(l1).Name
        headMarkLabel.Text = "今選択中の部材の頭ﾏｰｸ=" & SharedState.HeadMark

        'info_Fileのパス
        path = SharedState.CatalogueFolder & "\" & SharedState.Categories(l1).DataFileName

        sr = New StreamReader(path, System.Text.Encoding.GetEncoding("Shift_JIS"))
        SharedState.EntryCount = 500
        ' There is room for 500 rows, grown by one for each row past them; the array is trimmed
        ' to the real count after reading.
        ReDim SharedState.Entries(SharedState.EntryCount)
        SharedState.EntryCount = 0

        While Not sr.EndOfStream
            ' The count rises before each read, so rows land at indices 1 to EntryCount.
            SharedState.EntryCount = SharedState.EntryCount + 1
            If SharedState.EntryCount > UBound(SharedState.Entries) Then ReDim Preserve SharedState.Entries(SharedState.EntryCount)
            s2 = sr.ReadLine
            moc2 = Split(s2, ",")
            j1 = UBound(moc2)
            For index = 0 To j1
                field = moc2(index)
                fieldLength = Len(field)
                ' This drops the first and last character of each field; a field shorter than two
                ' characters becomes empty. Split ignores quoting, so a comma inside a field
                ' splits it.
                field = Mid(field, 2, Math.Max(fieldLength - 2, 0))

                Select Case index
                    Case 0
                        SharedState.Entries(SharedState.EntryCount).KindName = field
                    Case 1
                        SharedState.Entries(SharedState.EntryCount).Mark = field
                    Case 2
                        SharedState.Entries(SharedState.EntryCount).Size = field
                    Case 3
                        ' Val turns an empty or non-numeric field into 0, and the same holds for
                        ' the other Val fields below.
                        SharedState.Entries(SharedState.EntryCount).Weight = Val(field)
                    Case 4
                        SharedState.Entries(SharedState.EntryCount).SortKey = field
                    Case 5
                        SharedState.Entries(SharedState.EntryCount).WeightUnit = field
                    Case 6
                        SharedState.Entries(SharedState.EntryCount).FilletRadius = Val(field)
                    Case 7
                        SharedState.Entries(SharedState.EntryCount).EdgeRadius = Val(field)
                    Case 8
                        SharedState.Entries(SharedState.EntryCount).FlangeThickness = Val(field)
                    Case Else

                End Select
            Next index


            field = moc2(0)

        End While
        sr.Close()
        ReDim Preserve SharedState.Entries(SharedState.EntryCount)
        sectionList.Items.Clear()

        For index = 1 To SharedState.EntryCount
            ' Items go in Entries order, so list index i - 1 shows Entries(i).
            field = SharedState.Entries(index).Mark & " " & SharedState.Entries(index).Size
            sectionList.Items.Add(field)
        Next index

        ' SavedRow is text. Because the caller passes a Short ByRef to an Object parameter, it is
        ' converted to Short when the call returns.
        sss = SharedState.Categories(l1).SavedRow


    End Sub

    Private Sub OnPartItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sectionList.SelectedIndexChanged
        Dim l1 As Short
        Dim l2 As Short


        l1 = categoryList.SelectedIndex + 1
        l2 = sectionList.SelectedIndex + 1


        ' The row is stored 1-based as text so OnCategorySelected can restore it after the part
        ' file is reloaded.
        SharedState.Categories(l1).SavedRow = CStr(l2)
        ' This number is 1-based, to match the Entries indices.
        SharedState.SectionNumber = sectionList.SelectedIndex + 1
        If SharedState.SectionNumber < 0 Then SharedState.SectionNumber = 1
        ' RTrim removes trailing spaces from the Size field.
        SharedState.SizeText = RTrim(SharedState.Entries(SharedState.SectionNumber).Size)


        UpdateStatusText()

        ' Refresh repaints previewPicture at once, which runs its Paint handling with the new
        ' SectionNumber and SizeText.
        RefreshCanvas()

    End Sub

    Private Sub RefreshCanvas()
        previewPicture.Refresh()
    End Sub

    ''' <summary>
    ''' Marks point PointIndex with a circle of radius MarkerSize at its preview coordinates. Start
    ''' angle 0 puts it in DrawCornerArc's 0 band. In jww mode the radius is halved, the center
    ''' moves left and down by that half, and the end angle becomes 90. In VB2010 mode the center
    ''' moves by the full MarkerSize and 360 is kept.
    ''' </summary>
    Private Sub DrawSelectedPoint()

        SharedState.EntityKind = "円弧"

        SharedState.ArcCenterX = SharedState.DrawingPoints(SharedState.PointIndex).PreviewX
        SharedState.ArcCenterY = SharedState.DrawingPoints(SharedState.PointIndex).PreviewY

        SharedState.ArcRadius = SharedState.MarkerSize
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 360

        ' The pen is set before DrawCornerArc, which renders the entity.
        SharedState.CurrentPen = New Pen(SharedState.PointColor, 1)
        DrawCornerArc()

    End Sub

    Private Sub SaveTextsAndExit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click

        ' The combo texts are copied before cleanup so that the exports in ExitApplication can
        ' read them.
        SharedState.ChosenLineType = lineTypeCombo.Text
        SharedState.ChosenLineColor = lineColorCombo.Text
        CleanupAndExit()

    End Sub
    Private Sub CleanupAndExit()
        ' Temp files are finalized before the exports and the final End.
        FinalizeTempFiles()
        ExitApplication()
    End Sub
    ''' <summary>
    ''' Runs both condition exports and the sub-master write, then disposes the form. End stops the
    ''' process at once, so nothing after this call in any caller runs.
    ''' </summary>
    Private Sub ExitApplication()
        ExportConditions()
        ExportConditionsTwo()
        WriteSubMasterFile()
        Dispose()
        End
    End Sub

End Class
