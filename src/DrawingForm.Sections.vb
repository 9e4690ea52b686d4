' Draws a steel-section preview by writing coordinates into SharedState and handing each entity to
' a drawing routine. Each Draw method splits SharedState.SizeText on "x" into numeric fields,
' picks DrawingScale from DrawMode, calls BuildPointTable, then emits two dash-dot centre lines
' followed by the outline. A straight segment is emitted by setting StartX, StartY, EndX and EndY
' and calling ApplyHeadMirror. A curve is emitted by setting the Arc fields and calling
' DrawCornerArc, or PrintArcLine for whole circles in the mode with scale 1. Fields left unchanged
' keep the previous entity's values, so the order of assignments and calls carries the geometry;
' all coordinates are built around a zero origin from the half-sizes hx1 (vertical) and hy1
' (horizontal), multiplied by DrawingScale.
Imports System.Drawing.Drawing2D

Partial Public Class DrawingForm
    Inherits Form

    ''' <summary>
    ''' Fields are sectionHeight x flangeWidth x lipLength x thickness. The left side runs the full
    ''' height and has rounded corners. The top and bottom edges have rounded ends at both sides. On
    ''' the right, two stubs of length lipLength leave the middle open.
    ''' </summary>
    Private Sub DrawLipChannel()
        Dim int_num As Integer
        Dim arrext(10) As String                                               '拡張データの分割用
        ' Split replaces the 11-element array, so its bounds follow the number of fields in
        ' SizeText. The separator is a lowercase "x" only. Reading an index past the last
        ' field throws IndexOutOfRangeException.
        arrext = Split(SharedState.SizeText, "x")                            '"x"を区切りに分割
        ' UBound gives the last index, not the field count, so "100x50x20x3.2" splits into four
        ' fields and gives 3.
        int_num = UBound(arrext)                                               '拡張データの数
        Dim lipLength, hx2, gug, thickness, hy2, flangeWidth, hy1, previewSize As Single
        ' Val reads only the leading number of the field and returns 0 for text that is not a
        ' number. With sectionHeight 0 the VB2010 scale divides by zero in Single arithmetic, which
        ' gives infinity instead of an exception.
        Dim sectionHeight As Single = Val(arrext(0))
        ' Three quarters of the preview height in pixels. The VB2010 scale fits sectionHeight, the
        ' vertical extent, into this height. The horizontal extent hy1 plays no part in the
        ' scale.
        previewSize = previewPicture.Height * 0.75
        Dim hx1 As Single
        Select Case SharedState.DrawMode                                       '縮尺
            Case "jww図面"
                ' Scale 1 keeps every coordinate in drawing units, so the output uses the SizeText
                ' numbers directly.
                SharedState.DrawingScale = 1
            Case "VB2010"
                ' Rounds the scale half-up to two decimals. Height 400 gives previewSize 300;
                ' sectionHeight 200 gives 1.5, and sectionHeight 350 gives 0.857 → 0.86. A
                ' sectionHeight more than 200 times previewSize rounds the scale to 0 and collapses
                ' every coordinate.
                SharedState.DrawingScale = Int(previewSize / sectionHeight * 100 + 0.5) / 100
            Case Else
                ' Reached for any DrawMode other than the two above. Stop breaks into the
                ' debugger, and if execution resumes, DrawingScale still holds the value from the
                ' previous drawing.
                Stop
        End Select
        ' With "100x50x20x3.2", flangeWidth 50, lipLength 20 and thickness 3.2 give hx1 50, hy1
        ' 25, hx2 4.8 and hy2 8, the numbers used in the examples below.
        flangeWidth = Val(arrext(1))
        lipLength = Val(arrext(2))
        thickness = Val(arrext(3))                                             '板厚
        ' hx1 is used on the Y axis and hy1 on the X axis, so sectionHeight sets the height and the
        ' second field sets the width.
        hx1 = sectionHeight / 2
        hy1 = flangeWidth / 2
        hx2 = 1.5 * thickness
        ' hy2 is always hx2 + thickness. Thickness 9 gives hx2 13.5 and hy2 22.5. The outer edges
        ' stop hy2 short of the outer corner, and the inner edges stop hx2 short of the inner
        ' corner, which sits thickness further in. Both sets of edges therefore end at the same
        ' coordinate, -hy1 + hy2.
        hy2 = 1.5 * thickness + thickness
        ' Every Draw method in this file sets MarkerSize to 15 at this point, just before
        ' BuildPointTable reads it.
        SharedState.MarkerSize = 15
        ' BuildPointTable receives the final scale and MarkerSize, so both must be set before
        ' this call.
        BuildPointTable(SharedState.DrawingScale, hx1, hy1, SharedState.MarkerSize)
        ' The origin is reset before any coordinate uses it. The negations below, such as EndY =
        ' StartY * -1, mirror about zero, so they match a mirror about the origin only while both
        ' stay 0.
        SharedState.OriginX = 0
        SharedState.OriginY = 0
        ' LineLabel stays set until it is reassigned, so each entity carries the label last
        ' written: one for each centre line, then the third for the whole outline.
        SharedState.LineLabel = "中心線の1本目"
        ' The centre lines overhang the outline by 5 drawing units at each end. The overhang
        ' is scaled with the part, so sectionHeight 200 gives a vertical centre line from -105 to
        ' 105 before scaling.
        gug = 5
        ' DashStyle is set on the pen after it is stored in CurrentPen, so the dash-dot style
        ' covers both centre lines until CurrentPen is replaced.
        SharedState.CurrentPen = New Pen(SharedState.CenterLineColor, 1)
        SharedState.EntityKind = "直線"
        SharedState.CurrentPen.DashStyle = DashStyle.DashDot
        SharedState.StartX = SharedState.OriginX
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1 - gug) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ' ApplyHeadMirror is called once per straight entity, after its coordinates are set. Later
        ' blocks overwrite only the coordinates that change, so moving or removing a block alters
        ' the entities that follow it.
        ApplyHeadMirror()
        SharedState.LineLabel = "中心線の2本目"
        ' The horizontal centre line uses hy1, so its length follows flangeWidth: flangeWidth 50
        ' gives x from -30 to 30 before scaling.
        SharedState.StartX = (SharedState.OriginX - hy1 - gug) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = SharedState.OriginY
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.LineLabel = "普通の線"
        ' A new Pen is made rather than recolouring the old one, so the outline gets the default
        ' solid DashStyle instead of inheriting DashDot.
        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
        SharedState.EntityKind = "直線"
        ' Left outer edge at x = -hy1, from y = hx1 - hy2 to its negation. hx1 50 and hy2 8 give
        ' 42 to -42, which leaves the gaps for the corner arcs.
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + hx1 - hy2) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        ' Only X changes, so the inner edge at -hy1 + thickness reuses the Y range of the outer
        ' edge just drawn.
        SharedState.StartX = (SharedState.OriginX - hy1 + thickness) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ApplyHeadMirror()
        ' Top outer edge at y = -hx1. EndX negates StartX, so with hy1 25 and hy2 8 it runs from
        ' -17 to 17 and leaves room for the upper right corner arcs.
        SharedState.StartX = (SharedState.OriginX - hy1 + hy2) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' Inner top edge: only Y moves inward by thickness, and the X range of the outer edge is
        ' kept.
        SharedState.StartY = (SharedState.OriginY - hx1 + thickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' Upper stub outer edge at x = hy1. It starts hy2 below the top, where the upper right arc
        ' ends. hx1 50, hy2 8 and lipLength 20 give y from -42 to -30.
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1 + hy2) * SharedState.DrawingScale
        ' lipLength is measured from the outer edge at y = -hx1. It must exceed hy2, or this
        ' stub runs back into the corner gap.
        SharedState.EndY = (SharedState.OriginY - hx1 + lipLength) * SharedState.DrawingScale
        ApplyHeadMirror()
        ' Inner stub edge: X shifts by thickness, and the Y range just set is kept.
        SharedState.StartX = (SharedState.OriginX + hy1 - thickness) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        ' Square cap closing the upper stub, joining the outer and inner edges over a width of
        ' thickness.
        SharedState.EndX = (SharedState.OriginX + hy1 - thickness) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - hx1 + lipLength) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' EntityKind switches to the arc kind before each group of DrawCornerArc calls and back to
        ' the line kind before the next straight edges.
        SharedState.EntityKind = "円弧"
        ' Top-left outer corner. The point is the outline corner (-hy1, -hx1), and ArcRadius is
        ' twice hy2, the gap the two outer edges leave there; hy2 8 at scale 1 gives 16.
        SharedState.ArcCenterX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.ArcRadius = hy2 * 2 * SharedState.DrawingScale
        ' Each corner pairs its point with a start angle: 180 for (-hy1, -hx1), 270 for (hy1,
        ' -hx1), 90 for (-hy1, hx1) and 0 for (hy1, hx1). ArcEndAngle stays 90 for all four, and a
        ' new corner must follow the same pairing.
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        ' Inner top-left corner at (-hy1 + thickness, -hx1 + thickness), sized by twice hx2, the
        ' gap the inner edges leave from that inner corner; hx2 4.8 gives 9.6.
        SharedState.ArcCenterX = (SharedState.OriginX - hy1 + thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1 + thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = hx2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        ' The upper-right corners join the top edges to the upper stubs at x = hy1, with the outer
        ' and inner sizes matching the left side.
        SharedState.ArcCenterX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.ArcRadius = hy2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 270
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX + hy1 - thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1 + thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = hx2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 270
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.EntityKind = "直線"
        ' Lower stub outer edge at x = hy1, from hx1 - hy2 up to hx1 - lipLength. With hx1 50, hy2
        ' 8 and lipLength 20, that is 42 to 30.
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + hx1 - hy2) * SharedState.DrawingScale
        ' The lower stubs mirror the upper ones about y = 0 and end at hx1 - lipLength.
        SharedState.EndY = (SharedState.OriginY + hx1 - lipLength) * SharedState.DrawingScale
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX + hy1 - thickness) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ApplyHeadMirror()
        ' Cap closing the lower stub at y = hx1 - lipLength, the same width as the upper cap.
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + hy1 - thickness) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + hx1 - lipLength) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' The bottom edges repeat the top ones with the same X range, at y = hx1 and hx1 -
        ' thickness.
        SharedState.StartX = (SharedState.OriginX - hy1 + hy2) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.StartY = (SharedState.OriginY + hx1 - thickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.EntityKind = "円弧"
        ' The bottom corner arcs mirror the top ones, with start angle 90 on the left and 0 on the
        ' right, per the pairing used above.
        SharedState.ArcCenterX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.ArcRadius = hy2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX - hy1 + thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1 - thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = hx2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.ArcRadius = hy2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX + hy1 - thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1 - thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = hx2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
    End Sub

    ''' <summary>
    ''' Fields are sectionHeight x flangeWidth x thickness. The left side and its two corners are
    ''' drawn as in the lip channel. The top and bottom edges run out to x = hy1 and end in square
    ''' caps, leaving the right side open.
    ''' </summary>
    Private Sub DrawLightChannel()
        Dim int_num As Integer
        Dim arrext(10) As String                                               '拡張データの分割用
        ' Same split and scale as the lip channel, but only three fields are read, so field 2 is
        ' thickness here rather than lipLength.
        arrext = Split(SharedState.SizeText, "x")                            '"x"を区切りに分割
        int_num = UBound(arrext)                                               '拡張データの数
        Dim hx2, gug, thickness, hy2, flangeWidth, hy1, previewSize As Single
        Dim sectionHeight As Single = Val(arrext(0))
        previewSize = previewPicture.Height * 0.75
        Dim hx1 As Single
        Select Case SharedState.DrawMode                                       '縮尺
            Case "jww図面"
                SharedState.DrawingScale = 1
            Case "VB2010"
                ' A preview height of 400 and sectionHeight 75 give 300 / 75 = 4, stored as 4.00.
                SharedState.DrawingScale = Int(previewSize / sectionHeight * 100 + 0.5) / 100
            Case Else
                Stop
        End Select
        flangeWidth = Val(arrext(1))
        ' Thickness 2.3 gives hx2 3.45 and hy2 5.75, so inner and outer edges again end at the
        ' same coordinate.
        thickness = Val(arrext(2))                                             '板厚
        hx1 = sectionHeight / 2
        hy1 = flangeWidth / 2
        hx2 = 1.5 * thickness
        hy2 = 1.5 * thickness + thickness
        SharedState.MarkerSize = 15
        BuildPointTable(SharedState.DrawingScale, hx1, hy1, SharedState.MarkerSize)
        SharedState.OriginX = 0
        SharedState.OriginY = 0
        SharedState.LineLabel = "中心線の1本目"
        gug = 5
        SharedState.CurrentPen = New Pen(SharedState.CenterLineColor, 1)
        SharedState.EntityKind = "直線"
        SharedState.CurrentPen.DashStyle = DashStyle.DashDot
        SharedState.StartX = SharedState.OriginX
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1 - gug) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.LineLabel = "中心線の2本目"
        SharedState.StartX = (SharedState.OriginX - hy1 - gug) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = SharedState.OriginY
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.LineLabel = "普通の線"
        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
        SharedState.EntityKind = "直線"
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ' The left outer edge runs from -hx1 + hy2 to its negation, the reverse direction of the
        ' lip channel's left edge. Both stop hy2 short of the top and bottom corners.
        SharedState.StartY = (SharedState.OriginY - hx1 + hy2) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX - hy1 + thickness) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ApplyHeadMirror()
        ' The top edges start hy2 in from the left corner but run all the way to x = hy1, since no
        ' corner arc is drawn on the right.
        SharedState.StartX = (SharedState.OriginX - hy1 + hy2) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.StartY = (SharedState.OriginY - hx1 + thickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' The cap reuses StartX as EndX, so it is vertical at x = hy1.
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        ' Square cap at the open right end, spanning the outer and inner top edges over a
        ' height equal to thickness.
        SharedState.EndY = (SharedState.OriginY - hx1 + thickness) * SharedState.DrawingScale
        ApplyHeadMirror()
        ' Only the two left corners get arcs here, using the same pairing of point, start angle
        ' and doubled size as the lip channel.
        SharedState.EntityKind = "円弧"
        SharedState.ArcCenterX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.ArcRadius = hy2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX - hy1 + thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1 + thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = hx2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.EntityKind = "直線"
        ' The bottom edges repeat the top ones at y = hx1 and hx1 - thickness, again out to x =
        ' hy1.
        SharedState.StartX = (SharedState.OriginX - hy1 + hy2) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.StartY = (SharedState.OriginY + hx1 - thickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' The lower cap at x = hy1 runs from y = hx1 up to hx1 - thickness and closes the bottom
        ' flange.
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY + hx1 - thickness) * SharedState.DrawingScale
        ApplyHeadMirror()
        SharedState.EntityKind = "円弧"
        ' The lower-left corners use start angle 90, matching the lip channel's bottom-left
        ' corners.
        SharedState.ArcCenterX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.ArcRadius = hy2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX - hy1 + thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1 - thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = hx2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
    End Sub

    ''' <summary>
    ''' Fields are sectionHeight x flangeWidth x webThickness x flangeThickness. The outline is a
    ''' web of width webThickness between two flanges of thickness flangeThickness, with fillets
    ''' where they meet.
    ''' </summary>
    Private Sub DrawHSection()
        Dim int_num As Integer
        Dim cornerRadius As Single
        Dim arrext(10) As String                                               '拡張データの分割用
        ' Here field 2 is webThickness and field 3 is flangeThickness, unlike the channels, where
        ' field 2 or 3 is a single plate thickness.
        arrext = Split(SharedState.SizeText, "x")                            '"x"を区切りに分割
        int_num = UBound(arrext)                                               '拡張データの数
        Dim gug, flangeWidth, hy1, previewSize As Single
        Dim sectionHeight As Single = Val(arrext(0))
        previewSize = previewPicture.Height * 0.75
        Dim hx1, webThickness, halfWeb, flangeThickness As Single
        Select Case SharedState.DrawMode                                       '縮尺
            Case "jww図面"
                SharedState.DrawingScale = 1
            Case "VB2010"
                ' A preview height of 400 and sectionHeight 300 give 300 / 300 = 1.00.
                SharedState.DrawingScale = Int(previewSize / sectionHeight * 100 + 0.5) / 100
            Case Else
                Stop
        End Select
        flangeWidth = Val(arrext(1))
        webThickness = Val(arrext(2))
        flangeThickness = Val(arrext(3))
        ' cornerRadius comes from the FilletRadius field (r1) of Entries(SectionNumber), not from
        ' SizeText, so that row must belong to the part being drawn. A 0 there makes the web and
        ' flange lines meet at the junctions, and the four fillet arcs get zero size.
        cornerRadius = SharedState.Entries(SharedState.SectionNumber).FilletRadius
        hx1 = sectionHeight / 2
        hy1 = flangeWidth / 2
        ' halfWeb centres the web on x = 0. webThickness 6.5 gives web lines at -3.25 and 3.25.
        halfWeb = webThickness / 2
        SharedState.MarkerSize = 15
        BuildPointTable(SharedState.DrawingScale, hx1, hy1, SharedState.MarkerSize)
        SharedState.OriginX = 0
        SharedState.OriginY = 0
        SharedState.LineLabel = "中心線の1本目"
        gug = 5
        SharedState.CurrentPen = New Pen(SharedState.CenterLineColor, 1)
        SharedState.EntityKind = "直線"
        SharedState.CurrentPen.DashStyle = DashStyle.DashDot
        SharedState.StartX = SharedState.OriginX
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1 - gug) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.LineLabel = "中心線の2本目"
        SharedState.StartX = (SharedState.OriginX - hy1 - gug) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = SharedState.OriginY
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.LineLabel = "普通の線"
        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
        SharedState.EntityKind = "直線"
        ' Left web line at x = -halfWeb. Its Y range is mirrored by negation, and the right web
        ' line reuses it by changing only X.
        SharedState.StartX = (SharedState.OriginX - halfWeb) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ' The web lines stop cornerRadius short of the inner flange face at -hx1 + flangeThickness.
        ' sectionHeight 300, flangeThickness 9 and cornerRadius 13 run them from -128 to 128.
        SharedState.StartY = (SharedState.OriginY - hx1 + flangeThickness + cornerRadius) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX + halfWeb) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ApplyHeadMirror()
        ' Inner face of the top flange, left part: from the tip at -hy1 to cornerRadius short of
        ' the web, where the fillet takes over. flangeWidth 150, webThickness 6.5 and cornerRadius
        ' 13 give -75 to -16.25.
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX - halfWeb - cornerRadius) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - hx1 + flangeThickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' Right part of the same face, drawn from the tip at +hy1 inward to halfWeb +
        ' cornerRadius.
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWeb + cornerRadius) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - hx1 + flangeThickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' The outer face of the top flange spans the full width, and no arc is drawn at its ends,
        ' so the flange tips stay square.
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' The tip edges join the outer and inner flange faces over the height flangeThickness, one
        ' at each side.
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY - hx1 + flangeThickness) * SharedState.DrawingScale
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY - hx1 + flangeThickness) * SharedState.DrawingScale
        ApplyHeadMirror()
        ' The bottom flange repeats the top flange's faces and tips, with every Y taken from hx1
        ' instead of -hx1.
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX - halfWeb - cornerRadius) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + hx1 - flangeThickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWeb + cornerRadius) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + hx1 - flangeThickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY + hx1 - flangeThickness) * SharedState.DrawingScale
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY + hx1 - flangeThickness) * SharedState.DrawingScale
        ApplyHeadMirror()
        ' The fillets sit at the web-flange junctions, where the web lines and inner flange faces
        ' both stop cornerRadius short. ArcRadius is twice cornerRadius, the same doubling as the
        ' corner arcs of the other shapes.
        SharedState.EntityKind = "円弧"
        SharedState.ArcCenterX = (SharedState.OriginX + halfWeb) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1 + flangeThickness) * SharedState.DrawingScale
        SharedState.ArcRadius = cornerRadius * 2 * SharedState.DrawingScale
        ' On the top flange, 180 goes with the junction at +halfWeb and 270 with -halfWeb; on the
        ' bottom flange, 90 goes with +halfWeb and 0 with -halfWeb. This is unlike the channel
        ' corners, where 180 goes with the left side.
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX - halfWeb) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1 + flangeThickness) * SharedState.DrawingScale
        SharedState.ArcRadius = cornerRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 270
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX + halfWeb) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1 - flangeThickness) * SharedState.DrawingScale
        SharedState.ArcRadius = cornerRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX - halfWeb) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1 - flangeThickness) * SharedState.DrawingScale
        SharedState.ArcRadius = cornerRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
    End Sub

    ''' <summary>
    ''' Fields are sectionHeight x sectionWidth x thickness. The outline is like the lip channel,
    ''' but both sides run the full height and all four corners are rounded. Corner offsets depend
    ''' on HeadMark.
    ''' </summary>
    Private Sub DrawSquareTube()
        Dim hx2, hy2 As Single
        Dim int_num As Integer
        Dim arrext(10) As String                                               '拡張データの分割用
        arrext = Split(SharedState.SizeText, "x")                            '"x"を区切りに分割
        int_num = UBound(arrext)                                               '拡張データの数
        Dim gug, thickness, sectionWidth, hy1, previewSize As Single
        Dim sectionHeight As Single = Val(arrext(0))
        previewSize = previewPicture.Height * 0.75
        Dim hx1 As Single
        Select Case SharedState.DrawMode                                       '縮尺
            Case "jww図面"
                SharedState.DrawingScale = 1
            Case "VB2010"
                ' A preview height of 400 and sectionHeight 125 give 300 / 125 = 2.4, stored as
                ' 2.40.
                SharedState.DrawingScale = Int(previewSize / sectionHeight * 100 + 0.5) / 100
            Case Else
                Stop
        End Select
        ' With "100x50x3.2" and a HeadMark from the first case list, this gives hx1 50, hy1 25,
        ' hx2 4.8 and hy2 8.
        sectionWidth = Val(arrext(1))
        thickness = Val(arrext(2))                                             '板厚
        hx1 = sectionHeight / 2
        hy1 = sectionWidth / 2
        ' A HeadMark not listed here leaves hx2 and hy2 at their default 0. The edges then run
        ' into the corners and every corner arc gets a zero size.
        Select Case SharedState.HeadMark
            Case "ﾛ", "ﾛ_JFE", "ﾛ_J_BCR"
                hx2 = 1.5 * thickness
                hy2 = 1.5 * thickness + thickness
            Case "ﾛ_J_BCP"
                ' Same rule as the case above, hx2 = hy2 - thickness, so inner and outer edges
                ' still end together, only with a larger offset. Thickness 9 gives hy2 31.5 and
                ' hx2 22.5.
                hy2 = 3.5 * thickness
                hx2 = hy2 - thickness
        End Select
        SharedState.MarkerSize = 15
        BuildPointTable(SharedState.DrawingScale, hx1, hy1, SharedState.MarkerSize)
        SharedState.OriginX = 0
        SharedState.OriginY = 0
        SharedState.LineLabel = "中心線の1本目"
        gug = 5
        SharedState.CurrentPen = New Pen(SharedState.CenterLineColor, 1)
        SharedState.EntityKind = "直線"
        SharedState.CurrentPen.DashStyle = DashStyle.DashDot
        SharedState.StartX = SharedState.OriginX
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1 - gug) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.LineLabel = "中心線の2本目"
        SharedState.StartX = (SharedState.OriginX - hy1 - gug) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = SharedState.OriginY
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.LineLabel = "普通の線"
        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
        SharedState.EntityKind = "直線"
        ' The left-side edges match the lip channel. The right side below uses the same Y range,
        ' so all four sides stop hy2 short of the corners.
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + hx1 - hy2) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX - hy1 + thickness) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX - hy1 + hy2) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.StartY = (SharedState.OriginY - hx1 + thickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' The right outer edge at x = hy1 spans the full height between the corner gaps, and the
        ' inner edge follows by changing only X.
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + hx1 - hy2) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX + hy1 - thickness) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ApplyHeadMirror()
        ' Top corners on both sides; the pairing of point and start angle matches the lip channel.
        SharedState.EntityKind = "円弧"
        SharedState.ArcCenterX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.ArcRadius = hy2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX - hy1 + thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1 + thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = hx2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.ArcRadius = hy2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 270
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX + hy1 - thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - hx1 + thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = hx2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 270
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.EntityKind = "直線"
        ' The bottom edges keep the top edges' X range, from -hy1 + hy2 to hy1 - hy2, at y = hx1
        ' and hx1 - thickness.
        SharedState.StartX = (SharedState.OriginX - hy1 + hy2) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.StartY = (SharedState.OriginY + hx1 - thickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        ' The bottom corners complete the rounded outline: 90 on the left, 0 on the right.
        SharedState.EntityKind = "円弧"
        SharedState.ArcCenterX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.ArcRadius = hy2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX - hy1 + thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1 - thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = hx2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.ArcRadius = hy2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
        SharedState.ArcCenterX = (SharedState.OriginX + hy1 - thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + hx1 - thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = hx2 * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 90
        DrawCornerArc()
    End Sub

    ''' <summary>
    ''' Fields are barThickness x barWidth, in that order. The width sets the vertical extent
    ''' and the scale, and the thickness sets the horizontal one. No arcs are drawn.
    ''' </summary>
    Private Sub DrawFlatBar()
        Dim int_num As Integer
        Dim arrext(10) As String                                               '拡張データの分割用
        arrext = Split(SharedState.SizeText, "x")                            '"x"を区切りに分割
        int_num = UBound(arrext)                                               '拡張データの数
        Dim gug, barThickness, hy1, previewSize As Single
        ' barWidth is read before the Select because the scale needs it; barThickness is read
        ' after.
        Dim barWidth As Single = Val(arrext(1))
        previewSize = previewPicture.Height * 0.75
        Dim hx1 As Single
        Select Case SharedState.DrawMode                                       '縮尺
            Case "jww図面"
                SharedState.DrawingScale = 1
            Case "VB2010"
                ' The scale divides by barWidth, field 1. Every other shape takes its scale
                ' from field 0.
                SharedState.DrawingScale = Int(previewSize / barWidth * 100 + 0.5) / 100
            Case Else
                Stop
        End Select
        barThickness = Val(arrext(0))
        ' "9x50" gives hx1 25 and hy1 4.5, so the edges lie at y = ±25 and x = ±4.5 before
        ' scaling.
        hx1 = barWidth / 2
        hy1 = barThickness / 2
        SharedState.MarkerSize = 15
        BuildPointTable(SharedState.DrawingScale, hx1, hy1, SharedState.MarkerSize)
        SharedState.OriginX = 0
        SharedState.OriginY = 0
        SharedState.LineLabel = "中心線の1本目"
        gug = 5
        SharedState.CurrentPen = New Pen(SharedState.CenterLineColor, 1)
        SharedState.EntityKind = "直線"
        SharedState.CurrentPen.DashStyle = DashStyle.DashDot
        SharedState.StartX = SharedState.OriginX
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1 - gug) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.LineLabel = "中心線の2本目"
        SharedState.StartX = (SharedState.OriginX - hy1 - gug) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = SharedState.OriginY
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.LineLabel = "普通の線"
        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
        SharedState.EntityKind = "直線"
        ' The left edge runs from y = hx1 to -hx1, the full height, since no corner is rounded;
        ' the right edge reuses this Y range by changing only X.
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ApplyHeadMirror()
        ' The edges at y = hx1 and y = -hx1 span the full width from -hy1 to hy1 and close the
        ' rectangle at its four corners.
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.StartX = (SharedState.OriginX - hy1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + hy1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - hx1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
    End Sub

    ''' <summary>
    ''' Fields are outerDiameter x thickness. diameterY copies outerDiameter, so hx1 equals hy1 and
    ''' both centre lines have the same length.
    ''' </summary>
    Private Sub DrawPipe()
        Dim int_num As Integer
        Dim arrext(10) As String                                               '拡張データの分割用
        arrext = Split(SharedState.SizeText, "x")                            '"x"を区切りに分割
        int_num = UBound(arrext)                                               '拡張データの数
        Dim gug, diameterY, hy1, previewSize, thickness As Single
        ' outerDiameter 48.6 with a preview height of 400 gives 300 / 48.6 = 6.17 after rounding.
        Dim outerDiameter As Single = Val(arrext(0))
        previewSize = previewPicture.Height * 0.75
        Dim hx1 As Single
        Select Case SharedState.DrawMode                                       '縮尺
            Case "jww図面"
                SharedState.DrawingScale = 1
            Case "VB2010"
                SharedState.DrawingScale = Int(previewSize / outerDiameter * 100 + 0.5) / 100
            Case Else
                Stop
        End Select
        diameterY = outerDiameter
        ' Field 1 is the wall thickness; only two fields are read.
        thickness = Val(arrext(1))                                             '板厚
        hx1 = outerDiameter / 2
        hy1 = diameterY / 2
        SharedState.MarkerSize = 15
        BuildPointTable(SharedState.DrawingScale, hx1, hy1, SharedState.MarkerSize)
        SharedState.OriginX = 0
        SharedState.OriginY = 0
        SharedState.LineLabel = "中心線の1本目"
        gug = 5
        SharedState.CurrentPen = New Pen(SharedState.CenterLineColor, 1)
        SharedState.EntityKind = "直線"
        SharedState.CurrentPen.DashStyle = DashStyle.DashDot
        SharedState.StartX = SharedState.OriginX
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1 - gug) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.LineLabel = "中心線の2本目"
        SharedState.StartX = (SharedState.OriginX - hy1 - gug) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = SharedState.OriginY
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.LineLabel = "普通の線"
        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
        ' EntityKind turns to the arc kind for both circles, which use the solid outline pen
        ' created just above.
        SharedState.EntityKind = "円弧"
        ' The centre fields hold half the size, hy1 and hx1, while ArcRadius holds the full
        ' outerDiameter: outerDiameter 100 gives 50, 50 and 100 before scaling.
        SharedState.ArcCenterX = hy1 * SharedState.DrawingScale
        SharedState.ArcCenterY = hx1 * SharedState.DrawingScale
        SharedState.ArcRadius = outerDiameter * SharedState.DrawingScale
        ' Start 0 and end 360 make a closed circle rather than a 90-degree corner.
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 360

        ' Full circles are dispatched by mode, unlike the corner arcs of the other shapes,
        ' which always go to DrawCornerArc. A new mode string must be added here as well
        ' as in the scale selection above.
        Select Case SharedState.DrawMode
            Case "VB2010"
                DrawCornerArc()             'VB2010・描画前
            Case "jww図面"
                PrintArcLine()              'jww図面・描画前
            Case Else
                Stop
        End Select

        SharedState.ArcCenterX = (hy1 - thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (hx1 - thickness) * SharedState.DrawingScale
        ' Inner size is outerDiameter - 2 × thickness. outerDiameter 100 and thickness 6 give 88,
        ' with centre values 44, the same half relation as the outer circle. A thickness of half
        ' outerDiameter or more gives a zero or negative size.
        SharedState.ArcRadius = (outerDiameter - 2 * thickness) * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 360

        ' The inner circle goes through the same mode dispatch, so both circles reach the same
        ' routine.
        Select Case SharedState.DrawMode
            Case "VB2010"
                DrawCornerArc()             'VB2010・描画前
            Case "jww図面"
                PrintArcLine()              'jww図面・描画前
            Case Else
                Stop
        End Select
    End Sub

    ''' <summary>
    ''' Reads only field 0, so any later fields in SizeText are ignored. Draws one circle with
    ''' the same centre lines as the pipe.
    ''' </summary>
    Private Sub DrawRoundBar()
        Dim int_num As Integer
        Dim arrext(10) As String                                               '拡張データの分割用
        arrext = Split(SharedState.SizeText, "x")                            '"x"を区切りに分割
        int_num = UBound(arrext)                                               '拡張データの数
        Dim gug, diameterY, hy1, previewSize As Single
        ' diameter 22 with a preview height of 400 gives 300 / 22 = 13.636, stored as 13.64.
        Dim diameter As Single = Val(arrext(0))
        previewSize = previewPicture.Height * 0.75
        Dim hx1 As Single
        Select Case SharedState.DrawMode                                       '縮尺
            Case "jww図面"
                SharedState.DrawingScale = 1
            Case "VB2010"
                SharedState.DrawingScale = Int(previewSize / diameter * 100 + 0.5) / 100
            Case Else
                Stop
        End Select
        ' diameterY copies diameter, so hx1 equals hy1.
        diameterY = diameter
        hx1 = diameter / 2
        hy1 = diameterY / 2
        SharedState.MarkerSize = 15
        BuildPointTable(SharedState.DrawingScale, hx1, hy1, SharedState.MarkerSize)
        SharedState.OriginX = 0
        SharedState.OriginY = 0
        SharedState.LineLabel = "中心線の1本目"
        gug = 5
        SharedState.CurrentPen = New Pen(SharedState.CenterLineColor, 1)
        SharedState.EntityKind = "直線"
        SharedState.CurrentPen.DashStyle = DashStyle.DashDot
        SharedState.StartX = SharedState.OriginX
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - hx1 - gug) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()
        SharedState.LineLabel = "中心線の2本目"
        SharedState.StartX = (SharedState.OriginX - hy1 - gug) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = SharedState.OriginY
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()
        SharedState.LineLabel = "普通の線"
        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
        SharedState.EntityKind = "円弧"
        ' Same circle fields as the pipe's outer circle: half the size in both centre values and
        ' the full diameter in ArcRadius. diameter 22 gives 11, 11 and 22 before scaling.
        SharedState.ArcCenterX = hy1 * SharedState.DrawingScale
        SharedState.ArcCenterY = hx1 * SharedState.DrawingScale
        SharedState.ArcRadius = diameter * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 360

        ' Dispatched by mode as for the pipe. A DrawMode outside both cases would already have
        ' reached Stop in the scale selection above.
        Select Case SharedState.DrawMode
            Case "VB2010"
                DrawCornerArc()             'VB2010・描画前
            Case "jww図面"
                PrintArcLine()              'jww図面・描画前
            Case Else
                Stop
        End Select
    End Sub
End Class
