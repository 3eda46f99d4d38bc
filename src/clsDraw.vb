''' <summary>
''' Renders a concrete section with its steel bars and strips using GDI+, either onto a panel during
''' its Paint event or into a 600 by 400 bitmap for a report. Each public entry point follows the
''' same order. It takes the panel centre as origin, draws dotted reference axes and their labels,
''' picks a pixels-per-unit scale from the section geometry and draws the concrete. It then passes
''' that scale and origin to the shared bar and strip routines so every part lines up. Positions are
''' in section units with y measured upward from the centre, so screen x = x0 + scale*x and screen y
''' = y0 - scale*y throughout. SectionType 1 takes the circular path and 2 the rectangular one; any
''' other value leaves scale at 0 and draws no concrete.
''' </summary>
<Serializable()> Public Class clsDraw
    ''' <summary>
    ''' Draws the section as horizontal layers taken from concrete_pts instead of a solid outline.
    ''' Each row holds a layer centre height above the section centre in column 0 and two widths in
    ''' columns 1 and 2. The table needs at least two rows with column 0 falling by a constant step,
    ''' because that step is used as every layer's thickness. Rebar and FRP are then drawn on top
    ''' with the same scale and origin.
    ''' </summary>
    Public Sub DrawMPhiApproximation(ByRef XS As clsSection, ByRef concrete_pts(,) As Double, ByRef rebar As ArrayList, ByRef FRP As ArrayList, ByRef panel As DoubleBufferPanel, ByRef e As System.Windows.Forms.PaintEventArgs)


        Dim myGraphics As System.Drawing.Graphics = e.Graphics

        ' Wipes the surface to white first so nothing from an earlier paint shows between layers;
        ' DrawCrossSection has no such call and paints over what is already there.
        myGraphics.Clear(System.Drawing.Color.White)

        Dim Pen As New System.Drawing.Pen(System.Drawing.Brushes.Black)
        Dim concreteRec As System.Drawing.Rectangle
        Dim myPoint As Double() = New Double(2) {}

        Dim scale As Double
        Dim myY As Double
        Dim myX As Double

        ' Rectangular sections are sized so their governing dimension fills 60 percent of the
        ' panel; the circular branches do not use this factor.
        Const maxper As Double = 0.6
        ' The origin of all drawing is the panel centre in pixels, e.g. a 400 by 300 panel gives
        ' (200, 150); DrawAxisLabels later doubles x0 to reach the right edge.
        Dim x0 As Double = panel.Width / 2
        Dim y0 As Double = panel.Height / 2

        '#############################################################################
        '##########                       DRAW REFERENCE AXES               ##########
        '#############################################################################
        Pen = New Drawing.Pen(System.Drawing.Color.Black, 0.75)
        ' Axes are dotted 0.75 px lines through the origin spanning the whole panel; CSng is
        ' needed because DrawLine takes Single coordinates here.
        Pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        myGraphics.DrawLine(Pen, 0, CSng(y0), panel.Width, CSng(y0))
        myGraphics.DrawLine(Pen, CSng(x0), 0, CSng(x0), panel.Height)

        Call DrawAxisLabels(myGraphics, x0, y0)
        '#############################################################################
        '##########                       DRAW CROSS SECTION                ##########
        '#############################################################################
        If XS.SectionType = 1 Then 'this is a circular section
            If XS.CircularXS.UnconfinedDiameter > XS.CircularXS.ConfinedDiameter Then
                ' Half the panel diagonal is divided by the larger of the two diameters, so that
                ' diameter is drawn as half the diagonal: a 400 by 300 panel has a 500 px
                ' diagonal, and a 500-unit diameter gives scale 0.5 px per unit and a 250 px wide
                ' section.
                scale = (0.5) * Math.Sqrt((panel.Height ^ 2 + panel.Width ^ 2)) / XS.CircularXS.UnconfinedDiameter 'needed later!
            Else
                scale = (0.5) * Math.Sqrt((panel.Height ^ 2 + panel.Width ^ 2)) / XS.CircularXS.ConfinedDiameter
            End If
            ' Layer thickness is the gap between the first two rows, e.g. centres 100 and 80 give
            ' 20; fewer than two rows raises IndexOutOfRangeException, and rows ordered upward
            ' give a negative thickness.
            myY = concrete_pts(0, 0) - concrete_pts(1, 0)

            For i As Integer = 0 To concrete_pts.GetLength(0) - 1
                ' Centred on x0 with total width columns 1 plus 2, and vertically on the row's
                ' centre height. With scale 0.5, row (100, 50, 200) and thickness 20 it is 125 px
                ' wide and 10 px tall, with its top 55 px above y0. The Double values are rounded
                ' to whole pixels when passed to Rectangle's Integer parameters.
                concreteRec = New Rectangle(x0 - 0.5 * scale * (concrete_pts(i, 1) + concrete_pts(i, 2)), y0 - scale * (concrete_pts(i, 0) + myY / 2), scale * (concrete_pts(i, 1) + concrete_pts(i, 2)), scale * myY)
                Pen = New Drawing.Pen(System.Drawing.Color.Black, 0.5)
                myGraphics.FillRectangle(Drawing.Brushes.LightGray, concreteRec)
                myGraphics.DrawRectangle(Pen, concreteRec)
                Pen.Dispose()
                ' For a confined section a dark-gray band of column 2's width alone is drawn over
                ' the same layer, so the lighter remainder on each side shows the outer part.
                If XS.CircularXS.Confined Then
                    concreteRec = New Rectangle(x0 - 0.5 * scale * concrete_pts(i, 2), y0 - scale * (concrete_pts(i, 0) + myY / 2), scale * concrete_pts(i, 2), scale * myY)
                    Pen = New Drawing.Pen(System.Drawing.Color.Black, 0.5)
                    myGraphics.FillRectangle(Drawing.Brushes.DarkGray, concreteRec)
                    myGraphics.DrawRectangle(Pen, concreteRec)
                    Pen.Dispose()
                End If
            Next

        ElseIf XS.SectionType = 2 Then 'this is a rectangular section
            If XS.RectangularXS.Confined Then
                ' The unconfined size sets the scale only when it exceeds the confined size in
                ' both depth and width; otherwise the confined depth and width set it.
                If XS.RectangularXS.UnconfinedDepth > XS.RectangularXS.ConfinedDepth And XS.RectangularXS.UnconfinedWidth > XS.RectangularXS.ConfinedWidth Then
                    ' The smaller of height/depth and width/width picks the tighter direction so
                    ' the section fits both ways. A 400 by 300 panel and a section 500 wide by 300
                    ' deep give 1.0 against 0.8, so width governs: scale = 0.6*400/500 = 0.48,
                    ' drawing 240 by 144 px.
                    If panel.Height / XS.RectangularXS.UnconfinedDepth < panel.Width / XS.RectangularXS.UnconfinedWidth Then
                        scale = maxper * panel.Height / XS.RectangularXS.UnconfinedDepth
                    Else
                        scale = maxper * panel.Width / XS.RectangularXS.UnconfinedWidth
                    End If
                Else
                    If panel.Height / XS.RectangularXS.ConfinedDepth < panel.Width / XS.RectangularXS.ConfinedWidth Then
                        scale = maxper * panel.Height / XS.RectangularXS.ConfinedDepth
                    Else
                        scale = maxper * panel.Width / XS.RectangularXS.ConfinedWidth
                    End If
                End If
            Else
                ' An unconfined section is always scaled by its unconfined width and depth.
                If panel.Height / XS.RectangularXS.UnconfinedDepth < panel.Width / XS.RectangularXS.UnconfinedWidth Then
                    scale = maxper * panel.Height / XS.RectangularXS.UnconfinedDepth
                Else
                    scale = maxper * panel.Width / XS.RectangularXS.UnconfinedWidth
                End If
            End If

            ' Layer thickness and rectangles follow the same rules as in the circular branch; only
            ' the scale differs.
            myY = concrete_pts(0, 0) - concrete_pts(1, 0)
            For i As Integer = 0 To concrete_pts.GetLength(0) - 1
                concreteRec = New Rectangle(x0 - 0.5 * scale * (concrete_pts(i, 1) + concrete_pts(i, 2)), y0 - scale * (concrete_pts(i, 0) + myY / 2), scale * (concrete_pts(i, 1) + concrete_pts(i, 2)), scale * myY)
                Pen = New Drawing.Pen(System.Drawing.Color.Black, 0.5)
                myGraphics.FillRectangle(Drawing.Brushes.LightGray, concreteRec)
                myGraphics.DrawRectangle(Pen, concreteRec)
                Pen.Dispose()
                If XS.RectangularXS.Confined Then
                    concreteRec = New Rectangle(x0 - 0.5 * scale * concrete_pts(i, 2), y0 - scale * (concrete_pts(i, 0) + myY / 2), scale * concrete_pts(i, 2), scale * myY)
                    Pen = New Drawing.Pen(System.Drawing.Color.Black, 0.5)
                    myGraphics.FillRectangle(Drawing.Brushes.DarkGray, concreteRec)
                    myGraphics.DrawRectangle(Pen, concreteRec)
                    Pen.Dispose()
                End If
            Next
        End If
        '#############################################################################
        '##########                     DRAW FLEXURE REINFORCING STEEL      ##########
        '#############################################################################

        Call DrawFlexReinfSteel(myGraphics, rebar, scale, x0, y0)

        '#############################################################################
        '##########                         DRAW  EBFRP    SHEET                ##########
        '#############################################################################

        Call DrawEBFRP(myGraphics, FRP, scale, x0, y0)
    End Sub

    ''' <summary>
    ''' Draws the same picture as DrawCrossSection into a new 600 by 400 bitmap and returns it, and
    ''' the caller owns the image. Origin and scale still come from the panel's size, so the layout
    ''' matches the panel and anything beyond 600 by 400 pixels is clipped. Nothing clears the
    ''' bitmap first, so unpainted pixels keep its initial contents.
    ''' </summary>
    Public Function DrawCrossSectionForReport(ByRef XS As clsSection, ByRef rebar As ArrayList, ByRef FRP As ArrayList, ByRef panel As DoubleBufferPanel) As Drawing.Image
        Dim myBitmap As System.Drawing.Bitmap = New System.Drawing.Bitmap(600, 400)
        Dim myGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(myBitmap)

        Dim Pen As New System.Drawing.Pen(System.Drawing.Brushes.Black)
        Dim concreteRec As System.Drawing.Rectangle
        Dim myPoint As Double() = New Double(2) {}

        Dim scale As Double
        Dim myY As Double
        Dim myX As Double

        Const maxper As Double = 0.6
        Dim x0 As Double = panel.Width / 2
        Dim y0 As Double = panel.Height / 2

        '#############################################################################
        '##########                       DRAW REFERENCE AXES               ##########
        '#############################################################################
        Pen = New Drawing.Pen(System.Drawing.Color.Black, 0.75)
        Pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        myGraphics.DrawLine(Pen, 0, CSng(y0), panel.Width, CSng(y0))
        myGraphics.DrawLine(Pen, CSng(x0), 0, CSng(x0), panel.Height)

        Call DrawAxisLabels(myGraphics, x0, y0)

        If XS.SectionType = 1 Then 'this is a circular section
            If XS.CircularXS.UnconfinedDiameter > XS.CircularXS.ConfinedDiameter Then
                scale = (0.5) * Math.Sqrt((panel.Height ^ 2 + panel.Width ^ 2)) / XS.CircularXS.UnconfinedDiameter 'needed later!
            Else
                scale = (0.5) * Math.Sqrt((panel.Height ^ 2 + panel.Width ^ 2)) / XS.CircularXS.ConfinedDiameter
            End If
            ' Unlike DrawMPhiApproximation, the solid outline is drawn from the stored diameters
            ' rather than from a layer table.
            Call Me.DrawCircularCrossSection(myGraphics, XS.CircularXS, scale, x0, y0)
        ElseIf XS.SectionType = 2 Then 'this is a rectangular section
            If XS.RectangularXS.Confined = True Then
                If XS.RectangularXS.UnconfinedDepth > XS.RectangularXS.ConfinedDepth And XS.RectangularXS.UnconfinedWidth > XS.RectangularXS.ConfinedWidth Then
                    If panel.Height / XS.RectangularXS.UnconfinedDepth < panel.Width / XS.RectangularXS.UnconfinedWidth Then
                        scale = maxper * panel.Height / XS.RectangularXS.UnconfinedDepth
                    Else
                        scale = maxper * panel.Width / XS.RectangularXS.UnconfinedWidth
                    End If
                Else
                    If panel.Height / XS.RectangularXS.ConfinedDepth < panel.Width / XS.RectangularXS.ConfinedWidth Then
                        scale = maxper * panel.Height / XS.RectangularXS.ConfinedDepth
                    Else
                        scale = maxper * panel.Width / XS.RectangularXS.ConfinedWidth
                    End If
                End If
            Else
                If panel.Height / XS.RectangularXS.UnconfinedDepth < panel.Width / XS.RectangularXS.UnconfinedWidth Then
                    scale = maxper * panel.Height / XS.RectangularXS.UnconfinedDepth
                Else
                    scale = maxper * panel.Width / XS.RectangularXS.UnconfinedWidth
                End If
            End If
            Call Me.DrawRectangularCrossSection(myGraphics, XS.RectangularXS, scale, x0, y0)
        End If

        '#############################################################################
        '##########                     DRAW FLEXURE REINFORCING STEEL      ##########
        '#############################################################################
        Call DrawFlexReinfSteel(myGraphics, rebar, scale, x0, y0)
        '#############################################################################
        '##########                         DRAW  EBFRP    SHEET                ##########
        '#############################################################################
        Call DrawEBFRP(myGraphics, FRP, scale, x0, y0)

        ' Only the Graphics wrapper is released here; the bitmap stays valid for the caller.
        myGraphics.Dispose()
        Return myBitmap
    End Function

    ''' <summary>
    ''' Paints the solid section during the panel's Paint event through e.Graphics, which belongs to
    ''' the event and is not disposed here. The scale rules match DrawMPhiApproximation, so a
    ''' section drawn both ways lines up.
    ''' </summary>
    Public Sub DrawCrossSection(ByRef XS As clsSection, ByRef rebar As ArrayList, ByRef FRP As ArrayList, ByRef panel As DoubleBufferPanel, ByRef e As System.Windows.Forms.PaintEventArgs)

        Dim myGraphics As System.Drawing.Graphics = e.Graphics

        Dim Pen As New System.Drawing.Pen(System.Drawing.Brushes.Black)
        Dim concreteRec As System.Drawing.Rectangle
        Dim myPoint As Double() = New Double(2) {}

        Dim scale As Double
        Dim myY As Double
        Dim myX As Double

        Const maxper As Double = 0.6
        Dim x0 As Double = panel.Width / 2
        Dim y0 As Double = panel.Height / 2

        '#############################################################################
        '##########                       DRAW REFERENCE AXES               ##########
        '#############################################################################
        Pen = New Drawing.Pen(System.Drawing.Color.Black, 0.75)
        Pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        myGraphics.DrawLine(Pen, 0, CSng(y0), panel.Width, CSng(y0))
        myGraphics.DrawLine(Pen, CSng(x0), 0, CSng(x0), panel.Height)

        Call DrawAxisLabels(myGraphics, x0, y0)
        '#############################################################################
        '##########                       DRAW CROSS SECTION                ##########
        '#############################################################################
        If XS.SectionType = 1 Then 'this is a circular section
            If XS.CircularXS.UnconfinedDiameter > XS.CircularXS.ConfinedDiameter Then
                scale = (0.5) * Math.Sqrt((panel.Height ^ 2 + panel.Width ^ 2)) / XS.CircularXS.UnconfinedDiameter 'needed later!
            Else
                scale = (0.5) * Math.Sqrt((panel.Height ^ 2 + panel.Width ^ 2)) / XS.CircularXS.ConfinedDiameter
            End If

            Call Me.DrawCircularCrossSection(myGraphics, XS.CircularXS, scale, x0, y0)

        ElseIf XS.SectionType = 2 Then 'this is a rectangular section
            If XS.RectangularXS.Confined = True Then
                If XS.RectangularXS.UnconfinedDepth > XS.RectangularXS.ConfinedDepth And XS.RectangularXS.UnconfinedWidth > XS.RectangularXS.ConfinedWidth Then
                    If panel.Height / XS.RectangularXS.UnconfinedDepth < panel.Width / XS.RectangularXS.UnconfinedWidth Then
                        scale = maxper * panel.Height / XS.RectangularXS.UnconfinedDepth
                    Else
                        scale = maxper * panel.Width / XS.RectangularXS.UnconfinedWidth
                    End If
                Else
                    If panel.Height / XS.RectangularXS.ConfinedDepth < panel.Width / XS.RectangularXS.ConfinedWidth Then
                        scale = maxper * panel.Height / XS.RectangularXS.ConfinedDepth
                    Else
                        scale = maxper * panel.Width / XS.RectangularXS.ConfinedWidth
                    End If
                End If
            Else
                If panel.Height / XS.RectangularXS.UnconfinedDepth < panel.Width / XS.RectangularXS.UnconfinedWidth Then
                    scale = maxper * panel.Height / XS.RectangularXS.UnconfinedDepth
                Else
                    scale = maxper * panel.Width / XS.RectangularXS.UnconfinedWidth
                End If
            End If

            Call Me.DrawRectangularCrossSection(myGraphics, XS.RectangularXS, scale, x0, y0)
        End If

        '#############################################################################
        '##########                     DRAW FLEXURE REINFORCING STEEL      ##########
        '#############################################################################

        Call DrawFlexReinfSteel(myGraphics, rebar, scale, x0, y0)

        '#############################################################################
        '##########                         DRAW  EBFRP    SHEET                ##########
        '#############################################################################

        Call DrawEBFRP(myGraphics, FRP, scale, x0, y0)
    End Sub

    ''' <summary>
    ''' Each strip entry is a Double array. Index 0 is the strip centre above the section centre,
    ''' index 1 its thickness (drawn as height), and index 2 its width. Strips are centred on the
    ''' vertical axis.
    ''' </summary>
    ''' <summary>
    ''' Labels the reference axes: "x" just inside the right end of the x axis and "y" at the top
    ''' of the y axis, each offset by 1.1 times its text size.
    ''' </summary>
    Private Sub DrawAxisLabels(ByRef myGraphics As System.Drawing.Graphics, ByVal x0 As Double, ByVal y0 As Double)
        Dim myDx As Double
        Dim myDy As Double
        ' Using releases the font and brush once both labels are drawn, even if drawing throws.
        Using axisFont As New System.Drawing.Font("System", 15), axisBrush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)
            myDx = myGraphics.MeasureString("x", axisFont).Width
            myDy = myGraphics.MeasureString("x", axisFont).Height
            ' x0*2 recovers the panel width because every caller passes half of it.
            myGraphics.DrawString("x", axisFont, axisBrush, x0 * 2 - myDx * 1.1, y0 - myDy * 1.1)

            myDx = myGraphics.MeasureString("y", axisFont).Width
            myDy = myGraphics.MeasureString("y", axisFont).Height
            ' A y of minus a quarter of the text height starts the label's box just above the
            ' panel's top edge.
            myGraphics.DrawString("y", axisFont, axisBrush, x0 - myDx * 1.1, myDy * -0.25)
        End Using
    End Sub

    ''' <summary>
    ''' Fills each strip as a red rectangle with no outline. Each ArrayList element must be a Double
    ''' array of at least three items, or the loop's cast or indexing fails. Every caller runs it
    ''' last, so strips are painted over the concrete and bars.
    ''' </summary>
    Private Sub DrawEBFRP(ByRef myGraphics As System.Drawing.Graphics, ByRef EBFRP As ArrayList, ByVal scale As Double, ByVal x0 As Double, ByVal y0 As Double)
        Dim rebarRec As Rectangle
        Dim i As Double() = New Double(2) {}
        Dim Pen As New System.Drawing.Pen(System.Drawing.Brushes.Black)
        Dim myDimension As Integer

        For Each i In EBFRP
            ' Strip thickness in pixels is rounded on assignment to Integer, then held to at least
            ' 1 so thin strips stay visible: thickness 1.2 at scale 0.48 gives 0.576, rounded to
            ' 1, while 0.5 gives 0.24, rounded to 0 and raised to 1.
            myDimension = scale * i(1)
            If myDimension < 1 Then myDimension = 1
            If i(0) > 0 Then
                ' The top edge is y0 - scale*(centre + thickness/2), so the strip is centred on
                ' its stored height; the drawn height uses the clamped pixel thickness, not
                ' scale*i(1).
                rebarRec = New Rectangle(x0 + scale * (-i(2)) * 0.5, y0 + scale * (-i(0) - 0.5 * i(1)), scale * i(2), myDimension)
            Else
                rebarRec = New Rectangle(x0 + scale * (-i(2)) * 0.5, y0 + scale * (-i(0) - 0.5 * i(1)), scale * i(2), myDimension)
            End If
            myGraphics.FillRectangle(Drawing.Brushes.Red, rebarRec)
        Next

    End Sub
    ''' <summary>
    ''' Draws each bar as a black filled circle with a 1 px outline. Elements are Double arrays
    ''' holding the bar centre's x and y from the section centre (y upward) in indexes 0 and 1 and a
    ''' bar area in index 2.
    ''' </summary>
    Private Sub DrawFlexReinfSteel(ByRef myGraphics As System.Drawing.Graphics, ByRef rebar As ArrayList, ByVal scale As Double, ByVal x0 As Double, ByVal y0 As Double)
        Dim Pen As New System.Drawing.Pen(System.Drawing.Brushes.Black)
        Dim d As Double
        Dim rebarRec As Rectangle
        Dim i As Double() = New Double(2) {}
        For Each i In rebar
            ' Entries with zero area are skipped, so they draw nothing.
            If i(2) <> 0 Then
                ' This is the diameter of a circle of that area, d = sqrt(4A/pi): area 314.159
                ' gives d = 20, which at scale 0.5 is a 10 px circle.
                d = Math.Sqrt(4 * i(2) / 3.14159)
                ' A bounding square of side scale*d centred on the bar, with y flipped so positive
                ' values sit above the origin.
                rebarRec = New Rectangle(x0 + scale * (i(0) - 0.5 * d), y0 + scale * (-i(1) - 0.5 * d), scale * d, scale * d)
                myGraphics.FillEllipse(System.Drawing.Brushes.Black, rebarRec)
                myGraphics.DrawEllipse(Pen, rebarRec)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws the solid circular section: a light-gray disk of the unconfined diameter with a 2 px
    ''' edge, plus a dark-gray disk of the confined diameter over it when Confined is set.
    ''' </summary>
    Private Sub DrawCircularCrossSection(ByRef myGraphics As System.Drawing.Graphics, ByRef CircularXS As clsSection.clsCircularXS, ByVal scale As Double, ByVal x0 As Double, ByVal y0 As Double)
        Dim Pen As New System.Drawing.Pen(System.Drawing.Brushes.Black)
        Dim r1 As Double = 0.0
        Dim r2 As Double = 0.0
        Dim concreteRec As Rectangle
        ' r1 and r2 hold diameters; each bounding square is one diameter on a side, centred on the
        ' origin.
        r1 = CircularXS.UnconfinedDiameter
        r2 = CircularXS.ConfinedDiameter

        If CircularXS.Confined = True Then
            concreteRec = New Rectangle(x0 - scale * r1 / 2, y0 - scale * r1 / 2, scale * r1, scale * r1)
            myGraphics.FillEllipse(Drawing.Brushes.LightGray, concreteRec)
            Pen = New Drawing.Pen(System.Drawing.Color.Black, 2)
            myGraphics.DrawEllipse(Pen, concreteRec)


            ' Without a positive confined diameter only the outer disk is drawn.
            If r2 > 0 Then
                concreteRec = New Rectangle(x0 - 0.5 * scale * r2, y0 - 0.5 * scale * r2, scale * r2, scale * r2)
                ' With no unconfined diameter the inner disk is the only visible boundary, so it
                ' takes the 2 px outer edge weight; otherwise its 1 px edge marks it as inner.
                If CircularXS.UnconfinedDiameter = 0 Then
                    Pen = New Drawing.Pen(System.Drawing.Color.Black, 2)
                Else
                    Pen = New Drawing.Pen(System.Drawing.Color.Black, 1)
                End If
                myGraphics.FillEllipse(Drawing.Brushes.DarkGray, concreteRec)
                myGraphics.DrawEllipse(Pen, concreteRec)
            End If
        Else
            concreteRec = New Rectangle(x0 - scale * r1 / 2, y0 - scale * r1 / 2, scale * r1, scale * r1)
            myGraphics.FillEllipse(Drawing.Brushes.LightGray, concreteRec)
            Pen = New Drawing.Pen(System.Drawing.Color.Black, 2)
            myGraphics.DrawEllipse(Pen, concreteRec)
        End If
    End Sub
    ''' <summary>
    ''' Follows the circular layering for rectangles: the unconfined rectangle is drawn in light
    ''' gray with a 2 px edge. When Confined is set, the confined rectangle is then drawn over it in
    ''' dark gray.
    ''' </summary>
    Private Sub DrawRectangularCrossSection(ByRef myGraphics As System.Drawing.Graphics, ByRef RectXS As clsSection.clsRectangularXS, ByVal scale As Double, ByVal x0 As Double, ByVal y0 As Double)
        Dim pen As New System.Drawing.Pen(System.Drawing.Brushes.Black)

        Dim d1_Width As Double = RectXS.UnconfinedWidth
        Dim d2_Depth As Double = RectXS.UnconfinedDepth
        Dim d3_Width As Double
        Dim d4_depth As Double
        Dim concreteRec As Rectangle
        d3_Width = RectXS.ConfinedWidth
        d4_depth = RectXS.ConfinedDepth

        If RectXS.Confined = True Then
            concreteRec = New Rectangle(x0 - 0.5 * scale * d1_Width, y0 - 0.5 * scale * d2_Depth, scale * d1_Width, scale * d2_Depth)
            pen = New Drawing.Pen(System.Drawing.Color.Black, 2)
            myGraphics.FillRectangle(Drawing.Brushes.LightGray, concreteRec)
            myGraphics.DrawRectangle(pen, concreteRec)

            concreteRec = New Rectangle(x0 - 0.5 * scale * d3_Width, y0 - 0.5 * scale * d4_depth, scale * d3_Width, scale * d4_depth)
            ' If either unconfined dimension is zero the outer rectangle is empty, so the confined
            ' one takes the 2 px outer edge.
            If RectXS.UnconfinedDepth = 0 Or RectXS.UnconfinedWidth = 0 Then
                pen = New Drawing.Pen(System.Drawing.Color.Black, 2)
            Else
                pen = New Drawing.Pen(System.Drawing.Color.Black, 1)
            End If
            myGraphics.FillRectangle(Drawing.Brushes.DarkGray, concreteRec)
            myGraphics.DrawRectangle(pen, concreteRec)
        ElseIf RectXS.Confined = False Then
            concreteRec = New Rectangle(x0 - 0.5 * scale * d1_Width, y0 - 0.5 * scale * d2_Depth, scale * d1_Width, scale * d2_Depth)
            pen = New Drawing.Pen(System.Drawing.Color.Black, 2)
            myGraphics.FillRectangle(Drawing.Brushes.LightGray, concreteRec)
            myGraphics.DrawRectangle(pen, concreteRec)
        End If
    End Sub
End Class
