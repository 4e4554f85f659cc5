' Handles mouse input on eleven preview picture boxes, 36 through 46, each paired with a box 32
' numbers higher whose image must also be loaded before anything happens. While the left button
' drags over boxes 37 to 46, a dashed magenta rectangle is redrawn on the control surface from the
' shared display start point. The selected radio button shapes it freely, as a square, or at a 4:3
' width-to-height ratio. On release, a right click passes the box's tag to DrawPrintImage and then
' CopyFilesTotempimage. When RadioButton1, 14 or 15 is selected, a release only hides PictureBox9
' unless CheckBox2 is ticked; any other release scales the pointer into the shared end fields and
' calls DrawSquerePrintImage.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " --- Mouse Up or Down ( Pic36 - Pic46) --- "

    '*****************
    '***  Pic36    ***
    '*****************
    Private Sub PictureBox36_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox36.MouseUp
        ' Both images must be present, the box itself and its partner PictureBox68; if either is
        ' Nothing the release is ignored entirely, including the right-click path.
        If PictureBox36.Image Is Nothing OrElse _
            PictureBox68.Image Is Nothing Then Exit Sub

        ' The right button is tested before any mode radio button, so a right click always takes
        ' the print path whatever mode is selected; every other button, left or middle, falls
        ' through to the mode checks.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The string "Pic36" identifies this box to the shared routines; DrawPrintImage runs
            ' first and CopyFilesTotempimage second for the same box.
            DrawPrintImage("Pic36")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic36")
        ElseIf RadioButton1.Checked = True Then
            ' In the RadioButton1 mode no end point is recorded; PictureBox9 is hidden on release
            ' unless CheckBox2 is ticked, in which case its visibility is left as it was.
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            ' RadioButton14 behaves like RadioButton1 here: only PictureBox9's visibility can
            ' change.
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            ' RadioButton15 is handled the same way, so none of these three modes reaches
            ' DrawSquerePrintImage.
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP36
            ' Like the X just above, Y is divided by gsngRatioP36 to move from control pixels into
            ' this box's scaled space; with a ratio of 0.25, a release at (100, 60) stores (400,
            ' 240). The / operator gives a floating result, which VB converts on assignment.
            gintYposEnd = e.Y / gsngRatioP36
            ' The end point is written to the shared fields before this call, so anything
            ' DrawSquerePrintImage reads from them reflects this release.
            DrawSquerePrintImage("Pic36")
        End If
    End Sub

    '*****************
    '***  Pic37    ***
    '*****************
    Private Sub PictureBox37_MouseMove(sender As System.Object, _
                                       e As System.Windows.Forms.MouseEventArgs) Handles PictureBox37.MouseMove
        ' A new pen and Graphics are created on each qualifying move and disposed at the end of
        ' the same branch, so no drawing object is kept between events.
        Dim pn As Pen
        Dim objGra As Graphics
        ' Holds the 4:3 height derived from the drag width.
        Dim intX As Integer

        ' Same guard as the release handler: without images in both this box and PictureBox69,
        ' moves draw nothing.
        If PictureBox37.Image Is Nothing OrElse _
            PictureBox69.Image Is Nothing Then Exit Sub


        ' Right-button drags and the RadioButton1, 14 and 15 modes fall into empty branches, so
        ' the rubber band appears only for a left-button drag in the other modes; moves with no
        ' button pressed also do nothing.
        If e.Button = Windows.Forms.MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            ' CreateGraphics paints on the control's screen surface, not into PictureBox37.Image,
            ' so the rectangle is a temporary overlay that the next repaint removes.
            objGra = PictureBox37.CreateGraphics
            pn = New Pen(Color.Magenta, 3)
            pn.DashStyle = DashStyle.Dash
            ' Refresh repaints the box at once, wiping the rectangle from the previous move; it
            ' has to come before the draw, otherwise the rectangle just drawn would be wiped
            ' immediately.
            PictureBox37.Refresh()
            ' The drag width is scaled by 3/4 as a floating value and rounded when stored in the
            ' Integer: start 20 and pointer 120 give width 100 and height 75, and a width of 10
            ' gives 7.5, which VB rounds to 8 because ties go to the even number.
            intX = (e.X - gintDspXposStart) * 3.0F / 4.0F
            ' RadioButton2 draws a free rectangle whose height follows the pointer's Y. Sizes are
            ' plain differences from the start point with no swapping of corners, so a drag up or
            ' left of the start gives a negative width or height.
            If RadioButton2.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                ' RadioButton16 uses the width for both sides, so the pointer's Y is ignored and
                ' the outline is a square.
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                ' RadioButton17 keeps a 4:3 shape using intX. If none of RadioButton2, 16 or 17 is
                ' selected, the box is still refreshed, but nothing is drawn.
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intX)
            End If

            ' Disposal sits inside the left-button branch because that is the only branch that
            ' creates these objects.
            objGra.Dispose()
            pn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Completes a gesture on PictureBox37 with the same branching as PictureBox36, using
    ''' PictureBox69 as the partner image and gsngRatioP37 as the scale.
    ''' </summary>
    Private Sub PictureBox37_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox37.MouseUp
        ' A release with either image missing does nothing, even for the right button.
        If PictureBox37.Image Is Nothing OrElse _
            PictureBox69.Image Is Nothing Then Exit Sub


        ' A right click takes priority over the selected mode.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic37")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic37")
        ElseIf RadioButton1.Checked = True Then
            ' In these mode branches, CheckBox2 ticked keeps PictureBox9 as it is; otherwise it is
            ' hidden.
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP37
            ' Dividing by gsngRatioP37 converts display pixels to scaled coordinates; a ratio of 2
            ' maps a release at (90, 40) to (45, 20).
            gintYposEnd = e.Y / gsngRatioP37
            ' The end fields are set first so the call works with this release's point.
            DrawSquerePrintImage("Pic37")
        End If
    End Sub

    '*****************
    '***  Pic38    ***
    '*****************
    Private Sub PictureBox38_MouseMove(sender As System.Object, _
                                       e As System.Windows.Forms.MouseEventArgs) Handles PictureBox38.MouseMove
        ' Same per-move pen and Graphics lifecycle as PictureBox37, created and disposed only in
        ' the left-drag branch.
        Dim pn As Pen
        Dim objGra As Graphics
        Dim intX As Integer

        ' PictureBox70 is the partner whose image must also be loaded for PictureBox38 to react.
        If PictureBox38.Image Is Nothing OrElse _
            PictureBox70.Image Is Nothing Then Exit Sub

        ' Only a left drag outside the RadioButton1, 14 and 15 modes reaches the drawing code.
        If e.Button = Windows.Forms.MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            objGra = PictureBox38.CreateGraphics
            pn = New Pen(Color.Magenta, 3)
            pn.DashStyle = DashStyle.Dash
            ' Clears the previous outline before drawing the one for the current pointer position.
            PictureBox38.Refresh()
            ' Example: start 40 and pointer 100 give width 60, so the 4:3 height is 45.
            intX = (e.X - gintDspXposStart) * 3.0F / 4.0F
            If RadioButton2.Checked = True Then
                ' The free rectangle's corner is the display start point, which is not divided by
                ' a ratio, because drawing happens in control pixels.
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intX)
            End If

            objGra.Dispose()
            pn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox38; identical flow with PictureBox70 as partner and
    ''' gsngRatioP38 as scale.
    ''' </summary>
    Private Sub PictureBox38_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox38.MouseUp
        If PictureBox38.Image Is Nothing OrElse _
            PictureBox70.Image Is Nothing Then Exit Sub


        ' A right click skips the ratio conversion entirely, so gintXposEnd and gintYposEnd keep
        ' their previous values.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic38")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic38")
        ElseIf RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP38
            ' With gsngRatioP38 at 0.5, a release at (30, 50) stores (60, 100).
            gintYposEnd = e.Y / gsngRatioP38
            DrawSquerePrintImage("Pic38")
        End If
    End Sub

    '*****************
    '***  Pic39    ***
    '*****************
    Private Sub PictureBox39_MouseMove(sender As System.Object, _
                                       e As System.Windows.Forms.MouseEventArgs) Handles PictureBox39.MouseMove
        ' Same lifecycle as the other move handlers; the objects are used only within one event.
        Dim pn As Pen
        Dim objGra As Graphics
        Dim intX As Integer

        ' Requires images in both PictureBox39 and PictureBox71.
        If PictureBox39.Image Is Nothing OrElse _
            PictureBox71.Image Is Nothing Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            objGra = PictureBox39.CreateGraphics
            pn = New Pen(Color.Magenta, 3)
            pn.DashStyle = DashStyle.Dash
            ' Refresh is synchronous, so the old outline is gone before the new rectangle is
            ' drawn.
            PictureBox39.Refresh()
            ' Width 8 gives 6 exactly; width 6 gives 4.5, which rounds to 4 because ties go to
            ' even.
            intX = (e.X - gintDspXposStart) * 3.0F / 4.0F
            If RadioButton2.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intX)
            End If

            objGra.Dispose()
            pn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox39, paired with PictureBox71 and gsngRatioP39.
    ''' </summary>
    Private Sub PictureBox39_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox39.MouseUp
        If PictureBox39.Image Is Nothing OrElse _
            PictureBox71.Image Is Nothing Then Exit Sub


        ' A right click runs the print and copy steps for "Pic39" regardless of the mode radios.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic39")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic39")
        ElseIf RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP39
            ' X and Y both use gsngRatioP39, so the scaling keeps the aspect of the pointer
            ' position.
            gintYposEnd = e.Y / gsngRatioP39
            DrawSquerePrintImage("Pic39")
        End If
    End Sub

    '*****************
    '***  Pic40    ***
    '*****************
    Private Sub PictureBox40_MouseMove(sender As System.Object, _
                                       e As System.Windows.Forms.MouseEventArgs) Handles PictureBox40.MouseMove
        Dim pn As Pen
        Dim objGra As Graphics
        Dim intX As Integer

        ' Moves are ignored unless both PictureBox40 and PictureBox72 hold an image.
        If PictureBox40.Image Is Nothing OrElse _
            PictureBox72.Image Is Nothing Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            objGra = PictureBox40.CreateGraphics
            pn = New Pen(Color.Magenta, 3)
            pn.DashStyle = DashStyle.Dash
            ' Refreshing first keeps only one outline visible during the drag.
            PictureBox40.Refresh()
            ' Start 0 and pointer 200 give a 4:3 height of 150.
            intX = (e.X - gintDspXposStart) * 3.0F / 4.0F
            If RadioButton2.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intX)
            End If

            objGra.Dispose()
            pn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox40, paired with PictureBox72 and gsngRatioP40.
    ''' </summary>
    Private Sub PictureBox40_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox40.MouseUp
        If PictureBox40.Image Is Nothing OrElse _
            PictureBox72.Image Is Nothing Then Exit Sub


        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic40")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic40")
        ElseIf RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP40
            ' A ratio of 1 leaves coordinates unchanged, so a release at (12, 34) stores (12, 34).
            gintYposEnd = e.Y / gsngRatioP40
            DrawSquerePrintImage("Pic40")
        End If
    End Sub

    '*****************
    '***  Pic41    ***
    '*****************
    Private Sub PictureBox41_MouseMove(sender As System.Object, _
                                       e As System.Windows.Forms.MouseEventArgs) Handles PictureBox41.MouseMove
        Dim pn As Pen
        Dim objGra As Graphics
        Dim intX As Integer

        ' Requires images in both PictureBox41 and PictureBox73.
        If PictureBox41.Image Is Nothing OrElse _
            PictureBox73.Image Is Nothing Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            objGra = PictureBox41.CreateGraphics
            pn = New Pen(Color.Magenta, 3)
            pn.DashStyle = DashStyle.Dash
            PictureBox41.Refresh()
            ' The height is derived from the width alone, so vertical pointer movement does not
            ' change the 4:3 outline.
            intX = (e.X - gintDspXposStart) * 3.0F / 4.0F
            If RadioButton2.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intX)
            End If

            objGra.Dispose()
            pn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox41, paired with PictureBox73 and gsngRatioP41.
    ''' </summary>
    Private Sub PictureBox41_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox41.MouseUp
        If PictureBox41.Image Is Nothing OrElse _
            PictureBox73.Image Is Nothing Then Exit Sub


        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic41")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic41")
        ElseIf RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP41
            ' A release at (64, 48) with ratio 0.8 stores (80, 60).
            gintYposEnd = e.Y / gsngRatioP41
            DrawSquerePrintImage("Pic41")
        End If
    End Sub

    '*****************
    '***  Pic42    ***
    '*****************
    Private Sub PictureBox42_MouseMove(sender As System.Object, _
                                       e As System.Windows.Forms.MouseEventArgs) Handles PictureBox42.MouseMove
        Dim pn As Pen
        Dim objGra As Graphics
        Dim intX As Integer

        ' Requires images in both PictureBox42 and PictureBox74.
        If PictureBox42.Image Is Nothing OrElse _
            PictureBox74.Image Is Nothing Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            objGra = PictureBox42.CreateGraphics
            pn = New Pen(Color.Magenta, 3)
            pn.DashStyle = DashStyle.Dash
            PictureBox42.Refresh()
            ' A negative drag width, say -40, yields a height of -30, so both sides are negative.
            intX = (e.X - gintDspXposStart) * 3.0F / 4.0F
            If RadioButton2.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intX)
            End If

            objGra.Dispose()
            pn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox42, paired with PictureBox74 and gsngRatioP42.
    ''' </summary>
    Private Sub PictureBox42_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox42.MouseUp
        If PictureBox42.Image Is Nothing OrElse _
            PictureBox74.Image Is Nothing Then Exit Sub


        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic42")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic42")
        ElseIf RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP42
            ' Both coordinates use the same ratio field, gsngRatioP42, which is set outside these
            ' handlers.
            gintYposEnd = e.Y / gsngRatioP42
            DrawSquerePrintImage("Pic42")
        End If
    End Sub

    '*****************
    '***  Pic43    ***
    '*****************
    Private Sub PictureBox43_MouseMove(sender As System.Object, _
                                       e As System.Windows.Forms.MouseEventArgs) Handles PictureBox43.MouseMove
        Dim pn As Pen
        Dim objGra As Graphics
        Dim intX As Integer

        ' Requires images in both PictureBox43 and PictureBox75.
        If PictureBox43.Image Is Nothing OrElse _
            PictureBox75.Image Is Nothing Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            objGra = PictureBox43.CreateGraphics
            pn = New Pen(Color.Magenta, 3)
            pn.DashStyle = DashStyle.Dash
            PictureBox43.Refresh()
            ' Width 100 from start 50 to pointer 150 gives height 75.
            intX = (e.X - gintDspXposStart) * 3.0F / 4.0F
            If RadioButton2.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intX)
            End If

            objGra.Dispose()
            pn.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Release handler for PictureBox43, paired with PictureBox75 and gsngRatioP43.
    ''' </summary>
    Private Sub PictureBox43_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox43.MouseUp
        If PictureBox43.Image Is Nothing OrElse _
            PictureBox75.Image Is Nothing Then Exit Sub


        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic43")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic43")
        ElseIf RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP43
            ' A ratio of 0.5 doubles the coordinates: a release at (25, 10) stores (50, 20).
            gintYposEnd = e.Y / gsngRatioP43
            DrawSquerePrintImage("Pic43")
        End If

    End Sub

    '*****************
    '***  Pic44    ***
    '*****************
    Private Sub PictureBox44_MouseMove(sender As System.Object, _
                                       e As System.Windows.Forms.MouseEventArgs) Handles PictureBox44.MouseMove
        Dim pn As Pen
        Dim objGra As Graphics
        Dim intX As Integer

        ' Requires images in both PictureBox44 and PictureBox76.
        If PictureBox44.Image Is Nothing OrElse _
            PictureBox76.Image Is Nothing Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            objGra = PictureBox44.CreateGraphics
            pn = New Pen(Color.Magenta, 3)
            pn.DashStyle = DashStyle.Dash
            PictureBox44.Refresh()
            ' Width 14 gives 10.5, which rounds to 10 as the even neighbour.
            intX = (e.X - gintDspXposStart) * 3.0F / 4.0F
            If RadioButton2.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intX)
            End If

            objGra.Dispose()
            pn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox44, paired with PictureBox76 and gsngRatioP44.
    ''' </summary>
    Private Sub PictureBox44_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox44.MouseUp
        If PictureBox44.Image Is Nothing OrElse _
            PictureBox76.Image Is Nothing Then Exit Sub


        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic44")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic44")
        ElseIf RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP44
            ' Scaled end point for the drawing call that follows.
            gintYposEnd = e.Y / gsngRatioP44
            DrawSquerePrintImage("Pic44")
        End If
    End Sub

    '*****************
    '***  Pic45    ***
    '*****************
    Private Sub PictureBox45_MouseMove(sender As System.Object, _
                                       e As System.Windows.Forms.MouseEventArgs) Handles PictureBox45.MouseMove
        Dim pn As Pen
        Dim objGra As Graphics
        Dim intX As Integer

        ' Requires images in both PictureBox45 and PictureBox77.
        If PictureBox45.Image Is Nothing OrElse _
            PictureBox77.Image Is Nothing Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            objGra = PictureBox45.CreateGraphics
            pn = New Pen(Color.Magenta, 3)
            pn.DashStyle = DashStyle.Dash
            PictureBox45.Refresh()
            ' Width 4 gives exactly 3, so small drags still keep the 4:3 shape.
            intX = (e.X - gintDspXposStart) * 3.0F / 4.0F
            If RadioButton2.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intX)
            End If

            objGra.Dispose()
            pn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox45, paired with PictureBox77 and gsngRatioP45.
    ''' </summary>
    Private Sub PictureBox45_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox45.MouseUp
        If PictureBox45.Image Is Nothing OrElse _
            PictureBox77.Image Is Nothing Then Exit Sub


        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic45")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic45")
        ElseIf RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP45
            ' A ratio of 4 maps a release at (200, 100) to (50, 25).
            gintYposEnd = e.Y / gsngRatioP45
            DrawSquerePrintImage("Pic45")
        End If
    End Sub

    '*****************
    '***  Pic46    ***
    '*****************
    Private Sub PictureBox46_MouseMove(sender As System.Object, _
                                       e As System.Windows.Forms.MouseEventArgs) Handles PictureBox46.MouseMove
        Dim pn As Pen
        Dim objGra As Graphics
        Dim intX As Integer

        ' Requires images in both PictureBox46 and PictureBox78.
        If PictureBox46.Image Is Nothing OrElse _
            PictureBox78.Image Is Nothing Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
        ElseIf RadioButton1.Checked = True Then
        ElseIf RadioButton14.Checked = True Then
        ElseIf RadioButton15.Checked = True Then
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            objGra = PictureBox46.CreateGraphics
            pn = New Pen(Color.Magenta, 3)
            pn.DashStyle = DashStyle.Dash
            PictureBox46.Refresh()
            ' Start 10 and pointer 90 give width 80 and height 60.
            intX = (e.X - gintDspXposStart) * 3.0F / 4.0F
            If RadioButton2.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.Y - gintDspYposStart)
            ElseIf RadioButton16.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, e.X - gintDspXposStart)
            ElseIf RadioButton17.Checked = True Then
                objGra.DrawRectangle(pn, gintDspXposStart, gintDspYposStart, e.X - gintDspXposStart, intX)
            End If

            objGra.Dispose()
            pn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Release handler for PictureBox46, paired with PictureBox78 and gsngRatioP46.
    ''' </summary>
    Private Sub PictureBox46_MouseUp(sender As System.Object, _
                                     e As System.Windows.Forms.MouseEventArgs) Handles PictureBox46.MouseUp
        If PictureBox46.Image Is Nothing OrElse _
            PictureBox78.Image Is Nothing Then Exit Sub


        If e.Button = Windows.Forms.MouseButtons.Right Then
            DrawPrintImage("Pic46")
            '   Copy to TempDir
            CopyFilesTotempimage("Pic46")
        ElseIf RadioButton1.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton14.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        ElseIf RadioButton15.Checked = True Then
            If CheckBox2.Checked = False Then PictureBox9.Visible = False
        Else
            '----
            gintXposEnd = e.X / gsngRatioP46
            ' A ratio of 0.25 maps a release at (20, 15) to (80, 60) before DrawSquerePrintImage
            ' runs.
            gintYposEnd = e.Y / gsngRatioP46
            DrawSquerePrintImage("Pic46")
        End If
    End Sub
#End Region

End Class
