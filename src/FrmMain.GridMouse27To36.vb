' Handles mouse presses, drags and releases on two groups of picture boxes on the main form, each
' paired with the box numbered 32 higher; every handler returns early unless both boxes of its
' pair hold an image. A non-right press on PictureBox56 to 58 either passes a mode string to the
' matching DispPic…toPic9 routine or records the press point, once scaled into image coordinates
' and once raw in display coordinates. While the left button is held over PictureBox27 to 36, the
' box is repainted and a dashed magenta rectangle is drawn from the stored display point, shaped
' by RadioButton2, 16 or 17. A right release calls DrawPrintImage then CopyFilesTotempimage; any
' other release either hides PictureBox9 or stores the end point and calls DrawSquerePrintImage.
' The start and end positions are form-level fields shared by all boxes, so drags and releases
' read whatever the latest press stored.
Option Strict Off
Option Explicit On

Imports System.Drawing.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Press handler for PictureBox56, paired with PictureBox88. Depending on which mode radio
    ''' button is checked, it hands the whole action to DispPic88toPic9 with "ALL", "R90" or "L90".
    ''' With none of those checked, it only records where the press happened. Nothing is drawn here;
    ''' the drag and release handlers later read the stored start point.
    ''' </summary>
    Private Sub PictureBox56_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox56.MouseDown
        ' Both boxes of the pair must hold an image, because the later steps work on that pairing;
        ' if either is empty, the press is ignored and the stored start point keeps its previous
        ' value.
        With PictureBox56
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox88
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        ' Right presses are dropped here because the right button's action happens on release.
        ' Left and middle presses both continue.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        ' RadioButton1, 14 and 15 are tested in that order. If more than one reads as checked, the
        ' first one wins. In these modes the press triggers the display routine at once and no
        ' start point is recorded.
        If RadioButton1.Checked = True Then
            DispPic88toPic9("ALL")
        Else
            If RadioButton14.Checked = True Then
                DispPic88toPic9("R90")
            Else
                If RadioButton15.Checked = True Then
                    DispPic88toPic9("L90")
                Else
                    ' Converts the press from screen pixels to image pixels by dividing by this
                    ' box's ratio. CInt rounds halves to even: with a ratio of 2, e.X = 101 gives
                    ' 50.5 → 50 and e.X = 103 gives 51.5 → 52. A zero ratio makes the division
                    ' produce an infinite or undefined value, which CInt rejects with an
                    ' exception.
                    gintXposStart = CInt(e.X / gsngRatioP56)
                    gintYposStart = CInt(e.Y / gsngRatioP56)
                    ' The unscaled point is kept separately because the drag rectangle is drawn on
                    ' the control surface in display pixels, not in image pixels.
                    gintDspXposStart = e.X
                    gintDspYposStart = e.Y
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same press logic for PictureBox57, paired with PictureBox89 and its display routine
    ''' DispPic89toPic9. It writes the same shared start fields, so a press here replaces any start
    ''' point left by another box.
    ''' </summary>
    Private Sub PictureBox57_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox57.MouseDown
        With PictureBox57
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox89
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        ' The mode strings are the same three as in the other press handlers; only the target
        ' routine differs.
        If RadioButton1.Checked = True Then
            DispPic89toPic9("ALL")
        Else
            If RadioButton14.Checked = True Then
                DispPic89toPic9("R90")
            Else
                If RadioButton15.Checked = True Then
                    DispPic89toPic9("L90")
                Else
                    ' Scaled with gsngRatioP57, the ratio belonging to this box. For example, e.X
                    ' = 150 with a ratio of 0.5 stores 300.
                    gintXposStart = CInt(e.X / gsngRatioP57)
                    gintYposStart = CInt(e.Y / gsngRatioP57)
                    gintDspXposStart = e.X
                    gintDspYposStart = e.Y
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same press logic for PictureBox58, paired with PictureBox90 and DispPic90toPic9. The shared
    ''' start fields it sets are read by whichever drag or release handler runs next.
    ''' </summary>
    Private Sub PictureBox58_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox58.MouseDown
        With PictureBox58
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox90
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        ' A mode press leaves the shared start fields untouched, so they still hold the last point
        ' recorded in a non-mode press.
        If RadioButton1.Checked = True Then
            DispPic90toPic9("ALL")
        Else
            If RadioButton14.Checked = True Then
                DispPic90toPic9("R90")
            Else
                If RadioButton15.Checked = True Then
                    DispPic90toPic9("L90")
                Else
                    ' Uses gsngRatioP58; each box keeps its own scale, so the same click position
                    ' can give different image coordinates in different boxes.
                    gintXposStart = CInt(e.X / gsngRatioP58)
                    gintYposStart = CInt(e.Y / gsngRatioP58)
                    gintDspXposStart = e.X
                    gintDspYposStart = e.Y
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Drag feedback for PictureBox27, paired with PictureBox59. On each move with the left button
    ''' down, it erases the previous rubber-band rectangle by repainting the control, then draws a
    ''' new one from the stored display start to the cursor. Nothing here changes the stored
    ''' coordinates; the release handler computes the end point itself.
    ''' </summary>
    Private Sub PictureBox27_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox27.MouseMove
        Dim myPen As System.Drawing.Pen
        Dim g As Graphics
        With PictureBox27
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        ' The partner-image check matches the press and release handlers, so no rectangle appears
        ' over a pair that the release would ignore.
        With PictureBox59
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        ' Right drags and the three mode selections draw nothing. In those modes the press already
        ' acted through the display routine, so no selection box is wanted.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        ' MouseMove also fires with no button held, and with the middle button; only a left drag
        ' draws a rectangle.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The Graphics object draws straight onto the control surface and does not keep what
            ' it draws. Any repaint of the box wipes the rectangle, which is why the Refresh call
            ' below works as an eraser.
            g = PictureBox27.CreateGraphics()
            myPen = New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            ' Refresh repaints the box right away, removing the rectangle drawn on the previous
            ' move. It must come before drawing; called afterwards, it would erase the new
            ' rectangle. If no shape radio button is checked, the box is still cleared and left
            ' empty.
            PictureBox27.Refresh()
            ' The height for the 4:3 shape is three quarters of the dragged width, rounded by CInt
            ' with halves going to even. For a start x of 40 and cursor x of 200, the width is 160
            ' and the height 120. A width of 6 gives 4.5 → 4, and a width of 10 gives 7.5 → 8.
            Dim YWidthCut As Integer = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            ' Free shape: width and height follow the cursor on both axes. Start (40,30) with
            ' cursor (200,90) gives 160 × 60.
            If RadioButton2.Checked = True Then
                g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.Y - gintDspYposStart))
            Else
                ' Square shape: the height reuses the horizontal distance, so the cursor's y is
                ' ignored. The same drag gives 160 × 160.
                If RadioButton16.Checked = True Then
                    g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.X - gintDspXposStart))
                Else
                    ' 4:3 shape: with the same drag, the height is YWidthCut, giving 160 × 120;
                    ' vertical cursor movement again has no effect.
                    If RadioButton17.Checked = True Then
                        g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), YWidthCut)
                    End If
                End If
            End If

            ' Both objects are created on every move, so both are disposed each time to avoid
            ' piling up drawing handles while dragging.
            g.Dispose()
            myPen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox27. A right release runs the print-image path for "Pic27". Any
    ''' other release either hides PictureBox9 in the three mode selections or finishes a selection.
    ''' In that last case, it converts the release point with this box's ratio and calls
    ''' DrawSquerePrintImage, which must then combine these end fields with the start fields left by
    ''' the last press.
    ''' </summary>
    Private Sub PictureBox27_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox27.MouseUp
        With PictureBox27
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox59
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        ' DrawPrintImage runs before CopyFilesTotempimage, both given the same box tag. This is
        ' the only handler in which the right button does something; the press and drag handlers
        ' ignore it.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic27")
            CopyFilesTotempimage("Pic27")

        Else
            ' In each of the three mode selections, a non-right release hides PictureBox9 unless
            ' CheckBox2 is checked, so checking CheckBox2 keeps it shown after release. The three
            ' branches do the same thing.
            If RadioButton1.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            Else
                If RadioButton14.Checked = True Then
                    If CheckBox2.Checked = False Then
                        PictureBox9.Visible = False
                    End If
                Else
                    If RadioButton15.Checked = True Then
                        If CheckBox2.Checked = False Then
                            PictureBox9.Visible = False
                        End If
                    Else
                        ' The end point is stored in image coordinates with gsngRatioP27, using
                        ' the same halves-to-even rounding as the start. For example, e.X = 205
                        ' with a ratio of 2 gives 102.5 → 102.
                        gintXposEnd = CInt(e.X / gsngRatioP27)
                        gintYposEnd = CInt(e.Y / gsngRatioP27)
                        ' Called only after both end fields are set, so the routine sees a
                        ' complete end point for "Pic27".
                        DrawSquerePrintImage("Pic27")
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drag feedback for PictureBox28, paired with PictureBox60. Same guards, pen and shape rules
    ''' as the other drag handlers, drawing on PictureBox28's own surface from the shared display
    ''' start point.
    ''' </summary>
    Private Sub PictureBox28_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox28.MouseMove
        Dim myPen As System.Drawing.Pen
        Dim g As Graphics
        With PictureBox28
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox60
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            g = PictureBox28.CreateGraphics()
            myPen = New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            ' The previous rectangle is wiped before the new one is drawn; reversing these steps
            ' would leave nothing visible.
            PictureBox28.Refresh()
            ' Three-quarter height of the horizontal drag; a drag of 80 pixels gives 60.
            Dim YWidthCut As Integer = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            If RadioButton2.Checked = True Then
                g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.Y - gintDspYposStart))
            Else
                If RadioButton16.Checked = True Then
                    g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.X - gintDspXposStart))
                Else
                    If RadioButton17.Checked = True Then
                        g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), YWidthCut)
                    End If
                End If
            End If

            g.Dispose()
            myPen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Release handler for PictureBox28, paired with PictureBox60: right release prints and copies
    ''' with tag "Pic28", mode releases may hide PictureBox9, and otherwise the end point is stored
    ''' and DrawSquerePrintImage("Pic28") runs.
    ''' </summary>
    Private Sub PictureBox28_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox28.MouseUp
        With PictureBox28
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox60
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic28")
            CopyFilesTotempimage("Pic28")

        Else
            If RadioButton1.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            Else
                If RadioButton14.Checked = True Then
                    If CheckBox2.Checked = False Then
                        PictureBox9.Visible = False
                    End If
                Else
                    If RadioButton15.Checked = True Then
                        If CheckBox2.Checked = False Then
                            PictureBox9.Visible = False
                        End If
                    Else
                        ' Scaled by gsngRatioP28, which must be non-zero for CInt to accept the
                        ' result.
                        gintXposEnd = CInt(e.X / gsngRatioP28)
                        gintYposEnd = CInt(e.Y / gsngRatioP28)
                        DrawSquerePrintImage("Pic28")
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drag feedback for PictureBox29, paired with PictureBox61. It only draws while the left
    ''' button is held and none of RadioButton1, 14 or 15 is checked.
    ''' </summary>
    Private Sub PictureBox29_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox29.MouseMove
        Dim myPen As System.Drawing.Pen
        Dim g As Graphics
        With PictureBox29
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox61
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            g = PictureBox29.CreateGraphics()
            myPen = New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            ' Clearing first gives a single moving rectangle instead of a trail of old ones.
            PictureBox29.Refresh()
            Dim YWidthCut As Integer = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            If RadioButton2.Checked = True Then
                g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.Y - gintDspYposStart))
            Else
                If RadioButton16.Checked = True Then
                    g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.X - gintDspXposStart))
                Else
                    If RadioButton17.Checked = True Then
                        g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), YWidthCut)
                    End If
                End If
            End If

            g.Dispose()
            myPen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Release handler for PictureBox29, paired with PictureBox61, with tag "Pic29". A release
    ''' without CheckBox2 checked in a mode selection hides PictureBox9; otherwise nothing in this
    ''' handler shows it again.
    ''' </summary>
    Private Sub PictureBox29_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox29.MouseUp
        With PictureBox29
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox61
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic29")
            CopyFilesTotempimage("Pic29")

        Else
            If RadioButton1.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            Else
                If RadioButton14.Checked = True Then
                    If CheckBox2.Checked = False Then
                        PictureBox9.Visible = False
                    End If
                Else
                    If RadioButton15.Checked = True Then
                        If CheckBox2.Checked = False Then
                            PictureBox9.Visible = False
                        End If
                    Else
                        ' End point in image pixels via gsngRatioP29, read later together with the
                        ' shared start fields.
                        gintXposEnd = CInt(e.X / gsngRatioP29)
                        gintYposEnd = CInt(e.Y / gsngRatioP29)
                        DrawSquerePrintImage("Pic29")
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drag feedback for PictureBox30, paired with PictureBox62. The rectangle's top-left is always
    ''' the stored press point, so its size comes only from the cursor's distance from that point.
    ''' </summary>
    Private Sub PictureBox30_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox30.MouseMove
        Dim myPen As System.Drawing.Pen
        Dim g As Graphics
        With PictureBox30
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox62
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            g = PictureBox30.CreateGraphics()
            myPen = New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            PictureBox30.Refresh()
            ' A leftward drag makes the width negative, and this height then turns negative too,
            ' with the same rounding; for example, a width of −10 gives −7.5 → −8.
            Dim YWidthCut As Integer = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            If RadioButton2.Checked = True Then
                g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.Y - gintDspYposStart))
            Else
                If RadioButton16.Checked = True Then
                    g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.X - gintDspXposStart))
                Else
                    If RadioButton17.Checked = True Then
                        g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), YWidthCut)
                    End If
                End If
            End If

            g.Dispose()
            myPen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Release handler for PictureBox30, paired with PictureBox62, tag "Pic30"; otherwise the same
    ''' branching as the other release handlers.
    ''' </summary>
    Private Sub PictureBox30_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox30.MouseUp
        With PictureBox30
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox62
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic30")
            CopyFilesTotempimage("Pic30")

        Else
            If RadioButton1.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            Else
                If RadioButton14.Checked = True Then
                    If CheckBox2.Checked = False Then
                        PictureBox9.Visible = False
                    End If
                Else
                    If RadioButton15.Checked = True Then
                        If CheckBox2.Checked = False Then
                            PictureBox9.Visible = False
                        End If
                    Else
                        ' gsngRatioP30 converts the release position; e.Y uses the same ratio as
                        ' e.X, so both axes are scaled alike.
                        gintXposEnd = CInt(e.X / gsngRatioP30)
                        gintYposEnd = CInt(e.Y / gsngRatioP30)
                        DrawSquerePrintImage("Pic30")
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drag feedback for PictureBox31, paired with PictureBox63, using the shared display start
    ''' fields set by the last press.
    ''' </summary>
    Private Sub PictureBox31_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox31.MouseMove
        Dim myPen As System.Drawing.Pen
        Dim g As Graphics
        With PictureBox31
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox63
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            g = PictureBox31.CreateGraphics()
            myPen = New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            ' Repaint happens on every left-button move event, so a fast drag repaints the box
            ' many times a second.
            PictureBox31.Refresh()
            Dim YWidthCut As Integer = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            If RadioButton2.Checked = True Then
                g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.Y - gintDspYposStart))
            Else
                If RadioButton16.Checked = True Then
                    g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.X - gintDspXposStart))
                Else
                    If RadioButton17.Checked = True Then
                        g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), YWidthCut)
                    End If
                End If
            End If

            g.Dispose()
            myPen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Release handler for PictureBox31, paired with PictureBox63, tag "Pic31". Middle-button
    ''' releases take the same non-right path as left releases.
    ''' </summary>
    Private Sub PictureBox31_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox31.MouseUp
        With PictureBox31
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox63
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic31")
            CopyFilesTotempimage("Pic31")

        Else
            If RadioButton1.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            Else
                If RadioButton14.Checked = True Then
                    If CheckBox2.Checked = False Then
                        PictureBox9.Visible = False
                    End If
                Else
                    If RadioButton15.Checked = True Then
                        If CheckBox2.Checked = False Then
                            PictureBox9.Visible = False
                        End If
                    Else
                        ' Stored with gsngRatioP31 before DrawSquerePrintImage reads it.
                        gintXposEnd = CInt(e.X / gsngRatioP31)
                        gintYposEnd = CInt(e.Y / gsngRatioP31)
                        DrawSquerePrintImage("Pic31")
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drag feedback for PictureBox32, paired with PictureBox64. Shape choice follows RadioButton2,
    ''' then 16, then 17; the first checked one wins.
    ''' </summary>
    Private Sub PictureBox32_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox32.MouseMove
        Dim myPen As System.Drawing.Pen
        Dim g As Graphics
        With PictureBox32
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox64
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            g = PictureBox32.CreateGraphics()
            myPen = New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            PictureBox32.Refresh()
            Dim YWidthCut As Integer = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            If RadioButton2.Checked = True Then
                g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.Y - gintDspYposStart))
            Else
                If RadioButton16.Checked = True Then
                    g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.X - gintDspXposStart))
                Else
                    If RadioButton17.Checked = True Then
                        g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), YWidthCut)
                    End If
                End If
            End If

            g.Dispose()
            myPen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Release handler for PictureBox32, paired with PictureBox64, tag "Pic32"; the right release
    ''' and the selection path both pass that tag to the downstream routines.
    ''' </summary>
    Private Sub PictureBox32_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox32.MouseUp
        With PictureBox32
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox64
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic32")
            CopyFilesTotempimage("Pic32")

        Else
            If RadioButton1.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            Else
                If RadioButton14.Checked = True Then
                    If CheckBox2.Checked = False Then
                        PictureBox9.Visible = False
                    End If
                Else
                    If RadioButton15.Checked = True Then
                        If CheckBox2.Checked = False Then
                            PictureBox9.Visible = False
                        End If
                    Else
                        ' Converted with gsngRatioP32; rounding can shift the end point by one
                        ' image pixel from the exact quotient.
                        gintXposEnd = CInt(e.X / gsngRatioP32)
                        gintYposEnd = CInt(e.Y / gsngRatioP32)
                        DrawSquerePrintImage("Pic32")
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drag feedback for PictureBox33, paired with PictureBox65; same magenta dashed three-pixel
    ''' outline as every other box.
    ''' </summary>
    Private Sub PictureBox33_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox33.MouseMove
        Dim myPen As System.Drawing.Pen
        Dim g As Graphics
        With PictureBox33
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox65
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            g = PictureBox33.CreateGraphics()
            myPen = New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            PictureBox33.Refresh()
            Dim YWidthCut As Integer = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            If RadioButton2.Checked = True Then
                g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.Y - gintDspYposStart))
            Else
                If RadioButton16.Checked = True Then
                    g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.X - gintDspXposStart))
                Else
                    If RadioButton17.Checked = True Then
                        g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), YWidthCut)
                    End If
                End If
            End If

            g.Dispose()
            myPen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Release handler for PictureBox33, paired with PictureBox65, tag "Pic33".
    ''' </summary>
    Private Sub PictureBox33_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox33.MouseUp
        With PictureBox33
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox65
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic33")
            CopyFilesTotempimage("Pic33")

        Else
            If RadioButton1.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            Else
                If RadioButton14.Checked = True Then
                    If CheckBox2.Checked = False Then
                        PictureBox9.Visible = False
                    End If
                Else
                    If RadioButton15.Checked = True Then
                        If CheckBox2.Checked = False Then
                            PictureBox9.Visible = False
                        End If
                    Else
                        ' Image-space end point via gsngRatioP33, set immediately before the
                        ' drawing call that uses it.
                        gintXposEnd = CInt(e.X / gsngRatioP33)
                        gintYposEnd = CInt(e.Y / gsngRatioP33)
                        DrawSquerePrintImage("Pic33")
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drag feedback for PictureBox34, paired with PictureBox66; it never writes the shared
    ''' position fields.
    ''' </summary>
    Private Sub PictureBox34_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox34.MouseMove
        Dim myPen As System.Drawing.Pen
        Dim g As Graphics
        With PictureBox34
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox66
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            g = PictureBox34.CreateGraphics()
            myPen = New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            PictureBox34.Refresh()
            Dim YWidthCut As Integer = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            If RadioButton2.Checked = True Then
                g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.Y - gintDspYposStart))
            Else
                If RadioButton16.Checked = True Then
                    g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.X - gintDspXposStart))
                Else
                    If RadioButton17.Checked = True Then
                        g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), YWidthCut)
                    End If
                End If
            End If

            g.Dispose()
            myPen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Release handler for PictureBox34, paired with PictureBox66, tag "Pic34". Both images must be
    ''' present, or the release is ignored and no end point is stored.
    ''' </summary>
    Private Sub PictureBox34_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox34.MouseUp
        With PictureBox34
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox66
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic34")
            CopyFilesTotempimage("Pic34")

        Else
            If RadioButton1.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            Else
                If RadioButton14.Checked = True Then
                    If CheckBox2.Checked = False Then
                        PictureBox9.Visible = False
                    End If
                Else
                    If RadioButton15.Checked = True Then
                        If CheckBox2.Checked = False Then
                            PictureBox9.Visible = False
                        End If
                    Else
                        ' Scaled by gsngRatioP34 into image pixels.
                        gintXposEnd = CInt(e.X / gsngRatioP34)
                        gintYposEnd = CInt(e.Y / gsngRatioP34)
                        DrawSquerePrintImage("Pic34")
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drag feedback for PictureBox35, paired with PictureBox67, following the same clear-then-draw
    ''' steps.
    ''' </summary>
    Private Sub PictureBox35_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox35.MouseMove
        Dim myPen As System.Drawing.Pen
        Dim g As Graphics
        With PictureBox35
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox67
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            g = PictureBox35.CreateGraphics()
            myPen = New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            PictureBox35.Refresh()
            Dim YWidthCut As Integer = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            If RadioButton2.Checked = True Then
                g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.Y - gintDspYposStart))
            Else
                If RadioButton16.Checked = True Then
                    g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.X - gintDspXposStart))
                Else
                    If RadioButton17.Checked = True Then
                        g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), YWidthCut)
                    End If
                End If
            End If

            g.Dispose()
            myPen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Release handler for PictureBox35, paired with PictureBox67, tag "Pic35".
    ''' </summary>
    Private Sub PictureBox35_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox35.MouseUp
        With PictureBox35
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox67
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic35")
            CopyFilesTotempimage("Pic35")

        Else
            If RadioButton1.Checked = True Then
                If CheckBox2.Checked = False Then
                    PictureBox9.Visible = False
                End If
            Else
                If RadioButton14.Checked = True Then
                    If CheckBox2.Checked = False Then
                        PictureBox9.Visible = False
                    End If
                Else
                    If RadioButton15.Checked = True Then
                        If CheckBox2.Checked = False Then
                            PictureBox9.Visible = False
                        End If
                    Else
                        ' gsngRatioP35 maps the release position into image pixels for
                        ' DrawSquerePrintImage.
                        gintXposEnd = CInt(e.X / gsngRatioP35)
                        gintYposEnd = CInt(e.Y / gsngRatioP35)
                        DrawSquerePrintImage("Pic35")
                    End If

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drag feedback for PictureBox36, paired with PictureBox68. Like the other drag handlers, it
    ''' starts the rectangle at the shared display start point, whichever box set it.
    ''' </summary>
    Private Sub PictureBox36_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox36.MouseMove
        Dim myPen As System.Drawing.Pen
        Dim g As Graphics
        With PictureBox36
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        With PictureBox68
            If .Image Is Nothing Then
                Exit Sub
            End If
        End With
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        If RadioButton1.Checked = True Then
            Exit Sub
        End If
        If RadioButton14.Checked = True Then
            Exit Sub
        End If
        If RadioButton15.Checked = True Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            g = PictureBox36.CreateGraphics()
            myPen = New System.Drawing.Pen(System.Drawing.Color.Magenta, 3)
            myPen.DashStyle = Drawing2D.DashStyle.Dash
            ' Wipes the previous rectangle before the new outline is drawn on PictureBox36.
            PictureBox36.Refresh()
            Dim YWidthCut As Integer = CInt((e.X - gintDspXposStart) * 3.0F / 4.0F)
            If RadioButton2.Checked = True Then
                g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.Y - gintDspYposStart))
            Else
                If RadioButton16.Checked = True Then
                    g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), (e.X - gintDspXposStart))
                Else
                    If RadioButton17.Checked = True Then
                        g.DrawRectangle(myPen, gintDspXposStart, gintDspYposStart, (e.X - gintDspXposStart), YWidthCut)
                    End If
                End If
            End If

            g.Dispose()
            myPen.Dispose()
        End If
    End Sub

End Class
