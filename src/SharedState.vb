' Holds the program-wide state as public module fields shared with the form code, plus a renderer
' that turns the current entity in those fields into screen drawing or export text. Callers fill
' StartX..EndY or the Arc fields, EntityKind and LineLabel, and set DrawMode before each call to
' RenderCurrentEntity. With DrawMode "VB2010" it draws on Canvas with CurrentPen; with "jww図面" it
' writes lines to the file number in FileNumber. ExportCount counts export calls, so the line-type
' and colour headers go out once at the start unless centre lines write them. Record arrays such
' as Categories are used from index 1.
Imports System.Math

Module SharedState
    Public DataFolder As String = ""
    Public SettingsFolder As String = ""
    Public CatalogueFolder As String = ""
    Public InstallFolder As String
    Public DataFilePath As String
    Public DrawMode As String = ""
    Public HeadMark As String = ""
    Public Scale As Single = 0.0
    Public StartupStatus As String = "起動途中"
    Public OriginX As Integer
    Public OriginY As Integer
    Public PaintFlag As Integer
    Public OrderEditState As String = ""
    Public LeftRightState As String
    Public UpDownState As String
    Public InvertMode As String
    Public ReturnMode As String
    Public LastAction As String
    Public ExportCount As Integer
    Public CategoryCount As Integer
    Public OrderIndex As Integer
    Public OrderedCategoryCount As Integer
    ''' <summary>
    ''' One line of the category file. All three fields are Strings, so PadField can pad SavedRow as
    ''' text.
    ''' </summary>
    Public Structure PartRecord
        Public Name As String
        Public DataFileName As String
        Public SavedRow As String
    End Structure
    ''' <summary>
    ''' Used from 1 to CategoryCount; element 0 is never written to the file.
    ''' </summary>
    Public Categories() As PartRecord
    ''' <summary>
    ''' Holds the pending order; it is copied into Categories only when the reorder is confirmed.
    ''' </summary>
    Public OrderedCategories() As PartRecord
    Public CategorySwap() As PartRecord
    Public Structure DrawingPoint
        Public PreviewX As Single
        Public PreviewY As Single
        Public ExportX As Single
        Public ExportY As Single
    End Structure
    ''' <summary>
    ''' Declared with an upper bound of 8, so indices 0 through 8 hold nine points.
    ''' </summary>
    Public DrawingPoints(8) As DrawingPoint
    Public MarkerSize As Single
    Public PointIndex As Integer
    Public OffsetX As Single
    Public OffsetY As Single
    Public EntryCount As Integer
    Public Structure DrawingEntry
        Public KindName As String
        Public Mark As String
        Public Size As String
        Public Weight As Single
        Public SortKey As String
        Public WeightUnit As String
        Public FilletRadius As Single
        Public EdgeRadius As Single
        Public FlangeThickness As Single
    End Structure
    Public Entries() As DrawingEntry
    Public BhEntries() As DrawingEntry
    Public BhLastIndex As Integer
    Public BhIndex As Integer
    Public CategoryNumber As Integer
    Public SectionNumber As Integer
    Public TempLines() As String
    Public TempLineCount As Short
    Public ReservedHandle As Object
    ''' <summary>
    ''' Holds the file number that RenderCurrentEntity writes to in export mode; it must refer to a
    ''' file opened for output before the first export call.
    ''' </summary>
    Public FileNumber As Object
    ''' <summary>
    ''' Added, together with OffsetX and OffsetY, to every exported coordinate; these values play no
    ''' part in on-screen drawing.
    ''' </summary>
    Public PickedX As Double
    Public PickedY As Double
    Public ReservedValue As Object
    Public ChosenLineColor As String
    Public CenterLinePresence As String
    Public ChosenLineType As String
    Public ProjectOwner As String
    Public LineAttributeSource As String
    Public ReservedObject As Object
    Public SheetName As String
    Public VersionText As String
    Public SheetNote As String
    Public SheetTitle As String
    Public LineLabel As String
    Public LineLabels() As String
    Public CenterLineType As String
    Public TitleText As String = ""
    Public JwwLineColor As String = ""
    Public ShapeLineType As String = ""
    Public ColorCode As String = ""
    ''' <summary>
    ''' Set from PaintEventArgs in OnPaintPreview and used by RenderCurrentEntity in "VB2010" mode,
    ''' so it is usable only while that Paint handler runs.
    ''' </summary>
    Public Canvas As System.Drawing.Graphics
    Public CurrentPen As System.Drawing.Pen
    ''' <summary>
    ''' Kept separate from Canvas; the settings picture draws with it directly.
    ''' </summary>
    Public PaintGraphics As System.Drawing.Graphics
    Public Counter As Integer
    ''' <summary>
    ''' Endpoints of the current line in local units, with the origin at the picture centre.
    ''' RenderCurrentEntity draws them unchanged on screen and shifts them for export.
    ''' </summary>
    Public StartX As Single
    Public EndX As Single
    Public StartY As Single
    Public EndY As Single
    Public SizeText As String
    Public FooterText As String
    Public EntityKind As String
    Public PaperName As String
    Public CenterLineMode As String
    ''' <summary>
    ''' The arc fields are read two ways. On screen, ArcCenterX/Y are the bounding box's corner,
    ''' ArcRadius is its width and height, and ArcEndAngle is the sweep. For export, the same fields
    ''' are written as centre, radius and end angle.
    ''' </summary>
    Public ArcRadius As Double
    Public ArcCenterX As Double
    Public ArcCenterY As Double
    Public ArcStartAngle As Double
    Public ArcEndAngle As Double
    Public ReservedDoubleC As Double
    Public ReservedDoubleD As Double
    Public ReservedDoubleE As Double
    Public ReservedDoubleF As Double
    Public ReservedDoubleG As Double
    Public DrawingScale As Double
    Public UpDownMode As String
    Public LeftRightMode As String
    Public BackColor As Color
    ''' <summary>
    ''' These colours, along with NormalLineColor and PointColor, set the pens for the settings
    ''' picture's centre lines, outline and circle.
    ''' </summary>
    Public CenterLineColor As Color
    Public NormalLineColor As Color
    Public PointColor As Color
    Public LineWidth As Single
End Module

Module EntityRenderer
    ''' <summary>
    ''' Renders one entity from the shared fields. Callers set DrawMode, EntityKind and the
    ''' coordinates, plus CurrentPen for screen drawing or LineLabel for exported lines. Any
    ''' DrawMode, EntityKind or LineLabel not matched below reaches Stop.
    ''' </summary>
    Public Sub RenderCurrentEntity()
        ' The Double arc fields are narrowed to Single for DrawArc.
        Dim arcX, arcY, arcSize, arcEnd, arcStart As Single
        Dim x2 As Double
        Dim sx2 As String
        Dim x1 As Double
        Dim sx1 As String
        Dim y2 As Double
        Dim sy2 As String
        Dim y1 As Double
        Dim sy1, lineText, sRadius, sEnd, sStart As String
        Select Case DrawMode
            Case "VB2010"
                Select Case EntityKind
                    Case "直線"
                        ' No offset is added here; placement comes from the Canvas.Transform set
                        ' by the paint handler.
                        Canvas.DrawLine(CurrentPen, StartX, StartY, EndX, EndY)
                    Case "円弧"
                        arcX = ArcCenterX
                        arcY = ArcCenterY
                        arcSize = ArcRadius
                        arcStart = ArcStartAngle
                        arcEnd = ArcEndAngle
                        Canvas.DrawArc(CurrentPen, arcX, arcY, arcSize, arcSize, arcStart, arcEnd)
                    Case Else
                        Stop
                End Select
            Case "jww図面"
                ' Incremented before any check, so the first export call sees 1. ExportCount must
                ' be 0 before an export starts for the one-time "lt"/"lc" header to be written.
                ExportCount = ExportCount + 1
                PaintFlag = PaintFlag
                Select Case EntityKind
                    Case "直線"
                        ' Local coordinates are shifted by PickedX and OffsetX. For example,
                        ' PickedX 100, StartX -85 and OffsetX 10 give 25.
                        x1 = PickedX + StartX + OffsetX
                        y1 = PickedY + StartY + OffsetY
                        x2 = PickedX + EndX + OffsetX
                        y2 = PickedY + EndY + OffsetY
                        ' Str always uses a period as the decimal separator and adds a leading
                        ' space for non-negative values, which Trim removes: 25 becomes " 25" and
                        ' then "25", while -7.5 stays "-7.5".
                        sx1 = Trim(Str(x1))
                        sy1 = Trim(Str(y1))
                        sx2 = Trim(Str(x2))
                        sy2 = Trim(Str(y2))
                        lineText = sx1 + "   " + sy1 + "   " + sx2 + "   " + sy2
                        ' Traced for the order centre 1, centre 2, then normal lines. When
                        ' CenterLineMode is "作図する", exports 1 and 2 write the centre-type header,
                        ' both centre lines and then the shape header, and later normal lines add
                        ' only coordinates. Otherwise export 1 writes only the shape header, the
                        ' second centre line writes nothing, and neither centre line's coordinates
                        ' are written.
                        Select Case LineLabel
                            Case "中心線の1本目"
                                If CenterLineMode = "作図する" Then
                                    ' The first centre line writes its line type and colour before
                                    ' its coordinates.
                                    PrintLine(FileNumber, "lt" + CenterLineType)
                                    PrintLine(FileNumber, "lc" + ColorCode)
                                    PrintLine(FileNumber, lineText)
                                    PaintFlag = PaintFlag
                                ElseIf ExportCount = 1 Then
                                    PrintLine(FileNumber, "lt" + ShapeLineType)
                                    PrintLine(FileNumber, "lc" + ColorCode)
                                    PaintFlag = PaintFlag
                                End If
                            Case "中心線の2本目"
                                If CenterLineMode = "作図する" Then
                                    ' The second centre line writes its coordinates and then
                                    ' switches to ShapeLineType, so the lines that follow are
                                    ' drawn in it. Reordering these calls gives lines the wrong
                                    ' line type.
                                    PrintLine(FileNumber, lineText)
                                    PrintLine(FileNumber, "lt" + ShapeLineType)
                                    PrintLine(FileNumber, "lc" + ColorCode)
                                    PaintFlag = PaintFlag
                                ElseIf ExportCount = 1 Then
                                    PrintLine(FileNumber, "lt" + ShapeLineType)
                                    PrintLine(FileNumber, "lc" + ColorCode)
                                    PaintFlag = PaintFlag
                                End If
                            Case "普通の線"
                                If ExportCount = 1 Then
                                    PrintLine(FileNumber, "lt" + ShapeLineType)
                                    PrintLine(FileNumber, "lc" + ColorCode)
                                    PaintFlag = PaintFlag
                                End If
                                PrintLine(FileNumber, lineText)
                            Case Else
                                Stop
                        End Select
                    Case "円弧"
                        ' Writes the header only when an arc is the first entity exported;
                        ' otherwise the earlier header stays in force.
                        If ExportCount = 1 Then
                            PrintLine(FileNumber, "lt" + ShapeLineType)
                            PrintLine(FileNumber, "lc" + ColorCode)
                            PaintFlag = PaintFlag
                        End If
                        ' Like lines, arcs are shifted by PickedX/Y and OffsetX/Y; the radius and
                        ' angles are written as stored.
                        x1 = PickedX + ArcCenterX + OffsetX
                        y1 = PickedY + ArcCenterY + OffsetY
                        sx1 = Trim(Str(x1))
                        sy1 = Trim(Str(y1))
                        sRadius = Trim(Str(ArcRadius))
                        sStart = Trim(Str(ArcStartAngle))
                        sEnd = Trim(Str(ArcEndAngle))
                        ' Builds, for example, "ci   0   0   7.5   0   360   0     0". The arc is
                        ' shifted by the same PickedX and OffsetX as lines.
                        lineText = "ci   " + sx1 + "   " + sy1 + "   "
                        lineText = lineText + sRadius + "   " + sStart + "   " + sEnd + "   "
                        ' Ends every circle record with the fixed text "0     0".
                        lineText = lineText & "0     0"
                        PrintLine(FileNumber, lineText)
                    Case Else
                        Stop
                End Select
            Case Else
                Stop
        End Select
    End Sub
End Module
