' Draws an L-shaped outline with rounded leg tips and an inner bend into the preview, and writes
' arcs out as text records. DrawAngle reads the size string and the current entry's radii, then
' sets the scale and draws two dash-dot centre lines. It then hands the half-extents, thickness
' and radii to one of four outline routines, chosen by UpDownMode and LeftRightMode. Each routine
' loads points, or an arc centre with its doubled radius and angles, into SharedState and then
' calls ApplyHeadMirror or DrawCornerArc, so every field must be set before the call that reads
' it. PrintArcLine turns the current arc fields into one "ci" line in file FileNumber.
Option Strict Off
Option Explicit On
Partial Public Class DrawingForm
    Inherits System.Windows.Forms.Form

	Friend WithEvents coordinateLabel As System.Windows.Forms.Label

	''' <summary>
	''' Writes the arc held in SharedState as one record: "ci", corner x and y, radius, start angle,
	''' end angle, then two zeros. It halves ArcRadius in place, so calling it twice for the same
	''' arc halves the value again.
	''' </summary>
	Private Sub PrintArcLine()
		
		' ArcRadius arrives as twice the radius times the scale, as the outline routines set it,
		' so halving gives back the scaled radius; 8 becomes 4.
		SharedState.ArcRadius = (SharedState.ArcRadius / 2)
		
		Dim anatax As Single
		' The written point is the centre minus one radius. For example, PickedX 100, ArcCenterX
		' 20, OffsetX 0 and a halved radius of 10 give 110.
		anatax = SharedState.PickedX + SharedState.ArcCenterX + SharedState.OffsetX - SharedState.ArcRadius
		
		Dim anatay As Single
		anatay = SharedState.PickedY + SharedState.ArcCenterY + SharedState.OffsetY - SharedState.ArcRadius
		
		Dim anata2 As String
		Dim anatax2, anatay2, anataw2, anatawu2, anatawz2 As String
		' Str puts a leading space before a non-negative number and always uses a period for
		' decimals, and Trim drops the space, so 12.5 is written as "12.5".
		anatax2 = Trim(Str(anatax))
		anatay2 = Trim(Str(anatay))
		
		anataw2 = Trim(Str(SharedState.ArcRadius))
		anatawu2 = Trim(Str(SharedState.ArcStartAngle))
		anatawz2 = Trim(Str(SharedState.ArcEndAngle))
		
		' Fields are joined by three spaces, and the last two zeros by five, giving eight
		' whitespace-separated fields.
		anata2 = "ci" & "   " & anatax2 & "   " & anatay2 & "   "
		anata2 = anata2 & anataw2 & "   " & anatawu2 & "   " & anatawz2 & "   "
		anata2 = anata2 & "0" & "     " & "0"
		
		' PrintLine ends the record with a line terminator, and FileNumber must refer to a file
		' opened for output.
		PrintLine(SharedState.FileNumber, anata2)
		
	End Sub
	''' <summary>
	''' For SizeText "100x80x10", the parts give height 100, width 80 and thickness 10, so the
	''' half-extents are 50 and 40.
	''' </summary>
	Private Sub DrawAngle()
		
		Dim moziretu() As String
		ReDim moziretu(10)
		' Split replaces the array made by ReDim. SizeText needs at least three "x"-separated
		' parts, or reading moziretu(1) or moziretu(2) throws. Val gives 0 for a part that does
		' not start with a number.
		moziretu = Split(SharedState.SizeText, "x")
		Dim moziretuX As Integer
		moziretuX = UBound(moziretu)
		
		Dim moto01, moto02, Moto1, Moto2, Moto3, Moto4, Moto5, Moto6 As Single
		moto01 = Val(moziretu(0))
		Dim MotoSeni1 As Single
		' The outline is sized to fill three quarters of the preview picture's height.
		MotoSeni1 = previewPicture.Height * 0.75
		Select Case SharedState.DrawMode
			Case "jww図面" '用紙からの倍率の算出（jww）
				' In this mode, coordinates stay in drawing units with no scaling.
				SharedState.DrawingScale = 1
			Case "VB2010"
				' Rounds the scale to two decimals. With a 400-pixel preview and a height of 130,
				' 300/130 is 2.3077, which gives 231.27 after ×100 and +0.5, then Int 231, so the
				' scale is 2.31. A height of 0 makes the Single quotient infinite.
				SharedState.DrawingScale = Int(MotoSeni1 / moto01 * 100 + 0.5) / 100 'VB2010
			Case Else
				' For any other mode, DrawingScale keeps its previous value.
				Diagnostics.Debugger.Break()
		End Select
		moto02 = Val(moziretu(1))
		Moto1 = Val(moziretu(2))
		' The fillet radius for the inner bend and the edge radius for the leg tips come from the
		' entry at SectionNumber, which must be a valid index into Entries.
		Moto2 = SharedState.Entries(SharedState.SectionNumber).FilletRadius
		Moto3 = SharedState.Entries(SharedState.SectionNumber).EdgeRadius
		
		Moto4 = moto01 / 2
		Moto5 = moto02 / 2
		
		SharedState.MarkerSize = 15
		
		' This call comes after the scale and MarkerSize are set, since it receives both.
		Call BuildPointTable(SharedState.DrawingScale, Moto4, Moto5, SharedState.MarkerSize)
		
		' The outline routines measure every point from this origin, and several lines reach the
		' far edge by multiplying by -1, which holds only while the origin is 0.
		SharedState.OriginX = 0 '描く要素Aのx方向
		SharedState.OriginY = 0 '描く要素Aのy方向
		
		SharedState.LineLabel = "中心線の1本目"
		' Each centre line runs 5 units past the outline at both ends, before scaling. With height
		' 100 and scale 2, StartY is (0 - 50 - 5) * 2 = -110 and EndY is 110.
		Moto6 = 5
		' A dash-dot pen marks centre lines, and each outline routine replaces CurrentPen with a
		' solid one in NormalLineColor.
		SharedState.CurrentPen = New Pen(SharedState.CenterLineColor, 1)
		SharedState.EntityKind = "直線"
		SharedState.CurrentPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
		SharedState.StartX = SharedState.OriginX
		SharedState.EndX = SharedState.StartX
		SharedState.StartY = (SharedState.OriginY - Moto4 - Moto6) * SharedState.DrawingScale
		SharedState.EndY = SharedState.StartY * -1
		Call ApplyHeadMirror()
		
		SharedState.LineLabel = "中心線の2本目"
		' The second centre line is horizontal and uses the half width; with width 80 and scale 2
		' it runs from -90 to 90.
		SharedState.StartX = (SharedState.OriginX - Moto5 - Moto6) * SharedState.DrawingScale
		SharedState.EndX = SharedState.StartX * -1
		SharedState.StartY = SharedState.OriginY
		SharedState.EndY = SharedState.StartY
		Call ApplyHeadMirror()
		
		SharedState.LineLabel = "普通の線"
		
		' Only "通常" and "反転" are matched. Any other value in UpDownMode or LeftRightMode leaves
		' only the two centre lines drawn.
		Select Case SharedState.UpDownMode
			Case "通常" '段落ちの種類（通常なら１、反転で２）
				Select Case SharedState.LeftRightMode
					Case "通常" '段落ちの種類（通常なら１、反転で２）
						Call DrawAngleEdges(moto01, moto02, Moto1, Moto4, Moto5, Moto3, Moto2) '通常
						
					Case "反転" '段落ちの種類（通常なら１、反転で２）
						Call DrawAngleEdgesFlippedLeftRight(moto01, moto02, Moto1, Moto4, Moto5, Moto3, Moto2) '段落ちの鋼管の位置が幅に関係しない場合
				End Select
			Case "反転" '段落ちの種類（通常なら１、反転で２）
				Select Case SharedState.LeftRightMode
					Case "通常" '段落ちの種類（通常なら１、反転で２）
						Call DrawAngleEdgesFlippedUpDown(moto01, moto02, Moto1, Moto4, Moto5, Moto3, Moto2) '通常
						
					Case "反転" '段落ちの種類（通常なら１、反転で２）
						Call DrawAngleEdgesFlippedBoth(moto01, moto02, Moto1, Moto4, Moto5, Moto3, Moto2) '段落ちの鋼管の位置が幅に関係しない場合
				End Select
				
		End Select
		
	End Sub
	''' <summary>
	''' Draws six straight edges and three arcs around OriginX and OriginY. Each value is scaled by
	''' DrawingScale before ApplyHeadMirror or DrawCornerArc receives it.
	''' </summary>
	Private Sub DrawAngleEdges(ByVal bh As Object, ByVal bw As Object, ByVal bt As Object, ByVal Moto4 As Object, ByVal Moto5 As Object, ByVal Moto3 As Object, ByVal Moto2 As Object)
		'角が右の場合の通常
		SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
		SharedState.EntityKind = "直線"
		' Outer face of the vertical leg, full height at x = -Moto5. In the example below (size
		' 100x80x10, edge radius 2, fillet 5, scale 1) it runs from y -50 to 50.
		SharedState.StartX = (SharedState.OriginX - Moto5) * SharedState.DrawingScale
		SharedState.EndX = SharedState.StartX
		SharedState.StartY = (SharedState.OriginY - Moto4) * SharedState.DrawingScale
		SharedState.EndY = SharedState.StartY * -1
		Call ApplyHeadMirror()
		
		' Inner face of the vertical leg, one thickness in. It stops Moto3 short of the leg end
		' and Moto2 short of the inner corner; in the example, x is -30 and y runs from 48 to -35.
		SharedState.StartX = (SharedState.OriginX - Moto5 + bt) * SharedState.DrawingScale
		SharedState.EndX = SharedState.StartX
		SharedState.StartY = (SharedState.OriginY + Moto4 - Moto3) * SharedState.DrawingScale
		SharedState.EndY = (SharedState.OriginY - Moto4 + bt + Moto2) * SharedState.DrawingScale
		Call ApplyHeadMirror()
		
		' End face of the vertical leg at y = +Moto4, stopping Moto3 before the inner face: x runs
		' from -40 to -32.
		SharedState.StartX = (SharedState.OriginX - Moto5) * SharedState.DrawingScale
		SharedState.EndX = (SharedState.OriginX - Moto5 + (bt - Moto3)) * SharedState.DrawingScale
		SharedState.StartY = (SharedState.OriginY + Moto4) * SharedState.DrawingScale
		SharedState.EndY = SharedState.StartY
		Call ApplyHeadMirror()
		
		' Inner face of the horizontal leg at y = -Moto4 + bt, from past the fillet to Moto3 short
		' of the far end: x runs from -25 to 38 at y -40.
		SharedState.StartX = (SharedState.OriginX - Moto5 + bt + Moto2) * SharedState.DrawingScale
		SharedState.EndX = (SharedState.OriginX + Moto5 - Moto3) * SharedState.DrawingScale
		SharedState.StartY = (SharedState.OriginY - Moto4 + bt) * SharedState.DrawingScale
		SharedState.EndY = SharedState.StartY
		Call ApplyHeadMirror()
		
		' Outer face of the horizontal leg, full width at y = -Moto4.
		SharedState.StartX = (SharedState.OriginX - Moto5) * SharedState.DrawingScale
		SharedState.EndX = SharedState.StartX * -1
		SharedState.StartY = (SharedState.OriginY - Moto4) * SharedState.DrawingScale
		SharedState.EndY = SharedState.StartY
		Call ApplyHeadMirror()
		' End face of the horizontal leg at x = +Moto5, rising bt - Moto3 from the outer face: y
		' runs from -50 to -42.
		SharedState.StartX = (SharedState.OriginX + Moto5) * SharedState.DrawingScale
		SharedState.EndX = SharedState.StartX
		SharedState.StartY = (SharedState.OriginY - Moto4) * SharedState.DrawingScale
		SharedState.EndY = (SharedState.OriginY - Moto4 + (bt - Moto3)) * SharedState.DrawingScale
		Call ApplyHeadMirror()
		
		' Each arc is centred where two faces would meet, and both faces stop one radius short of
		' that point. The first arc, centred at (-30, 50), joins (-32, 50) and (-30, 48). In all
		' four outline routines ArcEndAngle is 90 and only the start angle changes.
		SharedState.EntityKind = "円弧"
		SharedState.ArcCenterX = (SharedState.OriginX - Moto5 + bt) * SharedState.DrawingScale
		SharedState.ArcCenterY = (SharedState.OriginY + Moto4) * SharedState.DrawingScale
		' PrintArcLine halves this value before writing it.
		SharedState.ArcRadius = (Moto3 * 2) * SharedState.DrawingScale
		SharedState.ArcStartAngle = 0
		SharedState.ArcEndAngle = 90
		Call DrawCornerArc()
		
		' Tip of the horizontal leg: it joins the end face at (40, -42) and the inner face at (38,
		' -40).
		SharedState.ArcCenterX = (SharedState.OriginX + Moto5) * SharedState.DrawingScale
		SharedState.ArcCenterY = (SharedState.OriginY - Moto4 + bt) * SharedState.DrawingScale
		SharedState.ArcRadius = (Moto3 * 2) * SharedState.DrawingScale
		SharedState.ArcStartAngle = 0
		SharedState.ArcEndAngle = 90
		Call DrawCornerArc()
		
		' Inner bend with radius Moto2, centred at (-30, -40); it joins the inner faces at (-30,
		' -35) and (-25, -40).
		SharedState.ArcCenterX = (SharedState.OriginX - Moto5 + bt) * SharedState.DrawingScale
		SharedState.ArcCenterY = (SharedState.OriginY - Moto4 + bt) * SharedState.DrawingScale
		SharedState.ArcRadius = (Moto2 * 2) * SharedState.DrawingScale
		SharedState.ArcStartAngle = 180
		SharedState.ArcEndAngle = 90
		Call DrawCornerArc()
		
	End Sub
	''' <summary>
	''' This mirrors DrawAngleEdges across the vertical axis. Every x is negated (−Moto5 becomes
	''' +Moto5, +bt becomes −bt), every y is kept, and the arc angles are changed to match, so
	''' change both routines together.
	''' </summary>
	Private Sub DrawAngleEdgesFlippedLeftRight(ByVal bh As Object, ByVal bw As Object, ByVal bt As Object, ByVal Moto4 As Object, ByVal Moto5 As Object, ByVal Moto3 As Object, ByVal Moto2 As Object)
		'角が右の場合の通常
		SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1)
		SharedState.EntityKind = "直線"
		' The outer face of the vertical leg now sits on the right, at x = +Moto5.
		SharedState.StartX = (SharedState.OriginX + Moto5) * SharedState.DrawingScale
		SharedState.EndX = SharedState.StartX
		SharedState.StartY = (SharedState.OriginY - Moto4) * SharedState.DrawingScale
		SharedState.EndY = SharedState.StartY * -1
		Call ApplyHeadMirror()
		
		SharedState.StartX = (SharedState.OriginX + Moto5 - bt) * SharedState.DrawingScale
		SharedState.EndX = SharedState.StartX
		SharedState.StartY = (SharedState.OriginY + Moto4 - Moto3) * SharedState.DrawingScale
		SharedState.EndY = (SharedState.OriginY - Moto4 + bt + Moto2) * SharedState.DrawingScale
		Call ApplyHeadMirror()

		SharedState.StartX = (SharedState.OriginX + Moto5) * SharedState.DrawingScale
		SharedState.EndX = (SharedState.OriginX + Moto5 - (bt - Moto3)) * SharedState.DrawingScale
		SharedState.StartY = (SharedState.OriginY + Moto4) * SharedState.DrawingScale
		SharedState.EndY = SharedState.StartY
		Call ApplyHeadMirror()
		
		' The inner face of the horizontal leg runs leftward, from past the fillet to Moto3 short
		' of the left end; in the example it spans x 25 to -38 at y -40.
		SharedState.StartX = (SharedState.OriginX + Moto5 - bt - Moto2) * SharedState.DrawingScale
		SharedState.EndX = (SharedState.OriginX - Moto5 + Moto3) * SharedState.DrawingScale
		SharedState.StartY = (SharedState.OriginY - Moto4 + bt) * SharedState.DrawingScale
		SharedState.EndY = SharedState.StartY
		Call ApplyHeadMirror()
		
		' The full-width edge maps onto itself under the mirror, so these values match
		' DrawAngleEdges unchanged.
		SharedState.StartX = (SharedState.OriginX - Moto5) * SharedState.DrawingScale
		SharedState.EndX = SharedState.StartX * -1
		SharedState.StartY = (SharedState.OriginY - Moto4) * SharedState.DrawingScale
		SharedState.EndY = SharedState.StartY
		Call ApplyHeadMirror()
		
		' The end face of the horizontal leg moves to the left side, at x = -Moto5.
		SharedState.StartX = (SharedState.OriginX - Moto5) * SharedState.DrawingScale
		SharedState.EndX = SharedState.StartX
		SharedState.StartY = (SharedState.OriginY - Moto4) * SharedState.DrawingScale
		SharedState.EndY = (SharedState.OriginY - Moto4 + (bt - Moto3)) * SharedState.DrawingScale
		Call ApplyHeadMirror()
		
		SharedState.EntityKind = "円弧"
		SharedState.ArcCenterX = (SharedState.OriginX + Moto5 - bt) * SharedState.DrawingScale
		SharedState.ArcCenterY = (SharedState.OriginY + Moto4) * SharedState.DrawingScale
		SharedState.ArcRadius = (Moto3 * 2) * SharedState.DrawingScale
		' Start angles here are 90, 90 and 270, against 0, 0 and 180 in DrawAngleEdges.
		SharedState.ArcStartAngle = 90
		SharedState.ArcEndAngle = 90
		Call DrawCornerArc()
		
		SharedState.ArcCenterX = (SharedState.OriginX - Moto5) * SharedState.DrawingScale
		
		SharedState.ArcCenterY = (SharedState.OriginY - Moto4 + bt) * SharedState.DrawingScale
		SharedState.ArcRadius = (Moto3 * 2) * SharedState.DrawingScale
		SharedState.ArcStartAngle = 90
		SharedState.ArcEndAngle = 90
		Call DrawCornerArc()
		
		SharedState.ArcCenterX = (SharedState.OriginX + Moto5 - bt) * SharedState.DrawingScale
		SharedState.ArcCenterY = (SharedState.OriginY - Moto4 + bt) * SharedState.DrawingScale
		SharedState.ArcRadius = (Moto2 * 2) * SharedState.DrawingScale
		SharedState.ArcStartAngle = 270
		SharedState.ArcEndAngle = 90
		Call DrawCornerArc()
		
    End Sub

    ''' <summary>
    ''' Draws a bent-plate outline of six lines and three arcs about (OriginX, OriginY). halfWidth
    ''' and halfHeight are half-extents, and thickness is the gap between outer and inner faces on
    ''' both legs. The parameters are Object, so arithmetic on them is late bound and callers should
    ''' pass numbers.
    ''' </summary>
    Private Sub DrawAngleEdgesFlippedUpDown(ByVal sectionHeight As Object, ByVal sectionWidth As Object, _
                   ByVal thickness As Object, ByVal halfHeight As Object, _
                   ByVal halfWidth As Object, ByVal edgeRadius As Object, _
                   ByVal filletRadius As Object)

        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1) : SharedState.EntityKind = "直線"
        ' EndY = StartY * -1 gives (OriginY + halfHeight) * scale only while OriginY is 0, and the
        ' same holds for EndX below.
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale : SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale : SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()

        ' The inner face stops edgeRadius short of the top and filletRadius short of the inner
        ' corner, so the arcs below close both gaps.
        SharedState.StartX = (SharedState.OriginX - halfWidth + thickness) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - halfHeight + edgeRadius) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY + halfHeight - thickness - filletRadius) * SharedState.DrawingScale
        ApplyHeadMirror()

        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        ' The top edge stops at thickness - edgeRadius, so the arc centred at (-halfWidth +
        ' thickness, -halfHeight) closes it.
        SharedState.EndX = (SharedState.OriginX - halfWidth + (thickness - edgeRadius)) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()

        ' Inner face of the horizontal leg, now at y = halfHeight - thickness; each y here is the
        ' negation of the matching y in DrawAngleEdges.
        SharedState.StartX = (SharedState.OriginX - halfWidth + thickness + filletRadius) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWidth - edgeRadius) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + halfHeight - thickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()

        ' Full-width outer face of the horizontal leg at y = +halfHeight.
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale : SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = (SharedState.OriginY + halfHeight) * SharedState.DrawingScale : SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()

        SharedState.StartX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + halfHeight) * SharedState.DrawingScale
        ' The right end of the bottom leg rises thickness - edgeRadius, so the first arc closes
        ' it.
        SharedState.EndY = (SharedState.OriginY + halfHeight - (thickness - edgeRadius)) * SharedState.DrawingScale
        ApplyHeadMirror()


        SharedState.EntityKind = "円弧"

        ' Tip of the horizontal leg at the right end, joining the end face and the inner
        ' horizontal face, both of which stop edgeRadius short of this centre.
        SharedState.ArcCenterX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        ' Start angles here are 270, 270 and 90, the up-down counterparts of 0, 0 and 180.
        SharedState.ArcStartAngle = 270
        SharedState.ArcEndAngle = 90
        DrawCornerArc()

        ' Tip of the vertical leg, now at the top, joining the inner vertical face and the top
        ' edge.
        SharedState.ArcCenterX = (SharedState.OriginX - halfWidth + thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 270
        SharedState.ArcEndAngle = 90
        DrawCornerArc()

        ' This is the inside bend between the inner vertical and inner horizontal faces, both of
        ' which stop filletRadius short of this centre.
        SharedState.ArcCenterX = (SharedState.OriginX - halfWidth + thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = filletRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 90
        SharedState.ArcEndAngle = 90
        DrawCornerArc()

    End Sub

    ''' <summary>
    ''' Mirror image of DrawAngleEdgesFlippedUpDown about the vertical line through OriginX: X
    ''' offsets change sign and the arc start angles change quadrant. A change to one outline needs
    ''' the sign-flipped change in the other.
    ''' </summary>
    Private Sub DrawAngleEdgesFlippedBoth(ByVal sectionHeight As Object, ByVal sectionWidth As Object, _
                   ByVal thickness As Object, ByVal halfHeight As Object, _
                   ByVal halfWidth As Object, ByVal edgeRadius As Object, _
                   ByVal filletRadius As Object)

        SharedState.CurrentPen = New Pen(SharedState.NormalLineColor, 1) : SharedState.EntityKind = "直線"
        ' Outer face of the vertical leg on the right; with OriginY at 0 it spans the full height.
        SharedState.StartX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale : SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale : SharedState.EndY = SharedState.StartY * -1
        ApplyHeadMirror()

        ' The inner vertical face lies one thickness left of the outer face and has the same y
        ' limits as in DrawAngleEdgesFlippedUpDown.
        SharedState.StartX = (SharedState.OriginX + halfWidth - thickness) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY - halfHeight + edgeRadius) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY + halfHeight - thickness - filletRadius) * SharedState.DrawingScale
        ApplyHeadMirror()

        SharedState.StartX = (SharedState.OriginX + halfWidth) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX + halfWidth - (thickness - edgeRadius)) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()

        ' The inner horizontal face runs leftward, from past the fillet to edgeRadius short of the
        ' left end.
        SharedState.StartX = (SharedState.OriginX + halfWidth - thickness - filletRadius) * SharedState.DrawingScale
        SharedState.EndX = (SharedState.OriginX - halfWidth + edgeRadius) * SharedState.DrawingScale
        SharedState.StartY = (SharedState.OriginY + halfHeight - thickness) * SharedState.DrawingScale
        SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()

        ' This full-width edge has the same points as in DrawAngleEdgesFlippedUpDown, because
        ' negating x only swaps its ends.
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale : SharedState.EndX = SharedState.StartX * -1
        SharedState.StartY = (SharedState.OriginY + halfHeight) * SharedState.DrawingScale : SharedState.EndY = SharedState.StartY
        ApplyHeadMirror()

        ' The end face of the horizontal leg is at the left, at x = -halfWidth.
        SharedState.StartX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.EndX = SharedState.StartX
        SharedState.StartY = (SharedState.OriginY + halfHeight) * SharedState.DrawingScale
        SharedState.EndY = (SharedState.OriginY + halfHeight - (thickness - edgeRadius)) * SharedState.DrawingScale
        ApplyHeadMirror()


        SharedState.EntityKind = "円弧"

        SharedState.ArcCenterX = (SharedState.OriginX - halfWidth) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        ' Start angles here are 180, 180 and 0; together with the other three routines, each
        ' quadrant is used once as the leg-tip start angle.
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90
        DrawCornerArc()

        SharedState.ArcCenterX = (SharedState.OriginX + halfWidth - thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY - halfHeight) * SharedState.DrawingScale
        SharedState.ArcRadius = edgeRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 180
        SharedState.ArcEndAngle = 90
        DrawCornerArc()

        SharedState.ArcCenterX = (SharedState.OriginX + halfWidth - thickness) * SharedState.DrawingScale
        SharedState.ArcCenterY = (SharedState.OriginY + halfHeight - thickness) * SharedState.DrawingScale
        SharedState.ArcRadius = filletRadius * 2 * SharedState.DrawingScale
        SharedState.ArcStartAngle = 0
        SharedState.ArcEndAngle = 90
        DrawCornerArc()

    End Sub

End Class
