' Draws two kinds of tapered-flange section outline: one symmetric about both axes, and one whose
' web runs along its left edge with flanges reaching right. Both methods parse height, width and
' web thickness from SharedState.SizeText and read fillet radius, edge radius and flange thickness
' from the current Entries item. They set DrawingScale from DrawMode and derive trigonometric
' offsets for a flange slope whose angle in degrees is kept in SharedState.LineWidth. Each edge
' goes through shared SharedState fields: the code fills the coordinates or Arc* fields, then
' calls ApplyHeadMirror or an arc routine, so every field a call reads must be set first.
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class DrawingForm
    Inherits Form

    ''' <summary>
    ''' Draws a section symmetric about both axes, with the web on the vertical centre line and four
    ''' tapered flange halves, plus both centre lines. Sizes come from SizeText and the current
    ''' Entries item.
    ''' </summary>
    Private Sub DrawISection()

        '--------------------------------------------
        '　計算用　変数
        Dim a1, b1, c1, d1, e1, f1 As Double
        '--------------------------------------------

        '--------------------------------------------
        '　文字列用　変数
        Dim lastIndex As Integer
        Dim parts(10) As String

        ' Lengths are in section units until multiplied by DrawingScale; negative Y is the top
        ' flange, matching the "上" labels.
        Dim halfHeight, width, halfWidth, flangeOverhang, flangeThickness, halfWeb, filletRadius, edgeRadius As Single
        Dim webThickness As Single
        Dim viewHeight, height, margin As Single

        ' SizeText must hold at least three "x"-separated fields (height, width, web thickness),
        ' for example "200x100x7". Split is case-sensitive, so "X" does not separate fields. Val
        ' returns 0 for a field without a leading number.
        parts = Split(SharedState.SizeText, "x")
        lastIndex = UBound(parts)
        height = Val(parts(0))
        ' The target drawing height is three quarters of the preview box, so the section's full
        ' height fills about 75% of it in "VB2010" mode.
        viewHeight = (previewPicture.Height * 0.75)

        Select Case SharedState.DrawMode
            Case "jww図面"
                SharedState.DrawingScale = 1
            Case "VB2010"
                ' Rounds the fit ratio to two decimals. Example: a preview 400 high gives
                ' viewHeight 300, and a height of 200 gives 300 / 200 * 100 + 0.5 = 150.5, then
                ' Int gives 150, so the scale is 1.5.
                SharedState.DrawingScale = Int(viewHeight / height * 100 + 1 / 2) / 100
            Case Else
                ' Any other DrawMode reaches Stop, and DrawingScale is not assigned by this
                ' method.
                Stop
        End Select

        ' parts(1) and parts(2) throw IndexOutOfRangeException when SizeText has fewer than
        ' three fields.
        width = Val(parts(1))
        webThickness = Val(parts(2))

        ' All three values come from the entry at SectionNumber, so SectionNumber must index a
        ' filled item of Entries before this runs.
        filletRadius = SharedState.Entries(SharedState.SectionNumber).FilletRadius
        edgeRadius = SharedState.Entries(SharedState.SectionNumber).EdgeRadius
        flangeThickness = SharedState.Entries(SharedState.SectionNumber).FlangeThickness


        halfHeight = height / 2                  '縦
        halfWidth = width / 2                    '横
        halfWeb = webThickness / 2               '厚み

        ' Half of one flange outstand, the horizontal distance from the web face to the flange
        ' tip. flangeThickness is read as the thickness at this midpoint. Example: width 100 and
        ' web 7 give (50 - 3.5) / 2 = 23.25.
        flangeOverhang = (halfWidth - halfWeb) / 2

        ' LineWidth here holds the flange slope angle of 8 degrees, not a pen width. Every later
        ' trigonometric term and arc angle reads it.
        SharedState.LineWidth = 8                '傾き

        ' a1 and b1 describe the arc at the flange tip (edgeRadius), and c1 and d1 describe the
        ' fillet at the web (filletRadius). The cos terms are vertical extents and the 1 - sin
        ' terms are horizontal extents, used to shorten the straight edges where each arc takes
        ' over.
        a1 = edgeRadius * Math.Cos(SharedState.LineWidth * (Math.PI / 180))
        b1 = edgeRadius - (edgeRadius * Math.Sin(SharedState.LineWidth * (Math.PI / 180)))
        c1 = filletRadius * Math.Cos(SharedState.LineWidth * (Math.PI / 180))
        d1 = filletRadius - (filletRadius * Math.Sin(SharedState.LineWidth * (Math.PI / 180)))

        ' e1 is how much the flange thickens from the outstand midpoint toward the web, and f1 is
        ' how much it thins toward the tip. Example: with filletRadius 0 and an outstand of 23.25,
        ' e1 = 23.25 * tan 8° ≈ 3.27.
        e1 = (flangeOverhang - d1) * Math.Tan(SharedState.LineWidth * (Math.PI / 180))
        f1 = (flangeOverhang - b1) * Math.Tan(SharedState.LineWidth * (Math.PI / 180))

        ' DrawingScale and MarkerSize must both be set before BuildPointTable, which takes them as
        ' arguments.
        SharedState.MarkerSize = 15

        '--------------------------------------------
        Call BuildPointTable(SharedState.DrawingScale, halfHeight, halfWidth, SharedState.MarkerSize)
        '--------------------------------------------

        '　原点
        SharedState.OriginX = 0
        ' The origin is set only after BuildPointTable has run, so that call cannot depend on
        ' these values from this method. The mirrored end points below (EndY = StartY * -1) hold
        ' only because both values are 0.
        SharedState.OriginY = 0


        SharedState.LineLabel = "中心線の1本目"

        margin = 5

        '********************************
        '１本目
        '********************************

        SharedState.CurrentPen = New Pen(SharedState.CenterLineColor, 1)
        SharedState.EntityKind = "直線"
        ' The dash style belongs to this pen alone. Making a new Pen for the outline later returns
        ' the style to solid without resetting it.
        SharedState.CurrentPen.DashStyle = Drawing2D.DashStyle.DashDot

        '左
        SharedState.StartX = SharedState.OriginX
        SharedState.EndX = SharedState.StartX
        ' Example: height 200 at scale 1.5 gives StartY = (0 - 100 - 5) * 1.5 = -157.5 and EndY =
        ' 157.5.
        SharedState.StartY = (SharedState.OriginY - halfHeight - margin) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()

        SharedState.LineLabel = "中心線の2本目"

        '********************************
        '２本目
        '********************************

        SharedState.StartX = (SharedState.OriginX - halfWidth - margin) * SharedState.DrawingScale
        ' The horizontal centre line spans the width plus the margin, mirrored about X = 0 in the
        ' same way as the vertical one.
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = SharedState.OriginY
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()



        SharedState.LineLabel = "普通の線"

        ' Outline edges from here on use the normal colour. EntityKind stays "直線" until the arcs
        ' begin.
        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
        SharedState.EntityKind = "直線"

        '左１
        SharedState.StartX = (SharedState.OriginX - halfWeb) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ' The web face starts below the top flange where the fillet arc ends. That point is the
        ' flange thickness plus the taper rise e1 at the web, plus the fillet's vertical extent
        ' c1. Negating it gives the matching point above the bottom flange.
        SharedState.StartY = (SharedState.OriginY - halfHeight + flangeThickness + e1 + c1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()

        '左２
        SharedState.StartX = (SharedState.OriginX + halfWeb) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ' Only StartX and EndX change here, so this line reuses the Y values from the left web
        ' face and draws the right web face.
        ApplyHeadMirror()

        '上
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()


        '左上－縦
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale
        ' The tip edge runs from the outer face down to where the tip arc starts: the thinned
        ' flange edge (flangeThickness - f1) less the arc's vertical extent a1.
        SharedState.EndY = (SharedState.OriginY - halfHeight + flangeThickness - f1 - a1) * SharedState.DrawingScale
        ApplyHeadMirror()

        '左上－横
        SharedState.StartX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ' Again only X changes, so this line draws the opposite tip (X = +halfWidth) with the Y
        ' values just set.
        ApplyHeadMirror()

        '上の傾き－縦
        SharedState.StartX = (SharedState.OriginX - halfWidth + b1) * SharedState.DrawingScale
        ' The sloped inner flange face runs from just inside the tip (b1) to just short of the web
        ' fillet (d1). Its Y values differ by f1 + e1, which gives the 8° slope across the
        ' outstand.
        SharedState.EndX = (SharedState.OriginX - halfWeb - d1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - halfHeight + flangeThickness - f1) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY - halfHeight + flangeThickness + e1) * SharedState.DrawingScale
        ApplyHeadMirror()

        '上の傾き－横
        SharedState.StartX = (SharedState.OriginX + halfWidth - b1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWeb + d1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - halfHeight + flangeThickness - f1) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY - halfHeight + flangeThickness + e1) * SharedState.DrawingScale
        ApplyHeadMirror()

        '下
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        ' The bottom flange mirrors the top one: every Y term below has its signs reversed about
        ' the X axis.
        SharedState.StartY = (SharedState.OriginY + halfHeight) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()

        '左下－縦
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + halfHeight) * SharedState.DrawingScale
        ' Mirror of the top tip edge. It stops at halfHeight - flangeThickness + f1 + a1, where
        ' the bottom tip arc starts.
        SharedState.EndY = (SharedState.OriginY + halfHeight - flangeThickness + f1 + a1) * SharedState.DrawingScale
        ApplyHeadMirror()

        '左下－横
        SharedState.StartX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ApplyHeadMirror()

        '下の傾き－縦
        SharedState.StartX = (SharedState.OriginX - halfWidth + b1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX - halfWeb - d1) * SharedState.DrawingScale
        ' The bottom sloped face goes from the thin tip side (+f1) to the thick web side (-e1),
        ' mirroring the top slope.
        SharedState.StartY = (SharedState.OriginY + halfHeight - flangeThickness + f1) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY + halfHeight - flangeThickness - e1) * SharedState.DrawingScale
        ApplyHeadMirror()

        '下の傾き－横
        SharedState.StartX = (SharedState.OriginX + halfWidth - b1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWeb + d1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + halfHeight - flangeThickness + f1) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY + halfHeight - flangeThickness - e1) * SharedState.DrawingScale
        ApplyHeadMirror()



        ' From here each corner sets ArcCenterX/Y, ArcRadius and both angles before
        ' DrawTaperedCornerArc reads them.
        SharedState.EntityKind = "円弧"

        '左上
        SharedState.ArcCenterX = (SharedState.OriginX - halfWeb) * SharedState.DrawingScale
        ' The fillet centre Y is the web line's start point moved back by one filletRadius.
        SharedState.ArcCenterY = (SharedState.OriginY - halfHeight + flangeThickness + e1 + c1 - filletRadius) * SharedState.DrawingScale
        ' ArcRadius holds twice the radius scaled to the drawing, and the same doubling is used
        ' for every arc in this method.
        SharedState.ArcRadius = filletRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 270 + SharedState.LineWidth
        ' The literal 82 equals 90 - LineWidth only while LineWidth is 8, so these angles follow
        ' the slope set above.
        SharedState.ArcEndAngle = 82
        DrawTaperedCornerArc()

        '右上
        SharedState.ArcCenterX = (SharedState.OriginX + halfWeb) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - halfHeight + flangeThickness + e1 + c1 - filletRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = filletRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90 - SharedState.LineWidth
        DrawTaperedCornerArc()

        '左上の傾き
        SharedState.ArcCenterX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        ' The tip arc centre sits on the outer flange edge (X = -halfWidth), one edgeRadius below
        ' the tip edge's end point.
        SharedState.ArcCenterY = (SharedState.OriginY - halfHeight + flangeThickness - f1 - a1 + edgeRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90 + SharedState.LineWidth
        SharedState.ArcEndAngle = 82
        DrawTaperedCornerArc()

        '右上の傾き
        SharedState.ArcCenterX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - halfHeight + flangeThickness - f1 - a1 + edgeRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 90 - SharedState.LineWidth
        DrawTaperedCornerArc()


        SharedState.EntityKind = "円弧"

        '左下
        SharedState.ArcCenterX = (SharedState.OriginX - halfWeb) * SharedState.DrawingScale
        ' The bottom fillet centres mirror the top ones: the web line's end point moved toward the
        ' flange by one filletRadius.
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - flangeThickness - e1 - c1 + filletRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = filletRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 90 - SharedState.LineWidth
        DrawTaperedCornerArc()

        '右下
        SharedState.ArcCenterX = (SharedState.OriginX + halfWeb) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - flangeThickness - e1 - c1 + filletRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = filletRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90 + SharedState.LineWidth
        SharedState.ArcEndAngle = 82
        DrawTaperedCornerArc()

        '左下の傾き
        SharedState.ArcCenterX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        ' The bottom tip arc centre is the bottom tip edge's end point moved up by one edgeRadius.
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - flangeThickness + f1 + a1 - edgeRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90 - SharedState.LineWidth
        DrawTaperedCornerArc()

        '右下の傾き
        SharedState.ArcCenterX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - flangeThickness + f1 + a1 - edgeRadius) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 270 + SharedState.LineWidth
        SharedState.ArcEndAngle = 82
        DrawTaperedCornerArc()

    End Sub

    ''' <summary>
    ''' Draws a section with the web along its left edge and both flanges reaching right to
    ''' +halfWidth. It uses the same parsing, scaling and shared-field steps as DrawISection, but a
    ''' 5° slope and arcs drawn by helper routines.
    ''' </summary>
    Private Sub DrawChannel()

        '--------------------------------------------
        '　計算用　変数
        Dim a1, b1, c1, d1, e1, f1 As Double
        '--------------------------------------------

        '--------------------------------------------
        '　文字列用　変数
        Dim lastIndex As Integer
        Dim parts(10) As String

        Dim halfHeight, width, halfWidth, flangeOverhang, flangeThickness, filletRadius, edgeRadius As Single
        Dim webThickness As Single
        Dim viewHeight, height, margin As Single

        parts = Split(SharedState.SizeText, "x")
        lastIndex = UBound(parts)
        height = Val(parts(0))

        viewHeight = (previewPicture.Height * 0.75)

        Select Case SharedState.DrawMode
            Case "jww図面"
                SharedState.DrawingScale = 1
            Case "VB2010"
                ' Same two-decimal rounding of the fit scale as in DrawISection; a second DrawMode
                ' other than the two listed stops here as well.
                SharedState.DrawingScale = Int(viewHeight / height * 100 + 1 / 2) / 100
            Case Else
                Stop
        End Select

        width = Val(parts(1))
        webThickness = Val(parts(2))

        filletRadius = SharedState.Entries(SharedState.SectionNumber).FilletRadius
        edgeRadius = SharedState.Entries(SharedState.SectionNumber).EdgeRadius
        flangeThickness = SharedState.Entries(SharedState.SectionNumber).FlangeThickness


        halfHeight = height / 2                  '縦
        halfWidth = width / 2
        ' With one flange outstand per side, the whole width minus the web is halved to get the
        ' outstand midpoint. Example: width 50 and web 5 give 22.5, so with filletRadius 0, e1 =
        ' 22.5 * tan 5° ≈ 1.97.
        flangeOverhang = (width - webThickness) / 2

        ' This section uses a 5° slope instead of 8°, and every derived offset and the arc helpers
        ' take it from here.
        SharedState.LineWidth = 5                '傾き

        a1 = edgeRadius * Math.Cos(SharedState.LineWidth * (Math.PI / 180))
        b1 = edgeRadius - (edgeRadius * Math.Sin(SharedState.LineWidth * (Math.PI / 180)))
        c1 = filletRadius * Math.Cos(SharedState.LineWidth * (Math.PI / 180))
        d1 = filletRadius - (filletRadius * Math.Sin(SharedState.LineWidth * (Math.PI / 180)))

        e1 = (flangeOverhang - d1) * Math.Tan(SharedState.LineWidth * (Math.PI / 180))
        f1 = (flangeOverhang - b1) * Math.Tan(SharedState.LineWidth * (Math.PI / 180))

        SharedState.MarkerSize = 15

        '--------------------------------------------
        Call BuildPointTable(SharedState.DrawingScale, halfHeight, halfWidth, SharedState.MarkerSize)
        '--------------------------------------------

        '　原点
        SharedState.OriginX = 0
        ' The centre lines below mirror their end points by negation, which needs this zero
        ' origin.
        SharedState.OriginY = 0

        '--------------------------------------------
        '--------------------------------------------

        SharedState.LineLabel = "中心線の1本目"

        margin = 5

        '********************************
        '１本目
        '********************************

        SharedState.CurrentPen = New Pen(SharedState.CenterLineColor, 1)
        SharedState.EntityKind = "直線"
        SharedState.CurrentPen.DashStyle = Drawing2D.DashStyle.DashDot

        '左
        SharedState.StartX = SharedState.OriginX
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - halfHeight - margin) * SharedState.DrawingScale
        ' EndY = StartY * -1 relies on OriginY being 0, as in DrawISection.
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()

        SharedState.LineLabel = "中心線の2本目"

        '********************************
        '２本目
        '********************************

        SharedState.StartX = (SharedState.OriginX - halfWidth - margin) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = SharedState.OriginY
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()


        SharedState.LineLabel = "普通の線"

        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
        SharedState.EntityKind = "直線"

        '左１
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ' The back of the web is a single full-height line on X = -halfWidth, with no corner arcs
        ' at its ends.
        SharedState.StartY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()

        '左２
        SharedState.StartX = (SharedState.OriginX - halfWidth + webThickness) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        ' The inner web face starts below the top flange at flangeThickness + e1 + c1, where the
        ' fillet ends, and mirrors that point to the bottom flange.
        SharedState.StartY = (SharedState.OriginY - halfHeight + flangeThickness + e1 + c1) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()

        '上
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()

        '左上－横
        SharedState.StartX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale
        ' Only the flange tips at +halfWidth get an edge line; it ends where the tip arc begins
        ' (flangeThickness - f1 - a1).
        SharedState.EndY = (SharedState.OriginY - halfHeight + flangeThickness - f1 - a1) * SharedState.DrawingScale
        ApplyHeadMirror()

        '上の傾き
        SharedState.StartX = (SharedState.OriginX - halfWidth + webThickness + d1) * SharedState.DrawingScale
        ' The top slope runs from the inner web face plus the fillet's horizontal extent d1 to the
        ' tip minus b1. Its Y falls from the thick end (+e1) to the thin end (-f1).
        SharedState.EndX = (SharedState.OriginX + halfWidth - b1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - halfHeight + flangeThickness + e1) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY - halfHeight + flangeThickness - f1) * SharedState.DrawingScale
        ApplyHeadMirror()

        '下
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + halfHeight) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()

        '左下－横
        SharedState.StartX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + halfHeight) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY + halfHeight - flangeThickness + f1 + a1) * SharedState.DrawingScale
        ApplyHeadMirror()

        '下の傾き
        SharedState.StartX = (SharedState.OriginX - halfWidth + webThickness + d1) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWidth - b1) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + halfHeight - flangeThickness - e1) * SharedState.DrawingScale
        ' The bottom slope mirrors the top: Y moves from -e1 at the web to +f1 at the tip.
        SharedState.EndY = (SharedState.OriginY + halfHeight - flangeThickness + f1) * SharedState.DrawingScale
        ApplyHeadMirror()

        ' Both branches share the straight lines above and differ only in the arcs. Any other
        ' LeftRightMode value draws no arcs and leaves the corners open.
        Select Case SharedState.LeftRightMode
            Case "通常"
                ' Passes the unscaled sizes and the a1, c1, e1, f1 offsets; b1 and d1 are not
                ' passed, so the helper works from these values alone.
                DrawFlangeArcs(webThickness, halfHeight, halfWidth, filletRadius, edgeRadius, flangeThickness, a1, c1, e1, f1)
            Case "反転"
                ' Takes the same arguments as the normal case, so only the helper's own placement
                ' of arcs differs between the two modes.
                DrawFlippedFlangeArcs(webThickness, halfHeight, halfWidth, filletRadius, edgeRadius, flangeThickness, a1, c1, e1, f1)
        End Select

    End Sub


End Class
